' Fills the object grid and handles its interaction. The grid shows one line per OOCObject,
' followed by that object's draw-func lines in DrawOrderStr order. A header's GridDetailStatusStr
' of "+" hides its detail rows, and clicking column 0 of a header toggles that state. Clicks and
' mouse-downs send the chosen draw func to the property grid through setPGSelectedObject. Drags
' carry colon-separated string payloads ("DrawFuncID:row:col", "DefDrawFuncID:tag",
' "DefDrawFunc_RowIndex:row"), which the grid, delete and copy buttons split back into indexes.
' Drag feedback shares pSaveRec, pGr and pDragPrevRowIndex/pDragPrevCellIndex across handlers, so
' DragOver redraws only when the hovered cell changes.
Imports System.ComponentModel
Imports TORTERIO.OOC.OOCConfig

Partial Public Class UC_OOCConfig
    Inherits System.Windows.Forms.UserControl

#Region " - Configure - DataControls - OOCObjects - Fill/Reset "

    ''' <summary>
    ''' Rebuilds the grid from pOOCConfigData with a fresh BindingSource. pBindingEventsEnabled
    ''' stays False for the whole rebuild and is set back to True only after the DataSource is
    ''' assigned.
    ''' </summary>
    Private Sub ConfigDataControls_OOCObjectsFillDGV()
        Me.DGV_OOCObjects.SuspendLayout()
        pBindingEventsEnabled = False
        'DGV-0 zuruecksetzen
        ConfigDataControls_OOCObjectsResetDGV(True)
        'wird in Designer auf false gesetzt, damit im Code gesteuert werden kann
        Me.DGV_OOCObjects.AutoGenerateColumns = False
        'BindingSource erstellen
        pOOCObjectBinding = New BindingSource

        ' Reused for every object and cleared before and after use, so detail lines never leak
        ' into the next object's group.
        Dim tmpOOCGridLineSorted As New SortedList(Of String, OOCConfig.OOCConfigData.OOCGridLine)

        For Each tmpOOCObject As OOCConfig.OOCConfigData.OOCObject In pOOCConfigData.OOCObjectColl
            ' The line built from the object itself is added to the binding before its detail
            ' lines, so it always precedes them in the grid.
            Dim tmpGridLine As New OOCConfig.OOCConfigData.OOCGridLine(pOOCConfigData, tmpOOCObject)
            pOOCObjectBinding.Add(tmpGridLine)

            'jetzt noch für jeden Display/Report den DrawFunc pro Objekt eintragen - vorher tmpGridLine löschen - aber erst einmal sortieren ...
            '---------------------------------------------------------------------------------------------------------------------------------------------------------
            If tmpOOCObject.OOCDrawFuncColl(False).Count > 0 Then
                tmpOOCGridLineSorted.Clear()

                For Each tmpDrawFunc As OOCConfig.OOCConfigData.OOCObjectDrawFunc In tmpOOCObject.OOCDrawFuncColl(False) '--> 2016-07-28 Sort=TRUE --> FALSE, sodass in OOCObject die OOCTags in dieser Reihenfolge (nicht sortiert)
                    ' TypeOf is False when OOCDefDrawFunc is Nothing, so draw funcs without a
                    ' definition produce no grid line.
                    If TypeOf tmpDrawFunc.OOCDefDrawFunc Is OOCConfig.OOCConfigData.OOCDefDrawFunc Then
                        ' DrawFuncAdd may return Nothing, and then nothing is added for this draw
                        ' func.
                        Dim tmpGridLine2 As OOCConfig.OOCConfigData.OOCGridLine = tmpGridLine.DrawFuncAdd(tmpDrawFunc)
                        If Not tmpGridLine2 Is Nothing Then
                            ' Appends underscores until the key is unique, changing the grid
                            ' line's own DrawOrderStr. Three lines with "10" become "10", "10_"
                            ' and "10__", so later duplicates sort right after the first.
                            Do While tmpOOCGridLineSorted.ContainsKey(tmpGridLine2.DrawOrderStr)
                                tmpGridLine2.DrawOrderStr = tmpGridLine2.DrawOrderStr & "_"
                            Loop
                            tmpOOCGridLineSorted.Add(tmpGridLine2.DrawOrderStr, tmpGridLine2)
                        End If
                    End If
                Next

                If tmpOOCGridLineSorted.Count > 0 Then
                    ' SortedList enumerates in key order, so detail rows land under their object
                    ' in DrawOrderStr order rather than collection order.
                    For Each tmpKVP As KeyValuePair(Of String, OOCConfig.OOCConfigData.OOCGridLine) In tmpOOCGridLineSorted
                        pOOCObjectBinding.Add(tmpKVP.Value)
                    Next
                End If

                tmpOOCGridLineSorted.Clear()
            End If
        Next
        'BindingSource ist udn bleibt gescoped auf Modul-Ebene 
        Me.DGV_OOCObjects.DataSource = pOOCObjectBinding
        Me.DGV_OOCObjects.ResumeLayout()

        pBindingEventsEnabled = True
    End Sub
    ''' <summary>
    ''' Applies the stored collapse state after binding. Each header's GridDetailStatusStr decides
    ''' whether the detail rows following it are hidden ("+") or shown.
    ''' </summary>
    Private Sub DGV_OOCObjects_DataBindingComplete(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewBindingCompleteEventArgs) Handles DGV_OOCObjects.DataBindingComplete
        Me.DGV_OOCObjects.SuspendLayout()

        Try
            If Me.DGV_OOCObjects.Rows.Count > 0 Then

                'in den ersten Gridzeilen die Zeilen ausblenden
                Dim tmpStr As String = "+"
                ' tmpStr starts as "+", so any detail rows before the first header are hidden.
                ' Example: header "-", two details shown, then header "+", its details hidden.
                For Each tmpDGVRow As DataGridViewRow In DGV_OOCObjects.Rows
                    ' Every row's DataBoundItem must be an OOCGridLine. A failing cast ends the
                    ' loop in the Catch, and rows already processed keep their new visibility.
                    If CType(tmpDGVRow.DataBoundItem, OOCConfigData.OOCGridLine).IsHeader = False Then
                        If tmpStr = "+" Then
                            tmpDGVRow.Visible = False
                        Else
                            tmpDGVRow.Visible = True
                        End If
                    Else
                        tmpStr = CType(tmpDGVRow.DataBoundItem, OOCConfigData.OOCGridLine).GridDetailStatusStr
                    End If
                Next

            End If
        Catch ex As Exception
            Debug.WriteLine("")
        End Try

        Me.DGV_OOCObjects.ResumeLayout()
    End Sub

#End Region

#Region " - DGV OOCObjects "

    ''' <summary>
    ''' Styles each row just before it is drawn. Headers are forced visible and use pGridStyle1 in
    ''' every cell. Visible detail rows use pGridStyle1 in column 0, pGridStyle3 in column 1 and
    ''' pGridStyle2 elsewhere.
    ''' </summary>
    Private Sub DGV_OOCObjects_RowPrePaint(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowPrePaintEventArgs) Handles DGV_OOCObjects.RowPrePaint
        Dim tmpDGV As DataGridView = CType(sender, DataGridView)
        Dim tmpRow As DataGridViewRow = tmpDGV.Rows(e.RowIndex)
        Dim tmpOOCGridLine As OOCConfig.OOCConfigData.OOCGridLine = CType(tmpRow.DataBoundItem, OOCConfig.OOCConfigData.OOCGridLine)

        If tmpOOCGridLine.IsHeader Then
            If Not tmpRow.Visible Then tmpRow.Visible = True
            For Each tmpCell As DataGridViewCell In tmpRow.Cells
                ' Assigning only when the style differs avoids re-setting the cell style, and the
                ' redraw that setting it causes, on every paint.
                If tmpCell.Style.Equals(pGridStyle1) = False Then
                    tmpCell.Style = pGridStyle1
                End If
            Next
        Else
            ' Hidden detail rows are skipped, so they are styled only once they become visible.
            If tmpRow.Visible Then
                For Each tmpCell As DataGridViewCell In tmpRow.Cells
                    If tmpCell.ColumnIndex = 0 Then
                        If tmpCell.Style.Equals(pGridStyle1) = False Then
                            tmpCell.Style = pGridStyle1
                        End If
                    ElseIf tmpCell.ColumnIndex = 1 Then
                        If tmpCell.Style.Equals(pGridStyle3) = False Then
                            tmpCell.Style = pGridStyle3
                        End If
                    Else
                        If tmpCell.Style.Equals(pGridStyle2) = False Then
                            tmpCell.Style = pGridStyle2
                        End If
                    End If
                Next
            End If
        End If

    End Sub

    Private Sub DGV_OOCObjects_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles DGV_OOCObjects.CellClick
        If e.RowIndex >= 0 Then
            Dim tmpDGVRow As DataGridViewRow = CType(sender, DataGridView).Rows(e.RowIndex)
            Dim tmpOOCGridLine As OOCConfigData.OOCGridLine = CType(tmpDGVRow.DataBoundItem, OOCConfigData.OOCGridLine)

            ' Only column 0 of a header toggles. The loop walks the following rows until the next
            ' header. Example: header at row 3 switched to "+" hides rows 4 to 6 and stops at the
            ' header in row 7.
            If e.ColumnIndex = 0 AndAlso tmpOOCGridLine.IsHeader = True Then
                'nur Spalte0 und nur Headerzeile - effekt: Verb. Zeilen anzeigen/ausblenden
                tmpOOCGridLine.GridDetailStatusInvert()

                For i As Integer = tmpDGVRow.Index + 1 To DGV_OOCObjects.Rows.Count - 1
                    If CType(DGV_OOCObjects.Rows(i).DataBoundItem, OOCConfigData.OOCGridLine).IsHeader Then
                        Exit For
                    Else
                        If tmpOOCGridLine.GridDetailStatusStr = "+" Then
                            If DGV_OOCObjects.Rows(i).Visible Then
                                DGV_OOCObjects.Rows(i).Visible = False
                            End If
                        Else
                            If DGV_OOCObjects.Rows(i).Visible = False Then
                                DGV_OOCObjects.Rows(i).Visible = True
                            End If
                        End If
                    End If
                Next
            ElseIf e.ColumnIndex >= 2 AndAlso tmpOOCGridLine.IsHeader = False Then
                ' Any failure, for example a column whose Tag holds no OOCDispRep, is swallowed
                ' and the property grid keeps its previous object.
                Try
                    Dim tmpOOCDispRep As OOCConfigData.OOCDispRep
                    ' Each draw-func column carries its OOCDispRep in Tag. Its ID builds the grid
                    ' line's indexer key, e.g. ID 5 gives "DispRepName_5Obj".
                    tmpOOCDispRep = CType(Me.DGV_OOCObjects.Columns(e.ColumnIndex).Tag, OOCConfigData.OOCDispRep)
                    Dim tmpOOCObjectDrawFunc As OOCConfigData.OOCObjectDrawFunc
                    tmpOOCObjectDrawFunc = CType(tmpOOCGridLine("DispRepName_" & tmpOOCDispRep.ID.ToString & "Obj"), OOCConfigData.OOCObjectDrawFunc)
                    'PropertyGrid: Objekt übergeben
                    Call setPGSelectedObject(tmpOOCObjectDrawFunc, e.RowIndex, e.ColumnIndex)
                Catch ex As Exception

                End Try
            End If
        End If
    End Sub

    ''' <summary>
    ''' Starts drags from detail rows only. Columns 2 and up drag an existing draw func as
    ''' "DrawFuncID:row:col". Column 1 drags the line's definition as "DefDrawFunc_RowIndex:row".
    ''' Column 0 and header rows start nothing.
    ''' </summary>
    Private Sub DGV_OOCObjects_MouseDown(sender As Object, e As MouseEventArgs) Handles DGV_OOCObjects.MouseDown
        Dim tmpHTInfo As DataGridView.HitTestInfo = DGV_OOCObjects.HitTest(e.X, e.Y)
        If Not tmpHTInfo Is Nothing AndAlso tmpHTInfo.ColumnIndex >= 0 AndAlso tmpHTInfo.RowIndex >= 0 Then
            Dim tmpDGVRow As DataGridViewRow = DGV_OOCObjects.Rows(tmpHTInfo.RowIndex)
            If CType(tmpDGVRow.DataBoundItem, OOCConfig.OOCConfigData.OOCGridLine).IsHeader Then
                'Header => keine Aktion 
            Else
                Dim tmpOOCGridLine As OOCConfig.OOCConfigData.OOCGridLine = CType(tmpDGVRow.DataBoundItem, OOCConfig.OOCConfigData.OOCGridLine)
                If tmpHTInfo.ColumnIndex >= 2 Then
                    Dim tmpOOCDispRep As OOCConfigData.OOCDispRep
                    tmpOOCDispRep = CType(Me.DGV_OOCObjects.Columns(tmpHTInfo.ColumnIndex).Tag, OOCConfigData.OOCDispRep)
                    Dim tmpOOCObjectDrawFunc As OOCConfigData.OOCObjectDrawFunc = CType(tmpOOCGridLine("DispRepName_" & tmpOOCDispRep.ID.ToString & "Obj"), OOCConfigData.OOCObjectDrawFunc)
                    'PropertyGrid: Objekt übergeben
                    Call setPGSelectedObject(tmpOOCObjectDrawFunc, tmpHTInfo.RowIndex, tmpHTInfo.ColumnIndex)
                    'Drag & Drop starten
                    DGV_OOCObjects.DoDragDrop("DrawFuncID:" & CType(tmpHTInfo.RowIndex, String) & ":" & CType(tmpHTInfo.ColumnIndex, String), DragDropEffects.Copy Or DragDropEffects.Move)
                ElseIf tmpHTInfo.ColumnIndex = 1 Then
                    'SET NEW DRAWFunc AS OBJECT
                    Dim tmpOOCDefDrawFunc As OOCConfigData.OOCDefDrawFunc = tmpOOCGridLine.OOCDefDrawFunc
                    'PropertyGrid: Objekt übergeben - im Moment umgekehrte Logik - aktuelle Implementierung linkes Feld Kopieren/Swap
                    Call setPGSelectedObject(tmpOOCDefDrawFunc, tmpHTInfo.RowIndex, tmpHTInfo.ColumnIndex)
                    'Drag & Drop starten

                    DGV_OOCObjects.DoDragDrop("DefDrawFunc_RowIndex:" & CType(tmpHTInfo.RowIndex, String), DragDropEffects.Copy)
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' The Visible guard attaches the handlers once per showing of the panel. They are removed
    ''' again either in PAN_OOCObjectDrawFuncAdd_MouseLeave or after a drag in
    ''' CMD_DrawFuncAdd_MouseDown.
    ''' </summary>
    Private Sub CMD_OOCObjectDrawFunc_New_MouseHover(sender As Object, e As EventArgs) Handles CMD_OOCObjectDrawFunc_New.MouseHover
        If PAN_OOCObjectDrawFuncAdd.Visible = False Then
            PAN_OOCObjectDrawFuncAdd.Visible = True

            AddHandler PAN_OOCObjectDrawFuncAdd.MouseLeave, AddressOf PAN_OOCObjectDrawFuncAdd_MouseLeave
            'MouseLeave-Handler zu allen Buttons hinzufügen, da reines Mausleave nicht funktioniert
            For Each tmpCtrl As Control In PAN_OOCObjectDrawFuncAdd.Controls
                AddHandler tmpCtrl.MouseLeave, AddressOf PAN_OOCObjectDrawFuncAdd_MouseLeave

                If TypeOf tmpCtrl Is Button Then
                    AddHandler tmpCtrl.MouseDown, AddressOf CMD_DrawFuncAdd_MouseDown
                End If
            Next

        End If
    End Sub

    ''' <summary>
    ''' Closes the panel only when the pointer is really outside it, judged by its client
    ''' coordinates. Moving between the panel and its child controls keeps it open. Example: width
    ''' 200 and X 205 counts as leaving, while X 200 still counts as inside.
    ''' </summary>
    Private Sub PAN_OOCObjectDrawFuncAdd_MouseLeave(sender As Object, e As EventArgs)
        Dim tmpPoint As Point = PAN_OOCObjectDrawFuncAdd.PointToClient(Control.MousePosition)
        Dim tmpIsLeaving As Boolean = False
        If tmpPoint.X < 0 OrElse tmpPoint.X > PAN_OOCObjectDrawFuncAdd.Width Then
            tmpIsLeaving = True
        End If
        If tmpPoint.Y < 0 OrElse tmpPoint.Y > PAN_OOCObjectDrawFuncAdd.Height Then
            tmpIsLeaving = True
        End If
        If tmpIsLeaving Then
            ' Mirrors every AddHandler from the hover handler, so the next hover attaches each
            ' handler exactly once again.
            RemoveHandler PAN_OOCObjectDrawFuncAdd.MouseLeave, AddressOf PAN_OOCObjectDrawFuncAdd_MouseLeave

            For Each tmpCtrl As Control In PAN_OOCObjectDrawFuncAdd.Controls
                RemoveHandler tmpCtrl.MouseLeave, AddressOf PAN_OOCObjectDrawFuncAdd_MouseLeave

                If TypeOf tmpCtrl Is Button Then
                    RemoveHandler tmpCtrl.MouseDown, AddressOf CMD_DrawFuncAdd_MouseDown
                End If
            Next

            PAN_OOCObjectDrawFuncAdd.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Sends -1 where other "DrawFuncID" payloads carry a row index, and it carries no column part.
    ''' </summary>
    Private Sub CMD_OOCObjectDrawFunc_Add_MouseDown(sender As Object, e As MouseEventArgs) Handles CMD_OOCObjectDrawFunc_Add.MouseDown
        'Drag & Drop starten
        CMD_OOCObjectDrawFunc_Add.DoDragDrop("DrawFuncID:-1", DragDropEffects.Copy)
    End Sub

    ''' <summary>
    ''' Accepts any payload starting with "DrawFuncID", compared case-insensitively by upper-casing
    ''' both sides. It clears the grid's drag rectangle because the pointer is now over the button.
    ''' </summary>
    Private Sub CMD_OOCObjectDrawFunc_Delete_DragOver(sender As Object, e As DragEventArgs) Handles CMD_OOCObjectDrawFunc_Delete.DragOver
        'Default off
        e.Effect = DragDropEffects.None
        Call DGV_clearDragRect(Me.DGV_OOCObjects)
        If e.Data.GetDataPresent("System.String") AndAlso CType(e.Data.GetData("System.String"), String).ToUpper.StartsWith("DrawFuncID".ToUpper) Then
            e.Effect = DragDropEffects.Move
        End If
        Debug.WriteLine(e.Effect)
    End Sub

    ''' <summary>
    ''' Splits "DrawFuncID:row:col" to find the grid line and the column's OOCDispRep, then takes
    ''' that draw func out of both the grid line and its OOCObject.
    ''' </summary>
    Private Sub CMD_OOCObjectDrawFunc_Delete_DragDrop(sender As Object, e As DragEventArgs) Handles CMD_OOCObjectDrawFunc_Delete.DragDrop
        If e.Data.GetDataPresent("System.String") AndAlso CType(e.Data.GetData("System.String"), String).ToUpper.StartsWith("DrawFuncID".ToUpper) Then

            Dim tmpStrTag() As String = Split(e.Data.GetData("System.String"), ":")
            Dim tmpOOCGridLine As OOCConfig.OOCConfigData.OOCGridLine = CType(DGV_OOCObjects.Rows(CType(tmpStrTag(1), Integer)).DataBoundItem, OOCConfig.OOCConfigData.OOCGridLine)
            Dim tmpOOCDispRep As OOCConfigData.OOCDispRep = CType(Me.DGV_OOCObjects.Columns(CType(tmpStrTag(2), Integer)).Tag, OOCConfigData.OOCDispRep)
            ' Read before the indexer entry is cleared, because DrawFuncDelete below still needs
            ' the reference.
            Dim tmpOOCObjectDrawFunc As OOCConfigData.OOCObjectDrawFunc = CType(tmpOOCGridLine("DispRepName_" & tmpOOCDispRep.ID.ToString & "Obj"), OOCConfigData.OOCObjectDrawFunc)
            'nur innerhalb des OOCGridLine müssen wir die Referenz löschen
            tmpOOCGridLine("DispRepName_" & tmpOOCDispRep.ID.ToString & "Obj") = Nothing

            ' Clearing the Txt entry empties the visible cell text; the Obj entry alone holds only
            ' the reference.
            tmpOOCGridLine("DispRepName_" & tmpOOCDispRep.ID.ToString & "Txt") = ""
            tmpOOCGridLine.OOCObject.DrawFuncDelete(tmpOOCObjectDrawFunc)
            pChangesNotSaved = True
            ' Repaints the grid so the emptied cell shows at once.
            DGV_OOCObjects.Refresh()
        End If
    End Sub

    ''' <summary>
    ''' Same acceptance rule as the delete button.
    ''' </summary>
    Private Sub CMD_OOCObjectDrawFunc_Copy_DragOver(sender As Object, e As DragEventArgs) Handles CMD_OOCObjectDrawFunc_Copy.DragOver
        'Default off
        e.Effect = DragDropEffects.None
        Call DGV_clearDragRect(Me.DGV_OOCObjects)
        If e.Data.GetDataPresent("System.String") AndAlso CType(e.Data.GetData("System.String"), String).ToUpper.StartsWith("DrawFuncID".ToUpper) Then
            e.Effect = DragDropEffects.Move
        End If
        Debug.WriteLine(e.Effect)
    End Sub

    ''' <summary>
    ''' Dropping here copies nothing yet. The payload is kept in the button's Tag, and a later
    ''' MouseDown on the button starts a new drag carrying the same row and column indexes.
    ''' </summary>
    Private Sub CMD_OOCObjectDrawFunc_Copy_DragDrop(sender As Object, e As DragEventArgs) Handles CMD_OOCObjectDrawFunc_Copy.DragDrop
        If e.Data.GetDataPresent("System.String") AndAlso CType(e.Data.GetData("System.String"), String).ToUpper.StartsWith("DrawFuncID".ToUpper) Then
            'Zwischenspeichern, in MouseDown gleich wieder aktivieren
            CMD_OOCObjectDrawFunc_Copy.Tag = CType(e.Data.GetData("System.String"), String)
        End If
    End Sub

    Private Sub CMD_OOCObjectDrawFunc_Copy_MouseDown(sender As Object, e As MouseEventArgs) Handles CMD_OOCObjectDrawFunc_Copy.MouseDown
        ' Nothing happens until a payload has been dropped here. Tag is never cleared, so the same
        ' payload can be dragged out repeatedly.
        If Not CMD_OOCObjectDrawFunc_Copy.Tag Is Nothing AndAlso CMD_OOCObjectDrawFunc_Copy.Tag.ToString.Length > 0 Then
            Call CMD_OOCObjectDrawFunc_Copy.DoDragDrop(CMD_OOCObjectDrawFunc_Copy.Tag.ToString, DragDropEffects.Copy Or DragDropEffects.Move)
        End If
    End Sub

#End Region

#Region " - treeview "

    ''' <summary>
    ''' Routes the selected tree node to the grid of the active tab: 0, 3 or 4. Other tabs only get
    ''' the property grid cleared. On Error Resume Next makes any failing step fall through, so the
    ''' cursor and layout are always restored.
    ''' </summary>
    Private Sub TREE_Hierarchy_AfterSelect(sender As Object, e As System.Windows.Forms.TreeViewEventArgs) Handles TREE_Hierarchy.AfterSelect

        On Error Resume Next
        Me.Cursor = Cursors.WaitCursor 'Cursor auf Sanduhr stellen
        Me.SuspendLayout()

        Call setPGSelectedObject() 'Clear Property-Grid, jederzeit möglich

        If e.Node IsNot Nothing Then
            If e.Node.Tag IsNot Nothing Then
                '============================================================================================
                Dim tmpOOCObject As TORTERIO.OOC.OOCConfig.OOCConfigData.OOCObject
                If TAB_Main.SelectedIndex = 0 Then
                    ' Node.Tag is expected to hold an OOCObject.
                    tmpOOCObject = CType(e.Node.Tag, TORTERIO.OOC.OOCConfig.OOCConfigData.OOCObject)
                    Call setActiveLineToOOCObject0(tmpOOCObject)
                ElseIf TAB_Main.SelectedIndex = 3 Then
                    tmpOOCObject = CType(e.Node.Tag, TORTERIO.OOC.OOCConfig.OOCConfigData.OOCObject)
                    Call setActiveLineToOOCObject3(tmpOOCObject)
                ElseIf TAB_Main.SelectedIndex = 4 Then
                    tmpOOCObject = CType(e.Node.Tag, TORTERIO.OOC.OOCConfig.OOCConfigData.OOCObject)
                    Call setActiveLineToOOCObjectAttributes4(tmpOOCObject)
                End If
            End If
        End If
        Me.ResumeLayout()
        Me.Cursor = Cursors.Default 'Cursor wieder normal 
        ' Turns off the error handler before the method returns.
        On Error GoTo 0
    End Sub

#Region " - set Focus and Visibility to ooc object - TAB0 - DATAGRID_VIEW (DGV_OOCObjects)"

    ''' <summary>
    ''' Scrolls to and selects the row for this object. Only rows whose OOCGridLine is a header are
    ''' compared by OOCObject.ID, and the first match wins. A grid with a single row is left as is
    ''' because of the Count &gt; 1 check.
    ''' </summary>
    Public Sub setActiveLineToOOCObject0(ByRef OOCObject As OOCConfig.OOCConfigData.OOCObject)

        If OOCObject IsNot Nothing AndAlso DGV_OOCObjects.Rows.Count > 1 Then
            For Each tmpDGVRow As DataGridViewRow In DGV_OOCObjects.Rows
                If CType(tmpDGVRow.DataBoundItem, OOCConfigData.OOCGridLine).IsHeader Then
                    If CType(tmpDGVRow.DataBoundItem, OOCConfigData.OOCGridLine).OOCObject.ID = OOCObject.ID Then
                        DGV_OOCObjects.FirstDisplayedCell = tmpDGVRow.Cells(0)
                        DGV_OOCObjects.CurrentCell = tmpDGVRow.Cells(0)
                        Exit For
                    End If
                End If
            Next
        End If

    End Sub

#End Region

#Region " - set Focus and Visibility to ooc object - TAB3 - DATAGRID_VIEW (DGV_OOCObjectsList)"

    ''' <summary>
    ''' Matches on the first cell's value converted by Val, which reads leading digits and gives 0
    ''' for text. Example: "42" matches ID 42.
    ''' </summary>
    Public Sub setActiveLineToOOCObject3(ByRef OOCObject As OOCConfig.OOCConfigData.OOCObject)

        If OOCObject IsNot Nothing AndAlso DGV_OOCObjectsList.Rows.Count > 1 Then
            For Each tmpDGVRow As DataGridViewRow In DGV_OOCObjectsList.Rows
                If CInt(Val(tmpDGVRow.Cells(0).Value)) = OOCObject.ID Then
                    DGV_OOCObjectsList.FirstDisplayedCell = tmpDGVRow.Cells(0)
                    DGV_OOCObjectsList.CurrentCell = tmpDGVRow.Cells(0)
                    Exit For
                End If
            Next
        End If

    End Sub

#End Region

#Region " - set Focus and Visibility to ooc object - TAB4 - DATAGRID_VIEW (DGV_AttributeList)"

    ''' <summary>
    ''' Only refills the attribute grid for the object; nothing is selected or scrolled.
    ''' </summary>
    Public Sub setActiveLineToOOCObjectAttributes4(ByRef OOCObject As OOCConfig.OOCConfigData.OOCObject)
        If OOCObject IsNot Nothing Then
            ConfigDataControls_OOCAttributesFillDGV(OOCObject)
        End If

    End Sub

#End Region

#End Region

    ''' <summary>
    ''' Left button only. Resetting both previous indexes to -1 makes the grid's first DragOver draw
    ''' the marker even on row 0. The panel is hidden before the drag, and after DoDragDrop returns
    ''' the same handlers as in the MouseLeave handler are removed.
    ''' </summary>
    Private Sub CMD_DrawFuncAdd_MouseDown(sender As Object, e As MouseEventArgs)
        If e.Button = Windows.Forms.MouseButtons.Left Then
            pDragPrevRowIndex = -1
            pDragPrevCellIndex = -1
            PAN_OOCObjectDrawFuncAdd.Visible = False 'Panel zuklappen, bevor gedropped
            'Drag & Drop starten
            PAN_OOCObjectDrawFuncAdd.DoDragDrop("DefDrawFuncID:" & CType(CType(sender, Button).Tag, String), DragDropEffects.Copy)
            RemoveHandler PAN_OOCObjectDrawFuncAdd.MouseLeave, AddressOf PAN_OOCObjectDrawFuncAdd_MouseLeave

            For Each tmpCtrl As Control In PAN_OOCObjectDrawFuncAdd.Controls
                RemoveHandler tmpCtrl.MouseLeave, AddressOf PAN_OOCObjectDrawFuncAdd_MouseLeave
                If TypeOf tmpCtrl Is Button Then
                    RemoveHandler tmpCtrl.MouseDown, AddressOf CMD_DrawFuncAdd_MouseDown
                End If
            Next
        End If
    End Sub

    ''' <summary>
    ''' Decides the drop effect and draws feedback for three payload kinds. e.X and e.Y are screen
    ''' coordinates, hence PointToClient before HitTest. Anything not matched keeps
    ''' DragDropEffects.None.
    ''' </summary>
    Private Sub DGV_OOCObjects_DragOver(sender As Object, e As DragEventArgs) Handles DGV_OOCObjects.DragOver
        'Rectangle zurück bzw. löschen
        e.Effect = DragDropEffects.None
        Dim tmpPoint As Point = DGV_OOCObjects.PointToClient(New Point(e.X, e.Y))
        Dim tmpHitTestInfo As DataGridView.HitTestInfo = DGV_OOCObjects.HitTest(tmpPoint.X, tmpPoint.Y)
        If Not tmpHitTestInfo Is Nothing AndAlso tmpHitTestInfo.ColumnIndex >= 1 AndAlso tmpHitTestInfo.RowIndex >= 0 AndAlso e.Data.GetDataPresent("System.String") Then
            If CType(e.Data.GetData("System.String"), String).ToUpper.StartsWith("DefDrawFuncID".ToUpper) Then
                If tmpHitTestInfo.RowIndex <> pDragPrevRowIndex Then
                    Call DGV_clearDragRect(Me.DGV_OOCObjects)
                    ' A 3-pixel strip along the bottom of the hovered row, right of column 0.
                    ' Example: column 0 width 120, RowY 50, row height 22, grid width 600 gives
                    ' (121, 70, 478, 3).
                    pSaveRec = New Drawing.Rectangle(1 + DGV_OOCObjects.Columns(0).Width, tmpHitTestInfo.RowY + DGV_OOCObjects.Rows(tmpHitTestInfo.RowIndex).Height - 2, DGV_OOCObjects.Width - DGV_OOCObjects.Columns(0).Width - 2, 3)
                    ' Drawn directly through CreateGraphics outside the paint cycle;
                    ' DGV_clearDragRect is called before every new marker.
                    pGr = DGV_OOCObjects.CreateGraphics
                    pGr.FillRectangle(Brushes.White, pSaveRec)
                    pGr.DrawRectangle(pGrPen, pSaveRec)
                    pDragPrevRowIndex = tmpHitTestInfo.RowIndex
                    pDragPrevCellIndex = tmpHitTestInfo.ColumnIndex
                End If
                e.Effect = DragDropEffects.Copy
            ElseIf CType(e.Data.GetData("System.String"), String).ToUpper.StartsWith("DrawFuncID".ToUpper) Then
                'source: DETAIL-OBJECT
                'target: BACKGROUND-COLOR
                'DragDrop-Event ist identisch und über MoveObject() zu lösen
                If tmpHitTestInfo.ColumnIndex >= 2 AndAlso CType(DGV_OOCObjects.Rows(tmpHitTestInfo.RowIndex).DataBoundItem, OOCConfig.OOCConfigData.OOCGridLine).IsHeader = False Then
                    ' Redrawn only when the hovered row or column changes, so the outline is not
                    ' repainted on every DragOver.
                    If tmpHitTestInfo.RowIndex <> pDragPrevRowIndex OrElse tmpHitTestInfo.ColumnIndex <> pDragPrevCellIndex Then
                        Call DGV_clearDragRect(Me.DGV_OOCObjects)
                        ' Outline inset inside the hovered cell. Example: ColumnX 300, RowY 50,
                        ' width 100, height 22 gives (301, 51, 96, 18).
                        pSaveRec = New Drawing.Rectangle(1 + tmpHitTestInfo.ColumnX, 1 + tmpHitTestInfo.RowY, DGV_OOCObjects.Columns(tmpHitTestInfo.ColumnIndex).Width - 4, DGV_OOCObjects.Rows(tmpHitTestInfo.RowIndex).Height - 4)
                        pGr = DGV_OOCObjects.CreateGraphics
                        pGr.DrawRectangle(pGrPen, pSaveRec)
                        pDragPrevRowIndex = tmpHitTestInfo.RowIndex
                        pDragPrevCellIndex = tmpHitTestInfo.ColumnIndex
                    End If
                    e.Effect = DragDropEffects.Copy
                End If
            ElseIf CType(e.Data.GetData("System.String"), String).ToUpper.StartsWith("DefDrawFunc_RowIndex".ToUpper) Then
                'source: APPLY DrawFunc-Reference
                'target: COPY DrawFunc as reference
                'DragDrop-Event ist identisch und über MoveObject() zu lösen

                If tmpHitTestInfo.ColumnIndex >= 1 AndAlso CType(DGV_OOCObjects.Rows(tmpHitTestInfo.RowIndex).DataBoundItem, OOCConfig.OOCConfigData.OOCGridLine).IsHeader = False Then
                    ' The source row index comes from the payload. The drop is accepted only when
                    ' the hovered row belongs to the same OOCObject ID as the source row.
                    Dim tmpStrTag() As String = Split(e.Data.GetData("System.String"), ":")
                    Dim tmpOOC1 As OOCConfig.OOCConfigData.OOCObject = CType(DGV_OOCObjects.Rows(tmpHitTestInfo.RowIndex).DataBoundItem, OOCConfig.OOCConfigData.OOCGridLine).OOCObject
                    Dim tmpOOC2 As OOCConfig.OOCConfigData.OOCObject = CType(DGV_OOCObjects.Rows(CInt(tmpStrTag(1))).DataBoundItem, OOCConfig.OOCConfigData.OOCGridLine).OOCObject
                    If tmpOOC1.ID = tmpOOC2.ID Then
                        'diese Aktion ist nurin der gleichen Zeile möglich - also gleicher Type-Index - soll nur der bessere UserExperience sein
                        If tmpHitTestInfo.RowIndex <> pDragPrevRowIndex Then
                            Call DGV_clearDragRect(Me.DGV_OOCObjects)
                            pSaveRec = New Drawing.Rectangle(1 + DGV_OOCObjects.Columns(0).Width, tmpHitTestInfo.RowY + DGV_OOCObjects.Rows(tmpHitTestInfo.RowIndex).Height - 2, DGV_OOCObjects.Width - DGV_OOCObjects.Columns(0).Width - 2, 3)
                            pGr = DGV_OOCObjects.CreateGraphics
                            pGr.FillRectangle(Brushes.White, pSaveRec)
                            pGr.DrawRectangle(pGrPen, pSaveRec)
                            pDragPrevRowIndex = tmpHitTestInfo.RowIndex
                            pDragPrevCellIndex = tmpHitTestInfo.ColumnIndex
                        End If
                        e.Effect = DragDropEffects.Copy
                    End If
                End If
            End If
        End If
        ' Prints the chosen effect to the debug output for every DragOver.
        Debug.WriteLine(e.Effect)
    End Sub

End Class
