' Handles drops onto the objects grid, keeps the property grid tied to the selected object or grid
' cell, opens and closes the grid's row groups, and fills the list grids for objects, attributes,
' display representations and themes from pOOCConfigData through fresh BindingSources. A drop
' carries a colon-separated string whose first part chooses what happens: insert a default draw
' function line, copy or create a draw function in a cell, or move a line within its object. The
' setPGSelectedObject overloads remember the grid cell being edited, and
' PG_OOCDetail_PropertyValueChanged uses that cell to write the changed text back into its grid
' line. Grid edits set pChangesNotSaved, and each fill turns pBindingEventsEnabled off while its
' BindingSource is rebuilt. Themes are shown for editing, can be given the next free ID, and are
' saved as new after validation.
Imports TORTERIO.TORTERIOTools


Partial Public Class UC_OOCConfig
    Inherits System.Windows.Forms.UserControl

#Region "DGV_OOCObjects Draggen / Droppen"
    ''' <summary>
    ''' The drop position arrives in screen coordinates, so it is converted to client coordinates
    ''' before the hit test finds the target row and column. Select Case True runs the first case
    ''' whose test holds, and each test compares upper-cased text, so the prefix match ignores case.
    ''' </summary>
    Private Sub DGV_OOCObjects_DragDrop(sender As Object, e As DragEventArgs) Handles DGV_OOCObjects.DragDrop
        Dim clientPoint As Point = DGV_OOCObjects.PointToClient(New Point(e.X, e.Y))
        Dim hti As DataGridView.HitTestInfo = DGV_OOCObjects.HitTest(clientPoint.X, clientPoint.Y)
        ' Drops on the column header or on empty grid area give RowIndex -1 and are ignored, as is
        ' any drop that carries no string.
        If hti IsNot Nothing AndAlso hti.RowIndex >= 0 AndAlso e.Data.GetDataPresent(DataFormats.StringFormat) Then
            Dim DGVRow As DataGridViewRow = DGV_OOCObjects.Rows.Item(hti.RowIndex)
            ' For example "DrawFuncID:3:2" splits into {"DrawFuncID", "3", "2"}, where the later
            ' parts are the source row and column.
            Dim DataStrings() As String = Split(CType(e.Data.GetData(DataFormats.StringFormat), String), ":")
            Select Case True
                ' A default draw function is looked up by the trimmed second part and added as a
                ' new grid line for the target row's object, taking that row's draw order. Any
                ' failure, such as an unknown key, is reported as a Wrong_config message.
                Case DataStrings(0).ToUpper.StartsWith("DefDrawFuncID".ToUpper)
                    Try
                        Dim OOCDefDrawFunc As OOCConfig.OOCConfigData.OOCDefDrawFunc = pOOCConfigData.OOCDefDrawFuncColl.Item(DataStrings(1).Trim)
                        Dim TargetOOCObject As OOCConfig.OOCConfigData.OOCObject = DirectCast(DGVRow.DataBoundItem, OOCConfig.OOCConfigData.OOCGridLine).OOCObject
                        Dim OOCGridLine As New OOCConfig.OOCConfigData.OOCGridLine(pOOCConfigData, TargetOOCObject, OOCDefDrawFunc)
                        OOCGridLine.DrawOrderStr = DirectCast(DGVRow.DataBoundItem, OOCConfig.OOCConfigData.OOCGridLine).DrawOrderStr
                        ' Index + 1 places the new line directly below the target: a drop on row 4
                        ' inserts at 5.
                        pOOCObjectBinding.Insert(DGVRow.Index + 1, OOCGridLine)
                        pChangesNotSaved = True
                    Catch ex As Exception
                        TORTERIOMessaging.MessageAdd("Insert OOCDefDrawFunc failed", "UC_OOCConfig.DGV_OOCObjects_DragDrop", ex, TORTERIOMessaging.MsgTypes.Wrong_config, False, Nothing)
                    End Try

                ' A source row of "-1" means an empty draw function is created for the target
                ' object; any other source cell is cloned. Because AndAlso short-circuits, a drop
                ' onto the cell it came from does nothing, and DataStrings(2) is not read when the
                ' source row is "-1".
                Case DataStrings(0).ToUpper.StartsWith("DrawFuncID".ToUpper)
                    If Not (CInt(DataStrings(1)) = hti.RowIndex AndAlso CInt(DataStrings(2)) = hti.ColumnIndex) Then
                        Try
                            Dim OOCGridLine As OOCConfig.OOCConfigData.OOCGridLine = DGV_OOCObjects.Rows(hti.RowIndex).DataBoundItem
                            ' Each representation column carries its OOCDispRep in Tag.
                            Dim OOCDispRep As OOCConfig.OOCConfigData.OOCDispRep = DGV_OOCObjects.Columns(hti.ColumnIndex).Tag
                            Dim NewOOCObjectDrawFunc As OOCConfig.OOCConfigData.OOCObjectDrawFunc = Nothing
                            If DataStrings(1) = "-1" Then
                                NewOOCObjectDrawFunc = New OOCConfig.OOCConfigData.OOCObjectDrawFunc(OOCGridLine.OOCObject)
                            Else
                                Dim SourceOOCGridLine As OOCConfig.OOCConfigData.OOCGridLine = DGV_OOCObjects.Rows(CInt(DataStrings(1))).DataBoundItem
                                Dim OOCDispRep_Source As OOCConfig.OOCConfigData.OOCDispRep = DGV_OOCObjects.Columns(CInt(DataStrings(2))).Tag
                                ' A grid line holds each representation under two keys:
                                ' "DispRepName_<id>Obj" for the draw function and
                                ' "DispRepName_<id>Txt" for its shown text. Representation 7 uses
                                ' "DispRepName_7Obj".
                                Dim SourceOOCDrawFunc As OOCConfig.OOCConfigData.OOCObjectDrawFunc = SourceOOCGridLine.Item("DispRepName_" & OOCDispRep_Source.ID.ToString & "Obj")
                                ' The clone is bound to the target row's object and grid name, so
                                ' the result belongs to the target.
                                NewOOCObjectDrawFunc = SourceOOCDrawFunc.Clone(OOCGridLine.OOCObject, OOCGridLine.GridObjName)
                            End If
                            ' Draw order, default draw function ID and representation come from
                            ' the target cell, not the source, so a copied function takes the
                            ' target's place.
                            NewOOCObjectDrawFunc.DrawOrder = OOCGridLine.DrawOrderStr
                            NewOOCObjectDrawFunc.DefDrawFuncVID = OOCGridLine.OOCDefDrawFunc.Item("ID")
                            NewOOCObjectDrawFunc.DispReprVID = OOCDispRep.ID
                            NewOOCObjectDrawFunc.IsNew = True

                            ' A draw function already in the target cell is deleted from the
                            ' object before the new one is added.
                            If OOCGridLine.Item("DispRepName_" & OOCDispRep.ID.ToString & "Obj") IsNot Nothing Then
                                OOCGridLine.OOCObject.DrawFuncDelete(DirectCast(OOCGridLine.Item("DispRepName_" & OOCDispRep.ID.ToString & "Obj"), OOCConfig.OOCConfigData.OOCObjectDrawFunc))
                            End If

                            OOCGridLine.OOCObject.DrawFuncAdd(NewOOCObjectDrawFunc)
                            ' Both keys are set: Obj holds the function and Txt is the text the
                            ' cell shows.
                            OOCGridLine.Item("DispRepName_" & OOCDispRep.ID.ToString & "Obj") = NewOOCObjectDrawFunc
                            OOCGridLine.Item("DispRepName_" & OOCDispRep.ID.ToString & "Txt") = NewOOCObjectDrawFunc.GridTxt
                            pChangesNotSaved = True
                            DGV_OOCObjects.Refresh()
                        Catch ex As Exception

                        End Try
                    End If

                ' A line drag moves a line, and only onto a non-header row outside column 0 that
                ' belongs to the same object. The moved line takes the target's draw order and is
                ' reinserted below the target.
                Case DataStrings(0).ToUpper.StartsWith("DefDrawFunc_RowIndex".ToUpper)
                    If Not hti.ColumnIndex < 1 AndAlso Not DirectCast(DGV_OOCObjects.Rows(hti.RowIndex).DataBoundItem, OOCConfig.OOCConfigData.OOCGridLine).IsHeader Then
                        Dim OOCGridLine_Target As OOCConfig.OOCConfigData.OOCGridLine = DGV_OOCObjects.Rows(hti.RowIndex).DataBoundItem
                        Dim OOCGridLine_Source As OOCConfig.OOCConfigData.OOCGridLine = DGV_OOCObjects.Rows(CInt(DataStrings(1))).DataBoundItem
                        If OOCGridLine_Target.OOCObject.ID = OOCGridLine_Source.OOCObject.ID Then
                            OOCGridLine_Source.DrawOrderStr = OOCGridLine_Target.DrawOrderStr
                            Dim NewRowIndex As Integer = hti.RowIndex
                            ' Removing the source shifts later rows up by one. Source 2 and target
                            ' 5: the index becomes 4, and inserting at 5 lands below the target.
                            ' Source 6 and target 3: the index stays 3 and the line is inserted at
                            ' 4. Dropping on its own row puts it back where it was.
                            If Not NewRowIndex < CInt(DataStrings(1)) Then
                                NewRowIndex -= 1
                            End If
                            pOOCObjectBinding.RemoveAt(CInt(DataStrings(1)))
                            pOOCObjectBinding.Insert(NewRowIndex + 1, OOCGridLine_Source)
                            ' Columns from index 2 on are representation columns. Each draw
                            ' function of the moved line is taken out of its object by ID, given
                            ' the new draw order and added back. A failure in one column skips
                            ' only that column.
                            For DispRepColIndex As Integer = 2 To DGV_OOCObjects.Columns.Count - 1
                                Try
                                    Dim OOCDispRep As OOCConfig.OOCConfigData.OOCDispRep = DGV_OOCObjects.Columns(DispRepColIndex).Tag
                                    Dim OOCObjectDrawFunc As OOCConfig.OOCConfigData.OOCObjectDrawFunc = TryCast(OOCGridLine_Source.Item("DispRepName_" & OOCDispRep.ID.ToString & "Obj"), OOCConfig.OOCConfigData.OOCObjectDrawFunc)
                                    If OOCObjectDrawFunc IsNot Nothing Then
                                        OOCGridLine_Source.OOCObject.OOCDrawFuncColl(False).Remove(OOCObjectDrawFunc.ID.ToString)
                                        OOCObjectDrawFunc.DrawOrder = OOCGridLine_Source.DrawOrderStr
                                        OOCGridLine_Source.OOCObject.DrawFuncAdd(OOCObjectDrawFunc)
                                    End If
                                Catch ex As Exception

                                End Try
                            Next
                            pChangesNotSaved = True
                        End If
                    End If

            End Select
        End If

    End Sub
#End Region

#Region "DGV_OOCObjects Drag-Draw"

    ''' <summary>
    ''' A saved height of 0 means no drag outline is drawn, so nothing happens. Otherwise the area
    ''' grows by 2 pixels on every side before it is invalidated: 10,20 at 100x22 becomes 8,18 at
    ''' 104x26. The previous row and cell go back to -1 so the next drag draws afresh.
    ''' </summary>
    Private Sub DGV_clearDragRect(ByRef DGV As DataGridView)
        If pSaveRec.Height > 0 Then
            pSaveRec.X = pSaveRec.X - 2
            pSaveRec.Y = pSaveRec.Y - 2
            pSaveRec.Width = pSaveRec.Width + 4
            pSaveRec.Height = pSaveRec.Height + 4
            DGV.Invalidate(pSaveRec)
            pSaveRec.Height = 0
            pDragPrevRowIndex = -1
            pDragPrevCellIndex = -1
        End If
    End Sub

#End Region

#Region "setPGSelectedObject(x)"
    ''' <summary>
    ''' Every overload first sets the remembered cell to -1. Only the draw function overloads store
    ''' a cell again, so property edits are written back to the grid only for those.
    ''' </summary>
    Private Sub setPGSelectedObject()
        pPGDrawFunc_CellRowIndex = -1
        pPGDrawFunc_CellColIndex = -1
        PG_OOCDetail.SelectedObject = Nothing
    End Sub

    Private Sub setPGSelectedObject(ByRef OOCObjectSelected As OOCConfig.OOCConfigData.OOCObject)
        pPGDrawFunc_CellRowIndex = -1
        pPGDrawFunc_CellColIndex = -1
        If OOCObjectSelected IsNot Nothing Then
            PG_OOCDetail.SelectedObject = OOCObjectSelected
        Else
            PG_OOCDetail.SelectedObject = Nothing
        End If
    End Sub

    ''' <summary>
    ''' A draw function with no default draw function shows nothing. Otherwise the grid shows its
    ''' OOCDrawFuncPropsSubType rather than the function itself, and the cell is remembered for
    ''' write-back.
    ''' </summary>
    Private Sub setPGSelectedObject(ByRef DrawFunc As OOCConfig.OOCConfigData.OOCObjectDrawFunc, ByVal RowIndex As Integer, ByVal ColIndex As Integer)
        pPGDrawFunc_CellRowIndex = -1
        pPGDrawFunc_CellColIndex = -1
        If DrawFunc Is Nothing OrElse DrawFunc.OOCDefDrawFunc Is Nothing Then
            PG_OOCDetail.SelectedObject = Nothing
        Else
            pPGDrawFunc_CellRowIndex = RowIndex
            pPGDrawFunc_CellColIndex = ColIndex
            PG_OOCDetail.SelectedObject = DrawFunc.OOCDrawFuncPropsSubType
        End If
    End Sub

    ''' <summary>
    ''' The default draw function itself goes to the property grid, and its cell is remembered as
    ''' well.
    ''' </summary>
    Private Sub setPGSelectedObject(ByRef DefDrawFunc As OOCConfig.OOCConfigData.OOCDefDrawFunc, ByVal RowIndex As Integer, ByVal ColIndex As Integer)
        pPGDrawFunc_CellRowIndex = -1
        pPGDrawFunc_CellColIndex = -1
        If DefDrawFunc Is Nothing Then
            PG_OOCDetail.SelectedObject = Nothing
        Else
            pPGDrawFunc_CellRowIndex = RowIndex
            pPGDrawFunc_CellColIndex = ColIndex
            PG_OOCDetail.SelectedObject = DefDrawFunc
        End If
    End Sub

#End Region

    ''' <summary>
    ''' After an edit, the draw function stored in the remembered cell gets its Txt entry rebuilt
    ''' from GridTxt and is flagged IsChanged. The column's Tag supplies the representation ID for
    ''' the key. A failure here, such as an empty cell, leaves the grid unchanged.
    ''' </summary>
    Private Sub PG_OOCDetail_PropertyValueChanged(s As Object, e As PropertyValueChangedEventArgs) Handles PG_OOCDetail.PropertyValueChanged
        ' Both indexes must be at least 0; -1 means the property grid shows nothing tied to a
        ' cell.
        If pPGDrawFunc_CellRowIndex >= 0 AndAlso Not pPGDrawFunc_CellColIndex < 0 Then
            Dim OOCDispRep As OOCConfig.OOCConfigData.OOCDispRep = DGV_OOCObjects.Columns(pPGDrawFunc_CellColIndex).Tag
            Dim OOCGridLine As OOCConfig.OOCConfigData.OOCGridLine = DGV_OOCObjects.Rows(pPGDrawFunc_CellRowIndex).DataBoundItem
            Try
                Dim OOCObjectDrawFunc As OOCConfig.OOCConfigData.OOCObjectDrawFunc = OOCGridLine.Item("DispRepName_" & OOCDispRep.ID.ToString & "Obj")
                OOCGridLine.Item("DispRepName_" & OOCDispRep.ID.ToString & "Txt") = OOCObjectDrawFunc.GridTxt
                OOCObjectDrawFunc.IsChanged = True
                DGV_OOCObjects.Refresh()
                pChangesNotSaved = True
            Catch ex As Exception

            End Try
        End If
    End Sub


    ''' <summary>
    ''' The Tag holds the next action. "-" on the button leads to OpenOrClose "-", which shows
    ''' detail rows; anything else, including no Tag on the first click, leads to "+", which hides
    ''' them. Each click flips the Tag.
    ''' </summary>
    Private Sub CMD_OpenCloseGridItemGroups_Click(sender As Object, e As EventArgs) Handles CMD_OpenCloseGridItemGroups.Click
        Dim OpenOrClose As String = ""
        If CMD_OpenCloseGridItemGroups.Tag IsNot Nothing AndAlso CMD_OpenCloseGridItemGroups.Tag.ToString = "-" Then
            CMD_OpenCloseGridItemGroups.Tag = "+"
            OpenOrClose = "-"
        Else
            CMD_OpenCloseGridItemGroups.Tag = "-"
            OpenOrClose = "+"
        End If
        DGV_OOCObjects.SuspendLayout()
        ' The current row cannot be hidden, so a collapse first moves it to the first line, a header.
        If OpenOrClose = "+" AndAlso DGV_OOCObjects.RowCount > 0 Then DGV_OOCObjects.CurrentCell = DGV_OOCObjects.Rows(0).Cells(1)

        ' Header lines are set to the chosen status through GridDetailStatusInvert only when they
        ' differ from it, so a header already in that state is not flipped back. Other rows are
        ' hidden or shown, and rows already in the wanted state are left alone.
        Try
            For RowIndex As Integer = DGV_OOCObjects.RowCount - 1 To 0 Step -1
                Dim TmpRow As DataGridViewRow = DGV_OOCObjects.Rows.Item(RowIndex)
                Dim OOCGridLine As OOCConfig.OOCConfigData.OOCGridLine = TmpRow.DataBoundItem()
                If OOCGridLine.IsHeader Then
                    If OOCGridLine.GridDetailStatusStr <> OpenOrClose Then
                        OOCGridLine.GridDetailStatusInvert()
                    End If
                Else
                    If OpenOrClose = "+" Then
                        If DGV_OOCObjects.Rows.Item(RowIndex).Visible Then
                            DGV_OOCObjects.Rows.Item(RowIndex).Visible = False
                        End If
                    Else
                        If Not DGV_OOCObjects.Rows.Item(RowIndex).Visible Then
                            DGV_OOCObjects.Rows.Item(RowIndex).Visible = True
                        End If
                    End If
                End If
            Next RowIndex
        Catch ex As Exception
            ' A failure is only printed to debug output. ResumeLayout still runs because it comes
            ' after the Try block.
            Debug.Print("Grid global DetailsOnOff failed")
        End Try

        DGV_OOCObjects.ResumeLayout()
    End Sub

#Region "Fill DGvs with data"


#Region "ConfigDataControls"

    ''' <summary>
    ''' False builds no columns and turns automatic column generation back on, leaving every grid
    ''' empty.
    ''' </summary>
    Private Sub ConfigDataControls_ClearAll()
        ConfigDataControls_OOCObjectsResetTree()
        ConfigDataControls_OOCThemesResetDGV(False)
        ConfigDataControls_OOCDispRepsResetDGV(False)
        ConfigDataControls_OOCObjectsResetDGV(False)
        ConfigDataControls_OOCObjectsListResetDGV(False)
    End Sub

#Region "OOCObjectsList"

    ''' <summary>
    ''' Each fill follows the same order: suspend layout, turn binding events off, rebuild the
    ''' columns, fill a new BindingSource from the collection, attach it, and turn events back on.
    ''' </summary>
    Private Sub ConfigDataControls_OOCObjectsListFillDGV()
        DGV_OOCObjectsList.SuspendLayout()
        pBindingEventsEnabled = False
        ConfigDataControls_OOCObjectsListResetDGV(True)
        pOOCObjectListBinding = New BindingSource
        For Each Obj As OOCConfig.OOCConfigData.OOCObject In pOOCConfigData.OOCObjectColl
            pOOCObjectListBinding.Add(Obj)
        Next
        DGV_OOCObjectsList.DataSource = pOOCObjectListBinding
        pBindingEventsEnabled = True
        DGV_OOCObjectsList.ResumeLayout()
    End Sub

    ''' <summary>
    ''' The data source is detached first because a bound DataGridView does not allow Rows.Clear.
    ''' With headers, only the listed columns appear, bound through DataPropertyName, because
    ''' automatic generation is turned off.
    ''' </summary>
    Private Sub ConfigDataControls_OOCObjectsListResetDGV(ByVal CreateHeaders As Boolean)
        DGV_OOCObjectsList.DataSource = Nothing
        DGV_OOCObjectsList.Rows.Clear()
        DGV_OOCObjectsList.Columns.Clear()
        If CreateHeaders Then
            ' Fill weights are relative shares of the width. Here 12+12+33+33+10 = 100, so Name
            ' takes a third.
            DGV_addColumn(DGV_OOCObjectsList, "ID", "ID", 12, DataGridViewContentAlignment.MiddleRight)
            DGV_addColumn(DGV_OOCObjectsList, "ParentID", "Parent-ID", 12, DataGridViewContentAlignment.MiddleRight)
            DGV_addColumn(DGV_OOCObjectsList, "Name", "Name", 33, DataGridViewContentAlignment.MiddleLeft)
            DGV_addColumn(DGV_OOCObjectsList, "Description", "Beschreibung", 33, DataGridViewContentAlignment.MiddleLeft)
            DGV_addColumn(DGV_OOCObjectsList, "ThemeVID", "Theme-ID", 10, DataGridViewContentAlignment.MiddleRight)

            DGV_OOCObjectsList.AutoGenerateColumns = False
        Else
            DGV_OOCObjectsList.AutoGenerateColumns = True
        End If

    End Sub
#End Region

#Region "OOCObjectAttributes"
    ''' <summary>
    ''' The rows are the attributes of the object passed in, not of a stored selection.
    ''' </summary>
    Private Sub ConfigDataControls_OOCAttributesFillDGV(ByRef Obj As OOCConfig.OOCConfigData.OOCObject)
        DGV_OOCAttributesList.SuspendLayout()
        pBindingEventsEnabled = False
        ConfigDataControls_OOCAttributesResetDGV(True)
        pOOCAttributesListBinding = New BindingSource
        For Each OOCattr As OOCConfig.OOCConfigData.OOCObjectAttribute In Obj.OOCAttributeColl(False)
            pOOCAttributesListBinding.Add(OOCattr)
        Next
        DGV_OOCAttributesList.DataSource = pOOCAttributesListBinding
        pBindingEventsEnabled = True
        DGV_OOCAttributesList.ResumeLayout()
    End Sub

    Private Sub ConfigDataControls_OOCAttributesResetDGV(ByVal CreateHeaders As Boolean)
        DGV_OOCAttributesList.DataSource = Nothing
        DGV_OOCAttributesList.Rows.Clear()
        DGV_OOCAttributesList.Columns.Clear()
        If CreateHeaders Then
            ' The weights 12+30+38+20 add up to 100.
            DGV_addColumn(DGV_OOCAttributesList, "ID", "ID", 12, DataGridViewContentAlignment.MiddleRight)
            DGV_addColumn(DGV_OOCAttributesList, "Name", "Name", 30, DataGridViewContentAlignment.MiddleLeft)
            DGV_addColumn(DGV_OOCAttributesList, "Description", "Beschreibung", 38, DataGridViewContentAlignment.MiddleLeft)
            DGV_addColumn(DGV_OOCAttributesList, "ValType", "Werttyp", 20, DataGridViewContentAlignment.MiddleLeft)
            DGV_OOCAttributesList.AutoGenerateColumns = False
        Else
            DGV_OOCAttributesList.AutoGenerateColumns = True
        End If

    End Sub
#End Region

#Region "OOCDispReps"

    Private Sub ConfigDataControls_OOCDispRepsFillDGV()
        DGV_OOCDispRepsList.SuspendLayout()
        pBindingEventsEnabled = False
        ConfigDataControls_OOCDispRepsResetDGV(True)
        pOOCDispRepBinding = New BindingSource
        For Each OOCDispRep As OOCConfig.OOCConfigData.OOCDispRep In pOOCConfigData.OOCDispRepColl
            pOOCDispRepBinding.Add(OOCDispRep)
        Next
        DGV_OOCDispRepsList.DataSource = pOOCDispRepBinding
        pBindingEventsEnabled = True
        DGV_OOCDispRepsList.ResumeLayout()
    End Sub

    Private Sub ConfigDataControls_OOCDispRepsResetDGV(ByVal CreateHeaders As Boolean)
        DGV_OOCDispRepsList.DataSource = Nothing
        DGV_OOCDispRepsList.Rows.Clear()
        DGV_OOCDispRepsList.Columns.Clear()
        If CreateHeaders Then
            ' The weights 12+30+58 add up to 100, as in the themes grid.
            DGV_addColumn(DGV_OOCDispRepsList, "ID", "DispRep-ID", 12, DataGridViewContentAlignment.MiddleRight)
            DGV_addColumn(DGV_OOCDispRepsList, "Name", "DispRep-Name", 30, DataGridViewContentAlignment.MiddleLeft)
            DGV_addColumn(DGV_OOCDispRepsList, "Description", "Beschreibung", 58, DataGridViewContentAlignment.MiddleLeft)
            DGV_OOCDispRepsList.AutoGenerateColumns = False
        Else
            DGV_OOCDispRepsList.AutoGenerateColumns = True
        End If

    End Sub
#End Region

#Region "OOCThemes"

    Private Sub ConfigDataControls_OOCThemesFillDGV()
        DGV_OOCThemesList.SuspendLayout()
        pBindingEventsEnabled = False
        ConfigDataControls_OOCThemesResetDGV(True)
        pOOCThemeBinding = New BindingSource
        For Each OOCTheme As OOCConfig.OOCConfigData.OOCTheme In pOOCConfigData.OOCThemeColl
            pOOCThemeBinding.Add(OOCTheme)
        Next
        DGV_OOCThemesList.DataSource = pOOCThemeBinding
        pBindingEventsEnabled = True
        DGV_OOCThemesList.ResumeLayout()
    End Sub

    Private Sub ConfigDataControls_OOCThemesResetDGV(ByVal CreateHeaders As Boolean)
        DGV_OOCThemesList.DataSource = Nothing
        DGV_OOCThemesList.Rows.Clear()
        DGV_OOCThemesList.Columns.Clear()
        If CreateHeaders Then
            DGV_addColumn(DGV_OOCThemesList, "ID", "Thema-ID", 12, DataGridViewContentAlignment.MiddleRight)
            DGV_addColumn(DGV_OOCThemesList, "Name", "Thema-Name", 30, DataGridViewContentAlignment.MiddleLeft)
            DGV_addColumn(DGV_OOCThemesList, "Description", "Beschreibung", 58, DataGridViewContentAlignment.MiddleLeft)
            DGV_OOCThemesList.AutoGenerateColumns = False
        Else
            DGV_OOCThemesList.AutoGenerateColumns = True
        End If

    End Sub

    ''' <summary>
    ''' The column is added to the grid before its properties are set. A failure is reported through
    ''' TORTERIOMessaging and not rethrown.
    ''' </summary>
    Private Sub DGV_addColumn(ByRef DGV As DataGridView, ByVal DataPropertyName As String, ByVal HeaderStr As String, ByVal FillWeight As Single, Optional ByVal TextAlignment As DataGridViewContentAlignment = DataGridViewContentAlignment.MiddleLeft)
        Try
            Dim DGVColumn As New DataGridViewTextBoxColumn
            ' FillWeight sets the column's share of the width when columns fill the grid.
            DGV.Columns.Add(DGVColumn)
            DGVColumn.DataPropertyName = DataPropertyName
            DGVColumn.HeaderText = HeaderStr
            DGVColumn.FillWeight = FillWeight
            DGVColumn.DefaultCellStyle.Alignment = TextAlignment
        Catch ex As Exception
            TORTERIOMessaging.MessageAdd("Column-definition '" & DataPropertyName & "' ended in error", "DGV_addColumn", Nothing, TORTERIOMessaging.MsgTypes.All, False, Nothing)
        End Try
    End Sub

#End Region

#End Region
#End Region

#Region "Events"

    ''' <summary>
    ''' Changing tabs empties the property grid so it shows nothing from the previous tab.
    ''' </summary>
    Private Sub TAB_Main_SelectedIndexChanged(sender As Object, e As EventArgs) Handles TAB_Main.SelectedIndexChanged
        PG_OOCDetail.SelectedObject = Nothing
    End Sub

#Region "OOCThemes"

    ''' <summary>
    ''' The first selected cell's text is used as a theme key only if Val reads it as more than 0.
    ''' Selecting ID "12" looks up key "12", while a name such as "Roads" gives 0 and shows nothing.
    ''' The property grid gets the result of Clone, not the stored theme.
    ''' </summary>
    Private Sub DGV_OOCThemesList_SelectionChanged(sender As Object, e As EventArgs) Handles DGV_OOCThemesList.SelectionChanged
        PG_OOCDetail.SelectedObject = Nothing
        If DGV_OOCThemesList.SelectedCells.Count > 0 Then
            Dim Val As Object = DGV_OOCThemesList.SelectedCells(0).Value
            If Val IsNot Nothing Then
                Dim tmpStr As String = Val.ToString
                If tmpStr.Trim.Length > 0 AndAlso Microsoft.VisualBasic.Val(tmpStr) > 0 Then

                    Dim OOCTheme As OOCConfig.OOCConfigData.OOCTheme = pOOCConfigData.OOCThemeColl.Item(tmpStr)
                    PG_OOCDetail.SelectedObject = OOCTheme.Clone
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' The search counts up from the shown ID until a key is free. With IDs 1, 2, 3 and 5 in use
    ''' and 2 shown, 3 is taken, so 4 is set. Assigning SelectedObject again makes the property grid
    ''' show the new ID.
    ''' </summary>
    Private Sub CMD_OOCThemesList_NewID_Click(sender As Object, e As EventArgs) Handles CMD_OOCThemesList_NewID.Click
        If PG_OOCDetail.SelectedObject IsNot Nothing Then
            Dim OOCTheme As OOCConfig.OOCConfigData.OOCTheme = TryCast(PG_OOCDetail.SelectedObject, OOCConfig.OOCConfigData.OOCTheme)
            If OOCTheme IsNot Nothing Then
                Dim newID As Integer = OOCTheme.ID
                Do
                    newID += 1
                    If Not pOOCConfigData.OOCThemeColl.Contains(newID.ToString) Then
                        OOCTheme.ID = newID
                        PG_OOCDetail.SelectedObject = OOCTheme
                        Exit Do
                    End If
                Loop
            End If
        End If
    End Sub

    Private Sub CMD_OOCThemesList_SaveAsNew_Click(sender As Object, e As EventArgs) Handles CMD_OOCThemesList_SaveAsNew.Click
        ' The last message ID is noted so that only messages added during this click are shown at
        ' the end.
        Dim lastMsgID As Long = TORTERIOMessaging.MessagesLastID(TORTERIOMessaging.MsgTypes.All)
        Dim OOCTheme As OOCConfig.OOCConfigData.OOCTheme
        Dim ThemeOK As Boolean
        If PG_OOCDetail.SelectedObject IsNot Nothing Then
            OOCTheme = TryCast(PG_OOCDetail.SelectedObject, OOCConfig.OOCConfigData.OOCTheme)
            If OOCTheme IsNot Nothing Then
                ThemeOK = True
                If ThemeOK Then
                    ' The checks run in order: ID above 0, ID not in use, name not empty and not
                    ' in use, then layer name not empty. The first failure shows a message box and
                    ' stops the save.
                    If OOCTheme.ID <= 0 Then
                        MsgBox("Keine OoCTheme-ID angegeben, muss > 0 sein!")
                        ThemeOK = False
                    ElseIf pOOCConfigData.OOCThemeColl.Contains(OOCTheme.ID.ToString) Then
                        MsgBox("OoCTheme-ID existiert bereits!")
                        ThemeOK = False
                    End If
                End If
                If ThemeOK Then
                    If OOCTheme.Name.Trim.Length > 0 Then
                        For Each Theme As OOCConfig.OOCConfigData.OOCTheme In pOOCConfigData.OOCThemeColl
                            ' Names are compared upper-cased, so "Roads" and "ROADS" count as the
                            ' same name.
                            If Theme.Name.ToUpper = OOCTheme.Name.ToUpper Then
                                MsgBox("OoCTheme-Name existiert schon!")
                                ThemeOK = False
                                Exit For
                            End If
                        Next
                    Else
                        MsgBox("Kein OoCTheme-Name angegeben!")
                        ThemeOK = False
                    End If
                End If
                If ThemeOK Then
                    If OOCTheme.OOCLayerName.Trim.Length > 0 Then
                    Else
                        MsgBox("Kein OoCTheme-GisLayerName angegeben!")
                        ThemeOK = False
                    End If
                End If

                If ThemeOK Then
                    ' On success the theme list is rebuilt with a new BindingSource so the saved
                    ' theme appears, and pObjectStructureModified is set.
                    If pOOCConfigData.saveThemeToDB(OOCTheme) Then
                        pObjectStructureModified = True
                        ConfigDataControls_OOCThemesFillDGV()
                    Else
                        TORTERIOMessaging.MessageAdd("Fehler beim Anlegen des Datensatzes für neues Thema", "UC_OOCConfig.CMD_OOCThemes_Save_Click", Nothing, TORTERIOMessaging.MsgTypes.All, False, Nothing)
                    End If
                End If
            End If
        End If
        ' Messages are shown only if new ones arrived since lastMsgID, whether from the failed
        ' save or from other code called during this click.
        If lastMsgID < TORTERIOMessaging.MessagesLastID(TORTERIOMessaging.MsgTypes.All) Then
            TORTERIOMessaging.MessagesShow(lastMsgID, TORTERIOMessaging.MsgTypes.All, Nothing, False, False, False)
        End If
    End Sub

#End Region


#End Region

End Class
