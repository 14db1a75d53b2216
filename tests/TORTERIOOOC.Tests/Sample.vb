Imports System.IO
Imports System.Reflection
Imports Mono.Data.Sqlite
Imports TORTERIO.TORTERIOTools

''' <summary>The sample databases, loaded and shown as a host program does.</summary>
Friend Module Sample

    ''' <summary>Makes the sample config and meta databases from their SQL in a new folder.</summary>
    Function MakeDatabases() As String()
        Dim vFolder As String = Path.Combine(Path.GetTempPath, "ooc" & Guid.NewGuid.ToString("N"))
        Directory.CreateDirectory(vFolder)
        Dim vFiles() As String = {Path.Combine(vFolder, "OOCConfig.SQLite"), Path.Combine(vFolder, "OOCMeta.SQLite")}
        Dim vDataDir As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Data")
        Execute(vFiles(0), File.ReadAllText(Path.Combine(vDataDir, "OOCConfig.sql")))
        Execute(vFiles(1), File.ReadAllText(Path.Combine(vDataDir, "OOCMeta.sql")))
        Return vFiles
    End Function

    Sub Execute(ByVal DBFile As String, ByVal SQL As String)
        Using vConn As New SqliteConnection("Data Source=" & DBFile)
            vConn.Open()
            Using vCmd As New SqliteCommand(SQL, vConn)
                vCmd.ExecuteNonQuery()
            End Using
        End Using
    End Sub

    Function Query(ByVal DBFile As String, ByVal SQL As String) As DataTable
        Using vConn As New SqliteConnection("Data Source=" & DBFile)
            vConn.Open()
            Using vCmd As New SqliteCommand(SQL, vConn)
                Dim vTable As New DataTable
                vTable.Load(vCmd.ExecuteReader)
                Return vTable
            End Using
        End Using
    End Function

    Function Load(ByVal Files() As String) As OOCConfigData
        Dim vMetaConn As New ISHDBObject(Files(1))
        Return New OOCConfigData(New TORTERIOMeta.ConfigDB(vMetaConn), New ISHDBObject(Files(0)), vMetaConn)
    End Function

    Function Load() As OOCConfigData
        Return Load(MakeDatabases())
    End Function

    ''' <summary>A UC_OOCConfig docked in a shown form, with ConfigData set.</summary>
    Function Show(ByVal ConfigData As OOCConfigData) As UC_OOCConfig
        Dim vForm As New Form With {.Width = 1200, .Height = 800}
        Dim vControl As New UC_OOCConfig With {.Dock = DockStyle.Fill}
        vForm.Controls.Add(vControl)
        vForm.Show()
        vControl.ConfigData = ConfigData
        Application.DoEvents()
        Return vControl
    End Function

    Function Find(Of T As Control)(ByVal Control As UC_OOCConfig, ByVal Name As String) As T
        Return CType(Control.Controls.Find(Name, True)(0), T)
    End Function

    ''' <summary>Calls one of the control's own event handlers, as its event does.</summary>
    Sub Raise(ByVal Control As UC_OOCConfig, ByVal Handler As String, ByVal Sender As Object, ByVal Args As EventArgs)
        GetType(UC_OOCConfig).GetMethod(Handler, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(Control, New Object() {Sender, Args})
    End Sub

End Module
