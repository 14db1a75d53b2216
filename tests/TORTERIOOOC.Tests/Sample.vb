Imports System.IO
Imports System.Reflection
Imports Mono.Data.Sqlite
Imports TORTERIO.TORTERIOTools

''' <summary>The sample databases, loaded and shown as a host program does.</summary>
Friend Module Sample

    ''' <summary>Makes the sample config and meta databases from their SQL in a new folder.</summary>
    Function MakeDatabases() As String()
        ' Format N gives 32 hex digits without hyphens, so each call gets its own folder and tests
        ' never share database files.
        Dim vFolder As String = Path.Combine(Path.GetTempPath, "ooc" & Guid.NewGuid.ToString("N"))
        Directory.CreateDirectory(vFolder)
        ' Index 0 is the config database and index 1 the meta database; Load and the tests rely on
        ' that order.
        Dim vFiles() As String = {Path.Combine(vFolder, "OOCConfig.SQLite"), Path.Combine(vFolder, "OOCMeta.SQLite")}
        ' The SQL scripts are read from a Data folder next to the test assembly.
        Dim vDataDir As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Data")
        ' Opening a connection to a missing file makes SQLite create it, and the whole script,
        ' with all its statements, runs as one command.
        Execute(vFiles(0), File.ReadAllText(Path.Combine(vDataDir, "OOCConfig.sql")))
        Execute(vFiles(1), File.ReadAllText(Path.Combine(vDataDir, "OOCMeta.sql")))
        Return vFiles
    End Function

    Sub Execute(ByVal DBFile As String, ByVal SQL As String)
        ' A new connection for each call keeps nothing open between calls, so a test can change a
        ' file before Load reads it.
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
                ' DataTable.Load copies every row, so the table can still be used after the
                ' connection is closed.
                vTable.Load(vCmd.ExecuteReader)
                Return vTable
            End Using
        End Using
    End Function

    Function Load(ByVal Files() As String) As OOCConfigData
        Dim vMetaConn As New ISHDBObject(Files(1))
        ' A single meta connection is given to both the ConfigDB and the OOCConfigData, so both
        ' use the same meta database object.
        Return New OOCConfigData(New TORTERIOMeta.ConfigDB(vMetaConn), New ISHDBObject(Files(0)), vMetaConn)
    End Function

    Function Load() As OOCConfigData
        Return Load(MakeDatabases())
    End Function

    ''' <summary>A UC_OOCConfig docked in a shown form, with ConfigData set.</summary>
    Function Show(ByVal ConfigData As OOCConfigData) As UC_OOCConfig
        Dim vForm As New Form With {.Width = 1600, .Height = 1000}
        Dim vControl As New UC_OOCConfig With {.Dock = DockStyle.Fill}
        vForm.Controls.Add(vControl)
        vForm.Show()
        ' The form is shown before ConfigData is set, so the control already exists and is visible
        ' when it fills its tree and grids; DoEvents then handles the pending window messages
        ' before the tests read them.
        vControl.ConfigData = ConfigData
        Application.DoEvents()
        Return vControl
    End Function

    Function Find(Of T As Control)(ByVal Control As UC_OOCConfig, ByVal Name As String) As T
        ' Searches all nested controls and takes the first control with that name; a name that
        ' matches nothing throws.
        Return CType(Control.Controls.Find(Name, True)(0), T)
    End Function

    ''' <summary>Calls one of the control's own event handlers, as its event does.</summary>
    Sub Raise(ByVal Control As UC_OOCConfig, ByVal Handler As String, ByVal Sender As Object, ByVal Args As EventArgs)
        ' The handler is looked up as a private instance method; any exception it throws reaches
        ' the caller wrapped in a TargetInvocationException.
        GetType(UC_OOCConfig).GetMethod(Handler, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(Control, New Object() {Sender, Args})
    End Sub

    ''' <summary>Calls a DragDrop handler as a drop of Payload at the centre of Target (of a cell in a grid) does.</summary>
    Sub Drop(ByVal Control As UC_OOCConfig, ByVal Handler As String, ByVal Target As Control, ByVal Payload As String, Optional ByVal Row As Integer = 0, Optional ByVal Col As Integer = 0)
        Dim vPoint As New Point(Target.Width \ 2, Target.Height \ 2)
        If TypeOf Target Is DataGridView Then
            ' For a grid, the point is the centre of cell (Col, Row) rather than of the whole
            ' grid; for example, a cell at X 100 with width 80 gives X 140.
            Dim vRect As Rectangle = CType(Target, DataGridView).GetCellDisplayRectangle(Col, Row, False)
            vPoint = New Point(vRect.X + vRect.Width \ 2, vRect.Y + vRect.Height \ 2)
        End If
        ' DragEventArgs carries screen coordinates, as a real drop does, so the client point is
        ' converted here.
        vPoint = Target.PointToScreen(vPoint)
        Raise(Control, Handler, Target, New DragEventArgs(New DataObject(Payload), 0, vPoint.X, vPoint.Y, DragDropEffects.All, DragDropEffects.Copy))
    End Sub

    ''' <summary>Runs Action, closing each modal message box it opens; gives their texts.</summary>
    Function CloseMessageBoxes(ByVal Action As Action) As List(Of String)
        Dim vTexts As New List(Of String)
        ' A Windows Forms timer ticks on the UI thread while a modal message box runs its own
        ' message loop, which is how boxes get closed while Action is still blocked inside them.
        Dim vTimer As New Timer With {.Interval = 100}
        AddHandler vTimer.Tick, Sub()
                                    ' ToList copies OpenForms first, because closing a form
                                    ' changes that collection during the loop.
                                    For Each vForm As Form In Application.OpenForms.Cast(Of Form).ToList
                                        ' A form counts as a message box when its type has a
                                        ' private instance field named msgbox_text; its text is
                                        ' recorded before the form is closed.
                                        Dim vField As FieldInfo = vForm.GetType.GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)
                                        If vField IsNot Nothing Then
                                            vTexts.Add(CStr(vField.GetValue(vForm)))
                                            vForm.Close()
                                        End If
                                    Next
                                End Sub
        vTimer.Start()
        Try
            Action()
        Finally
            ' Stopping the timer in Finally keeps it from closing forms after Action has returned
            ' or thrown.
            vTimer.Stop()
        End Try
        Return vTexts
    End Function

End Module
