' Builds and tears down the configuration control's display: on load it enables the editing and
' save buttons only on machines whose name matches a fixed pattern, then prepares the status bar
' text, grid cell styles and a dashed pen. Assigning ConfigData refills every view from the data,
' or clears them when given Nothing. SaveAll hands the save to the config data and then shows any
' messages logged while it ran. myFinalize switches off binding events before it unbinds the grids
' and disposes the binding sources and graphics object.
Imports TORTERIO.TORTERIOTools

Partial Public Class UC_OOCConfig
    Inherits System.Windows.Forms.UserControl

#Region "Declarations"

    'Oform attributes
    Private WithEvents pOOCThemeBinding As BindingSource
    ''' <summary>
    ''' Declared WithEvents so their events can be handled with Handles clauses elsewhere in the
    ''' class; myFinalize releases the theme, display-rep and object sources.
    ''' </summary>
    Private WithEvents pOOCDispRepBinding As BindingSource
    Private WithEvents pOOCObjectBinding As BindingSource
    Private WithEvents pOOCObjectListBinding As BindingSource
    Private WithEvents pOOCAttributesListBinding As BindingSource

#End Region

#Region "Initialize and Finalize"

    Private Sub InitializeValues(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The panel for adding a draw function starts hidden on every load.
        PAN_OOCObjectDrawFuncAdd.Visible = False

        ' The name is upper-cased first, so the Like pattern with its trailing wildcard matches
        ' regardless of case; on other machines these twelve buttons keep the Enabled state they
        ' already have.
        If My.Computer.Name.ToUpper Like "TORTERIO_*" Then
            CMD_OOCThemesList_NewID.Enabled = True
            CMD_OOCThemesList_SaveAsNew.Enabled = True
            CMD_OOCThemesList_SaveOverWrite.Enabled = True
            CMD_OOCDispRepsList_NewID.Enabled = True
            CMD_OOCDispRepsList_SaveAsNew.Enabled = True
            CMD_OOCDispRepsList_SaveOverWrite.Enabled = True
            CMD_OOCObjectsList_NewID.Enabled = True
            CMD_OOCObjectsList_SaveAsNew.Enabled = True
            CMD_OOCObjectsList_SaveOverWrite.Enabled = True
            CMD_OOCAttributesList_NewID.Enabled = True
            CMD_OOCAttributesList_SaveAsNew.Enabled = True
            CMD_OOCAttributesList_SaveOverWrite.Enabled = True

        End If

        ' These three steps are independent of each other and of ConfigData, so they can run
        ' before any data is assigned.
        InitializeValues_StatusBar()
        InitializeValues_GridStyles()
        InitializeValues_PenStyles()

    End Sub
    Private Sub InitializeValues_StatusBar()
        Dim AssemblyPath As String = System.Reflection.Assembly.GetExecutingAssembly().Location
        Dim AssemblyVersion As Version = System.Reflection.Assembly.GetExecutingAssembly.GetName.Version
        'Application Title, Description
        Dim AppInfoTxt As String = System.Diagnostics.FileVersionInfo.GetVersionInfo(AssemblyPath).FileDescription
        'Version
        AppInfoTxt &= "  |  Vers.: " & CStr(AssemblyVersion.Major) & "." & Format(AssemblyVersion.Minor, "00") & "." & Format(AssemblyVersion.Build, "0000")
        'Copyright
        AppInfoTxt &= "  |  " & System.Diagnostics.FileVersionInfo.GetVersionInfo(AssemblyPath).LegalCopyright()

        ' Tag keeps the base text so SaveAll can restore it after SaveFromUser, which receives
        ' this label, has written its own text into it.
        L_Statusbar.Tag = AppInfoTxt

        L_Statusbar.Text = L_Statusbar.Tag.ToString
        ' Refresh repaints the label immediately instead of waiting for the next paint cycle.
        L_Statusbar.Refresh()
    End Sub
    Private Sub InitializeValues_GridStyles()
        ' Each style is copied from the object grid's default row style, so it inherits font and
        ' other settings and only overrides the values set here. Style 3 indents text by
        ' pGridStyle3TextIndent pixels of left padding.
        pGridStyle1 = New Windows.Forms.DataGridViewCellStyle(DGV_OOCObjects.RowsDefaultCellStyle)
        pGridStyle1.BackColor = Color.DarkBlue
        pGridStyle1.ForeColor = Color.Yellow

        pGridStyle2 = New Windows.Forms.DataGridViewCellStyle(DGV_OOCObjects.RowsDefaultCellStyle)
        pGridStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopLeft

        pGridStyle3 = New Windows.Forms.DataGridViewCellStyle(DGV_OOCObjects.RowsDefaultCellStyle)
        pGridStyle3.Padding = New System.Windows.Forms.Padding(pGridStyle3TextIndent, 0, 0, 0)
        pGridStyle3.BackColor = Color.LightBlue
        pGridStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopLeft

    End Sub
    Private Sub InitializeValues_PenStyles()
        ' A one-pixel black dashed pen, kept in a field so it is created once rather than on every
        ' draw.
        pGrPen = New Pen(Color.Black, 1.0F)
        pGrPen.DashStyle = Drawing2D.DashStyle.Dash

    End Sub

    Public Sub myFinalize()
        ' Binding events are turned off first so that handlers ignore the list changes caused by
        ' clearing data and unbinding the grids below.
        pBindingEventsEnabled = False
        ' Going through the property runs its setter, which clears all controls.
        ConfigData = Nothing
        If DGV_OOCThemesList.DataSource IsNot Nothing Then
            ' Each grid is unbound before its BindingSource is disposed, so no grid is left
            ' pointing at a disposed source.
            DGV_OOCThemesList.DataSource = Nothing
        End If
        If pOOCThemeBinding IsNot Nothing Then
            pOOCThemeBinding.Dispose()
            pOOCThemeBinding = Nothing
        End If

        If DGV_OOCDispRepsList.DataSource IsNot Nothing Then
            DGV_OOCDispRepsList.DataSource = Nothing
        End If
        If pOOCDispRepBinding IsNot Nothing Then
            pOOCDispRepBinding.Dispose()
            pOOCDispRepBinding = Nothing
        End If

        If DGV_OOCObjects.DataSource IsNot Nothing Then
            DGV_OOCObjects.DataSource = Nothing
        End If
        If pOOCObjectBinding IsNot Nothing Then
            pOOCObjectBinding.Dispose()
            pOOCObjectBinding = Nothing
        End If

        If pGr IsNot Nothing Then
            pGr.Dispose()
            pGr = Nothing
        End If

    End Sub
#End Region

#Region "Properties"

    ''' <summary>
    ''' Setting the value always rebuilds the views: a non-Nothing value runs the full fill
    ''' sequence, and Nothing clears every control.
    ''' </summary>
    Public Property ConfigData() As OOCConfig.OOCConfigData
        Get
            Return pOOCConfigData
        End Get
        Set(value As OOCConfig.OOCConfigData)
            pOOCConfigData = value
            If value IsNot Nothing Then
                ConfigDataControls_Fill()
            Else
                ConfigDataControls_ClearAll()
            End If
        End Set
    End Property
    Public ReadOnly Property ChangesNotSaved() As Boolean
        Get
            Return pChangesNotSaved
        End Get
    End Property
    Public ReadOnly Property ObjectStructureChanged() As Boolean
        Get
            Return pObjectStructureModified
        End Get
    End Property

#End Region

#Region "Sub: Save"

    Public Function SaveAll() As Boolean
        ' Message IDs grow as messages are added, so any ID above this snapshot belongs to a
        ' message logged during the save.
        Dim lLastMsgID As Long = TORTERIOMessaging.MessagesLastID(TORTERIOMessaging.MsgTypes.All)

        ' The function returns whatever SaveFromUser reports.
        SaveAll = pOOCConfigData.SaveFromUser(DGV_OOCObjects, L_Statusbar)

        L_Statusbar.Text = L_Statusbar.Tag.ToString

        If TORTERIOMessaging.MessagesLastID(TORTERIOMessaging.MsgTypes.All) > lLastMsgID Then
            ' Only messages after the snapshot ID are shown, and only when the save produced at
            ' least one.
            TORTERIOMessaging.MessagesShow(lLastMsgID, TORTERIOMessaging.MsgTypes.All, Nothing, False, False, False)
        End If
    End Function

#End Region

#Region "Sub: Fill Controls"

    Private Sub ConfigDataControls_OOCObjectsResetTree()
        TREE_Hierarchy.Nodes.Clear()
    End Sub

    Private Sub ConfigDataControls_OOCObjectsResetDGV(ByVal CreateHeaders As Boolean)
        'Remove all rows (objects) and columns from DGV_OOCObjects
        DGV_OOCObjects.DataSource = Nothing
        DGV_OOCObjects.Rows.Clear()
        DGV_OOCObjects.Columns.Clear()

        If CreateHeaders Then
            ' Each column is added inside its own Try, so a failing column only logs a message and
            ' the remaining columns are still created.
            Try
                Dim vDGVCol As New DataGridViewTextBoxColumn
                DGV_OOCObjects.Columns.Add(vDGVCol)
                vDGVCol.DataPropertyName = "GridDetailStatusStr"
                vDGVCol.HeaderText = ""
                vDGVCol.FillWeight = 5
                vDGVCol.DefaultCellStyle.Alignment = Windows.Forms.DataGridViewContentAlignment.MiddleCenter

            Catch ex As Exception
                TORTERIOMessaging.MessageAdd("Column-definition 'MinMax' ended in error", "TORTERIO.OOC.OOCConfig.OOCConfigData.OOCObjectsToGrid", Nothing, TORTERIOMessaging.MsgTypes.All, False, Nothing)
            End Try
            Try
                Dim vDGVCol As New DataGridViewTextBoxColumn
                DGV_OOCObjects.Columns.Add(vDGVCol)
                vDGVCol.DataPropertyName = "GridObjName"
                vDGVCol.HeaderText = "OOCObject/-DrawFunc"
                vDGVCol.FillWeight = 80
            Catch ex As Exception
                TORTERIOMessaging.MessageAdd("Column-definition 'OOCObject/-DrawFunc' ended in error", "TORTERIO.OOC.OOCConfig.OOCConfigData.OOCObjectsToGrid", Nothing, TORTERIOMessaging.MsgTypes.All, False, Nothing)
            End Try
            For Each vDispRep As OOCConfig.OOCConfigData.OOCDispRep In pOOCConfigData.OOCDispRepColl
                Try
                    Dim vDGVCol As New DataGridViewTextBoxColumn
                    DGV_OOCObjects.Columns.Add(vDGVCol)
                    ' The bound property carries a "Txt" suffix, while the column Name leaves it
                    ' off, so a column can be found by its display-rep ID alone.
                    vDGVCol.DataPropertyName = "DispRepName_" & vDispRep.ID.ToString & "Txt"
                    vDGVCol.HeaderText = vDispRep.Name
                    vDGVCol.Name = "DispRepName_" & vDispRep.ID.ToString
                    ' Display reps whose Sort ends in "_1" get fifteen times the width of the
                    ' others. With 4 reps, for example, they get 1200/4 = 300 and the rest get
                    ' 80/4 = 20.
                    If vDispRep.Sort.EndsWith("_1") Then
                        vDGVCol.FillWeight = CShort(1200 / pOOCConfigData.OOCDispRepColl.Count)
                    Else
                        vDGVCol.FillWeight = CShort(80 / pOOCConfigData.OOCDispRepColl.Count)
                    End If
                    vDGVCol.Tag = vDispRep
                Catch ex As Exception
                    ' The number in the message is the position the failed column would have
                    ' taken, counted from one.
                    TORTERIOMessaging.MessageAdd("Column-definition 'DispRepName_" & (DGV_OOCObjects.Columns.Count + 1).ToString & "' ended in error", "TORTERIO.OOC.OOCConfig.OOCConfigData.OOCObjectsToGrid", Nothing, TORTERIOMessaging.MsgTypes.All, False, Nothing)
                End Try
            Next
        End If
    End Sub
    Private Sub ConfigDataControls_Fill()
        ' The tree is filled first, then themes, display reps, objects and the object list.
        ConfigDataControls_OOCObjectsFillTree()
        ConfigDataControls_OOCThemesFillDGV()
        ConfigDataControls_OOCDispRepsFillDGV()
        ConfigDataControls_OOCObjectsFillDGV()
        ConfigDataControls_OOCObjectsListFillDGV()
    End Sub

    Private Sub ConfigDataControls_OOCObjectsFillTree()
        ' Layout is suspended so the tree does not re-layout after each node is added, and it is
        ' resumed once at the end.
        TREE_Hierarchy.SuspendLayout()

        'Remove all Nodes from tree TREE_Hierarchy
        ConfigDataControls_OOCObjectsResetTree()

        pOOCConfigData.OOCObjectsToTree(TREE_Hierarchy.Nodes, False, False, False, False, True)
        If TREE_Hierarchy.Nodes IsNot Nothing AndAlso TREE_Hierarchy.Nodes.Count > 0 Then
            ' Only the first root node is fully expanded; any other roots stay collapsed.
            TREE_Hierarchy.Nodes(0).ExpandAll()
        End If
        TREE_Hierarchy.ResumeLayout()
    End Sub

#End Region

End Class
