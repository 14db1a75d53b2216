''' <summary>
''' The draw function grid on tab "OoC DrawFunc" and SaveAll, through the control's own handlers.
''' Sample rows: 1 Wohngebaeude, 2 its PLine line (Plan500, Plan1000), 3 its FillSingle line,
''' 4 Garage, 5 its PLine line, 7 Hauptstrasse, 8 Band, 9 AnnotationText, 11 Fussweg's PLine.
''' </summary>
Public Class GridTests
    Implements IDisposable

    ''' <summary>
    ''' xUnit creates a new instance for every test, so each test gets its own databases,
    ''' configuration and shown control. The initializers run in order, each using the field above
    ''' it.
    ''' </summary>
    Private ReadOnly pFiles() As String = Sample.MakeDatabases()
    Private ReadOnly pConfig As OOCConfigData = Sample.Load(pFiles)
    Private ReadOnly pControl As UC_OOCConfig = Sample.Show(pConfig)
    Private ReadOnly pGrid As DataGridView = Sample.Find(Of DataGridView)(pControl, "DGV_OOCObjects")

    Public Sub Dispose() Implements IDisposable.Dispose
        pControl.FindForm.Close()
    End Sub

    Private Function Line(ByVal Row As Integer) As OOCConfigData.OOCGridLine
        Return CType(pGrid.Rows(Row).DataBoundItem, OOCConfigData.OOCGridLine)
    End Function

    ''' <summary>
    ''' The column's Tag is its display representation, and its ID builds the line's key: a column
    ''' with ID 2 reads "DispRepName_2Obj". An emptied cell gives Nothing, as the delete test
    ''' expects.
    ''' </summary>
    Private Function Cell(ByVal Row As Integer, ByVal Col As Integer) As OOCConfigData.OOCObjectDrawFunc
        Return CType(Line(Row)("DispRepName_" & CType(pGrid.Columns(Col).Tag, OOCConfigData.OOCDispRep).ID & "Obj"), OOCConfigData.OOCObjectDrawFunc)
    End Function

    ''' <summary>
    ''' Calls the control's DragDrop handler as if Payload were dropped on cell (Row, Col).
    ''' </summary>
    Private Sub DropOnGrid(ByVal Payload As String, ByVal Row As Integer, ByVal Col As Integer)
        Sample.Drop(pControl, "DGV_OOCObjects_DragDrop", pGrid, Payload, Row, Col)
    End Sub

    <Fact>
    Public Sub HeaderClickAndButtonFoldAndUnfold()
        ' The event args take the column first, so (0, 1) is column 0 of row 1, the Wohngebaeude
        ' header. Folding it hides its lines on rows 2 and 3 but not Garage's line on row 5.
        Sample.Raise(pControl, "DGV_OOCObjects_CellClick", pGrid, New DataGridViewCellEventArgs(0, 1))
        Assert.False(pGrid.Rows(2).Visible)
        Assert.False(pGrid.Rows(3).Visible)
        Assert.True(pGrid.Rows(5).Visible)
        Sample.Raise(pControl, "DGV_OOCObjects_CellClick", pGrid, New DataGridViewCellEventArgs(0, 1))
        Assert.True(pGrid.Rows(2).Visible)

        Dim vButton As Button = Sample.Find(Of Button)(pControl, "CMD_OpenCloseGridItemGroups")
        ' The button folds all groups at once: header rows stay visible showing "+" while their
        ' lines hide, and a second press shows "-" again.
        Sample.Raise(pControl, "CMD_OpenCloseGridItemGroups_Click", vButton, EventArgs.Empty)
        Assert.False(pGrid.Rows(5).Visible)
        Assert.True(pGrid.Rows(4).Visible)
        Assert.Equal("+", Line(4).GridDetailStatusStr)
        Sample.Raise(pControl, "CMD_OpenCloseGridItemGroups_Click", vButton, EventArgs.Empty)
        Assert.True(pGrid.Rows(5).Visible)
        Assert.Equal("-", Line(4).GridDetailStatusStr)
    End Sub

    <Fact>
    Public Sub CellClickShowsTheFunctionAndAnEditRewritesTheCell()
        Dim vGridProps As PropertyGrid = Sample.Find(Of PropertyGrid)(pControl, "PG_OOCDetail")
        Sample.Raise(pControl, "DGV_OOCObjects_CellClick", pGrid, New DataGridViewCellEventArgs(2, 2))
        Dim vProps = Assert.IsType(Of OOCConfigData.OOCObjectDrawFuncProps_PLine)(vGridProps.SelectedObject)

        vProps.Width = 1.25
        ' The event args are dummies (no item, old value 0.5). Raising the handler is what must
        ' rewrite the cell text with the new width after "W:" and mark the function and the
        ' control as changed.
        Sample.Raise(pControl, "PG_OOCDetail_PropertyValueChanged", vGridProps, New PropertyValueChangedEventArgs(Nothing, 0.5))
        Assert.Contains("W:" & (1.25).ToString, CStr(pGrid.Rows(2).Cells(2).Value))
        Assert.True(Cell(2, 2).IsChanged)
        Assert.True(pControl.ChangesNotSaved)
    End Sub

    <Fact>
    Public Sub DroppingADefDrawFuncAddsALineBelow()
        ' A definition dropped on row 2 must insert a Band line right below it, for the same
        ' object 11 and with draw order B, pushing FillSingle from row 3 to row 4.
        DropOnGrid("DefDrawFuncID:26", 2, 1)
        Assert.Equal("Band", pGrid.Rows(3).Cells(1).Value)
        Assert.Equal(11, Line(3).OOCObject.ID)
        Assert.Equal("B", Line(3).DrawOrderStr)
        Assert.Equal("FillSingle", pGrid.Rows(4).Cells(1).Value)
        Assert.True(pControl.ChangesNotSaved)

        ' a drop on the column header, where there is no row, changes nothing
        Dim vRows As Integer = pGrid.RowCount
        ' Drag events carry screen coordinates, so a point halfway down the column header is
        ' converted with PointToScreen.
        Dim vPoint As Point = pGrid.PointToScreen(New Point(pGrid.GetCellDisplayRectangle(1, 0, False).X + 5, pGrid.ColumnHeadersHeight \ 2))
        Sample.Raise(pControl, "DGV_OOCObjects_DragDrop", pGrid, New DragEventArgs(New DataObject("DefDrawFuncID:26"), 0, vPoint.X, vPoint.Y, DragDropEffects.All, DragDropEffects.Copy))
        Assert.Equal(vRows, pGrid.RowCount)
    End Sub

    <Fact>
    Public Sub DroppingACellCopiesItAndDroppingAddPutsAnEmptyFunction()
        Dim vGarage As OOCConfigData.OOCObject = pConfig.OOCObjectColl("12")
        Dim vOld As OOCConfigData.OOCObjectDrawFunc = Cell(5, 2)
        ' "DrawFuncID:2:2" names the source cell, row 2 and column 2. Dropping it on Garage's cell
        ' must give a copy with a negative ID, owned by Garage, which replaces the old function in
        ' Garage's collection.
        DropOnGrid("DrawFuncID:2:2", 5, 2)
        Dim vCopy As OOCConfigData.OOCObjectDrawFunc = Cell(5, 2)
        Assert.True(vCopy.ID < 0)
        Assert.Same(vGarage, vCopy.OOCObject)
        Assert.Equal("1", vCopy.OOCDrawFuncPropsA.getPropValStr("EntColor"))
        Assert.Equal(Cell(2, 2).GridTxt, pGrid.Rows(5).Cells(2).Value)
        Assert.False(vGarage.OOCDrawFuncColl.Contains(vOld.ID.ToString))
        Assert.True(vGarage.OOCDrawFuncColl.Contains(vCopy.ID.ToString))

        ' "DrawFuncID:-1" must put an empty function in the cell, with definition 5,
        ' representation 2 and draw order B, shown as "<Default>".
        DropOnGrid("DrawFuncID:-1", 5, 3)
        Dim vNew As OOCConfigData.OOCObjectDrawFunc = Cell(5, 3)
        Assert.Equal(5, vNew.DefDrawFuncVID)
        Assert.Equal(2, vNew.DispReprVID)
        Assert.Equal("B", vNew.DrawOrder)
        Assert.Equal("<Default>", pGrid.Rows(5).Cells(3).Value)
        Assert.True(vGarage.OOCDrawFuncColl.Contains(vNew.ID.ToString))
    End Sub

    <Fact>
    Public Sub DroppingOntoTheSourceCellChangesNothing()
        Dim vOld As OOCConfigData.OOCObjectDrawFunc = Cell(2, 2)
        DropOnGrid("DrawFuncID:2:2", 2, 2)
        Assert.Same(vOld, Cell(2, 2))
        Assert.False(pControl.ChangesNotSaved)
    End Sub

    <Fact>
    Public Sub MovingALineGivesItsFunctionsTheNewDrawOrder()
        ' Row 8 (Band) dropped on row 9 swaps it with AnnotationText. The street's function 6 then
        ' gets draw order C, and no function is added or lost.
        DropOnGrid("DefDrawFunc_RowIndex:8", 9, 1)
        Assert.Equal("AnnotationText", pGrid.Rows(8).Cells(1).Value)
        Assert.Equal("Band", pGrid.Rows(9).Cells(1).Value)
        Dim vStreet As OOCConfigData.OOCObject = pConfig.OOCObjectColl("21")
        Assert.Equal("C", CType(vStreet.OOCDrawFuncColl()("6"), OOCConfigData.OOCObjectDrawFunc).DrawOrder)
        Assert.Equal(3, vStreet.OOCDrawFuncColl.Count)
    End Sub

    <Fact>
    Public Sub ALineCannotMoveToAnotherObject()
        ' Row 11 belongs to Fussweg, while row 8 belongs to Hauptstrasse, so the move must be
        ' refused.
        DropOnGrid("DefDrawFunc_RowIndex:8", 11, 1)
        Assert.Equal("Band", pGrid.Rows(8).Cells(1).Value)
        Assert.Equal("PLine", pGrid.Rows(11).Cells(1).Value)
        Assert.False(pControl.ChangesNotSaved)
    End Sub

    <Fact>
    Public Sub DroppingACellOnDeleteEmptiesItAndOnCopyKeepsIt()
        Dim vHouse As OOCConfigData.OOCObject = pConfig.OOCObjectColl("11")
        Dim vDelete As Button = Sample.Find(Of Button)(pControl, "CMD_OOCObjectDrawFunc_Delete")
        ' Cell (2, 2) holds the house's function 1.
        Sample.Drop(pControl, "CMD_OOCObjectDrawFunc_Delete_DragDrop", vDelete, "DrawFuncID:2:2")
        Assert.Null(Cell(2, 2))
        Assert.Equal("", pGrid.Rows(2).Cells(2).Value)
        Assert.False(vHouse.OOCDrawFuncColl.Contains("1"))

        Dim vCopy As Button = Sample.Find(Of Button)(pControl, "CMD_OOCObjectDrawFunc_Copy")
        Sample.Drop(pControl, "CMD_OOCObjectDrawFunc_Copy_DragDrop", vCopy, "DrawFuncID:2:3")
        Assert.Equal("DrawFuncID:2:3", vCopy.Tag)
    End Sub

    <Fact>
    Public Sub SaveAllWritesTheGridAndLoadsBackTheSame()
        ' The bytes are read before any edit, so the .bak file that SaveAll writes can be compared
        ' with the database as it was.
        Dim vOriginal() As Byte = IO.File.ReadAllBytes(pFiles(0))
        DropOnGrid("DrawFuncID:2:2", 5, 3)
        DropOnGrid("DefDrawFunc_RowIndex:8", 9, 1)
        Assert.True(pControl.SaveAll())

        Assert.Equal(vOriginal, IO.File.ReadAllBytes(pFiles(0) & ".bak"))
        Dim vStatus As Label = Sample.Find(Of Label)(pControl, "L_Statusbar")
        Assert.Equal(vStatus.Tag, vStatus.Text)
        Dim vReloaded As UC_OOCConfig = Sample.Show(Sample.Load(pFiles))
        Dim vGrid As DataGridView = Sample.Find(Of DataGridView)(vReloaded, "DGV_OOCObjects")
        Assert.Equal(pGrid.Rows.Count, vGrid.Rows.Count)
        For vRow As Integer = 0 To pGrid.Rows.Count - 1
            ' Column 0 is left out of the comparison.
            For vCol As Integer = 1 To pGrid.Columns.Count - 1
                Assert.Equal(pGrid.Rows(vRow).Cells(vCol).Value, vGrid.Rows(vRow).Cells(vCol).Value)
            Next
        Next
        vReloaded.FindForm.Close()
    End Sub

    <Fact>
    Public Sub SymbolAlignmentsSurviveSaveAllAndAReload()
        ' These are separate databases, because the fixture's configuration was already loaded
        ' before any row could be inserted. The two added draw property rows, 13 and 14, carry the
        ' alignment keys.
        Dim vFiles() As String = Sample.MakeDatabases()
        Sample.Execute(vFiles(0), "INSERT INTO T_OOCDef_DrawProperties VALUES (13, 'SymbVertexStart_SymbAlignment', 'SA'), (14, 'SymbVertexEnd_SymbAlignment', 'EA')")
        Dim vControl As UC_OOCConfig = Sample.Show(Sample.Load(vFiles))
        Dim vGrid As DataGridView = Sample.Find(Of DataGridView)(vControl, "DGV_OOCObjects")
        ' Definition 33 goes below row 2 and becomes row 3. An empty function fills its column 2
        ' cell, and the click on column 2 of row 3 selects that function.
        Sample.Drop(vControl, "DGV_OOCObjects_DragDrop", vGrid, "DefDrawFuncID:33", 2, 1)
        Sample.Drop(vControl, "DGV_OOCObjects_DragDrop", vGrid, "DrawFuncID:-1", 3, 2)
        Sample.Raise(vControl, "DGV_OOCObjects_CellClick", vGrid, New DataGridViewCellEventArgs(2, 3))
        Dim vProps = Assert.IsType(Of OOCConfigData.OOCObjectDrawFuncProps_SymbAtLineVertex)(Sample.Find(Of PropertyGrid)(vControl, "PG_OOCDetail").SelectedObject)
        vProps.SymbVertexStart_SymbAlignment = 1
        vProps.SymbVertexEnd_SymbAlignment = 2
        Assert.True(vControl.SaveAll())
        vControl.FindForm.Close()

        ' The configuration is loaded again from the files, so the checked values come from the
        ' database and not from objects in memory.
        Dim vHouse As OOCConfigData.OOCObject = Sample.Load(vFiles).OOCObjectColl("11")
        Dim vSaved = vHouse.OOCDrawFuncColl.Cast(Of OOCConfigData.OOCObjectDrawFunc).Single(Function(f) f.DefDrawFuncVID = 33)
        Assert.Equal("1", vSaved.OOCDrawFuncPropsA.getPropValStr("SymbVertexStart_SymbAlignment"))
        Assert.Equal("2", vSaved.OOCDrawFuncPropsA.getPropValStr("SymbVertexEnd_SymbAlignment"))
    End Sub

    <Fact>
    Public Sub AFailedBackupLeavesTheDatabaseUnchanged()
        Dim vOriginal() As Byte = IO.File.ReadAllBytes(pFiles(0))
        ' A directory at the backup path makes writing the .bak file fail. SaveAll must then
        ' return False, show exactly one message containing Backup, and leave the database bytes
        ' unchanged.
        IO.Directory.CreateDirectory(pFiles(0) & ".bak")
        DropOnGrid("DrawFuncID:2:2", 5, 3)
        Dim vResult As Boolean = True
        Dim vShown As List(Of String) = Sample.CloseMessageBoxes(Sub() vResult = pControl.SaveAll())
        Assert.False(vResult)
        Assert.Contains("Backup", vShown.Single)
        Assert.Equal(vOriginal, IO.File.ReadAllBytes(pFiles(0)))
    End Sub

End Class
