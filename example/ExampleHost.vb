Imports System.Windows.Forms
Imports TORTERIO.OOC
Imports TORTERIO.TORTERIOTools

''' <summary>
''' A host program's part: opens the config and meta databases named on the command line, loads
''' the configuration and shows it in UC_OOCConfig. "SaveAll" saves the draw functions.
''' </summary>
Module ExampleHost

    <STAThread>
    Sub Main(ByVal Args() As String)
        If Args.Length < 2 Then
            Console.Error.WriteLine("usage: ExampleHost.exe <config .SQLite file> <meta .SQLite file>")
            Return
        End If
        Dim vDBConn_Config As New ISHDBObject(Args(0))
        Dim vDBConn_Meta As New ISHDBObject(Args(1))
        Dim vMeta As New TORTERIOMeta.ConfigDB(vDBConn_Meta)
        Dim vConfigData As New OOCConfig.OOCConfigData(vMeta, vDBConn_Config, vDBConn_Meta)

        Dim vForm As New Form With {.Text = "OOC configuration - " & vConfigData.ConfigFileName, .Width = 1600, .Height = 1000}
        Dim vConfigControl As New UC_OOCConfig With {.Dock = DockStyle.Fill}
        Dim vSave As New Button With {.Text = "SaveAll", .Dock = DockStyle.Bottom}
        AddHandler vSave.Click, Sub() vConfigControl.SaveAll()
        vForm.Controls.Add(vConfigControl)
        vForm.Controls.Add(vSave)
        vConfigControl.ConfigData = vConfigData
        Application.Run(vForm)
    End Sub

End Module
