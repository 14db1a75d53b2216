''' <summary>
''' Checks what loading the sample databases builds: the counts of themes, objects, display
''' representations and draw-function definitions, the links from an object to its theme, draw
''' functions, their display representation and properties, and attributes that several objects
''' share. A second test damages single rows with values too large for their types and shows that
''' loading drops only those rows and keeps the rest. The third test shows a loaded OOCConfigData in
''' a control and checks the tree, the draw-function grid and the three list grids it fills. Each
''' test makes its own databases through Sample.
''' </summary>
Public Class LoadTests

    <Fact>
    Public Sub LoadingTheSampleBuildsCollectionsAndRelations()
        Dim vConfig As OOCConfigData = Sample.Load()
        ' 3 themes and 7 objects from the sample, plus the temporary polygon theme and objects
        Assert.Equal(4, vConfig.OOCThemeColl.Count)
        Assert.Equal(9, vConfig.OOCObjectColl.Count)
        Assert.Equal(3, vConfig.OOCDispRepColl.Count)
        Assert.Equal(25, vConfig.OOCDefDrawFuncColl.Count)

        Dim vHouse As OOCConfigData.OOCObject = vConfig.OOCObjectColl("11")
        Assert.Equal("Gebaeude", vHouse.OOCTheme.Name)
        Assert.Equal(4, vHouse.OOCDrawFuncColl.Count)
        ' An object's draw functions are keyed by their ID as a string; "1" is the house's
        ' outline, drawn with PLine.
        Dim vOutline As OOCConfigData.OOCObjectDrawFunc = vHouse.OOCDrawFuncColl()("1")
        Assert.Equal("PLine", vOutline.OOCDefDrawFunc("Name"))
        ' SQLite integers come back as Long, hence 500L for the display scale.
        Assert.Equal(500L, vOutline.OOCDispRep.OOCDispScale("DispScale"))
        Assert.Equal("1", vOutline.OOCDrawFuncPropsA.getPropValStr("EntColor"))
        ' (0.5).ToString formats with the current culture, so the check holds whatever decimal
        ' separator that culture uses.
        Assert.Equal((0.5).ToString, vOutline.OOCDrawFuncPropsA.getPropValStr("Width"))

        For Each vKey As String In {"11", "21", "3"}
            Assert.True(CType(vConfig.OOCObjectColl(vKey), OOCConfigData.OOCObject).OOCAttributeColl.Contains("TORTERIOKey_Bemerkung"))
        Next
        ' The house's three attributes include the shared Bemerkung checked in the loop above.
        Assert.Equal(3, vHouse.OOCAttributeColl.Count)
    End Sub

    <Fact>
    Public Sub AFailingRowLeavesTheRowsAfterIt()
        ' The updates below change only these new files, so other tests still load the untouched
        ' sample.
        Dim vFiles() As String = Sample.MakeDatabases()
        ' IDs beyond Integer and a colour index beyond Short make the first theme, the first object
        ' and the house's first draw function fail; the local Bemerkung makes Garage's global one fail.
        Sample.Execute(vFiles(0), "UPDATE T_OOCThemes SET OOCDef_ThemeType_ID = 3000000000 WHERE OOCTheme_ID = 1;" &
                                  "UPDATE T_OOCObjects SET OOCTheme_ID = 3000000000 WHERE OOCObject_ID = 1;" &
                                  "UPDATE T_OOCObjects_DrawFunctionsProperties SET OOCODFP_Value = '70000' WHERE OOCODFP_ID = 1;" &
                                  "INSERT INTO T_OOCObjects_Attributes VALUES (101, 'Erfasser', '', 'String', '', '', FALSE, '99', 0)")
        Dim vConfig As OOCConfigData = Sample.Load(vFiles)
        ' Loading continues past the failing theme row, and the remaining themes keep their order.
        Assert.Equal({"2", "3", "1999999999"}, vConfig.OOCThemeColl.Cast(Of OOCConfigData.OOCTheme).Select(Function(t) t.ID.ToString))
        Assert.Equal(8, vConfig.OOCObjectColl.Count)
        Assert.False(vConfig.OOCObjectColl.Contains("1"))
        Dim vHouse As OOCConfigData.OOCObject = vConfig.OOCObjectColl("11")
        Assert.Equal({2, 3, 4}, vHouse.OOCDrawFuncColl.Cast(Of OOCConfigData.OOCObjectDrawFunc).Select(Function(f) f.ID))
        Dim vGarage As OOCConfigData.OOCObject = vConfig.OOCObjectColl("12")
        Assert.True(vGarage.OOCAttributeColl.Contains("TORTERIOKey_Erfasser"))
        Assert.Equal(1, vGarage.OOCAttributesGlobalCount)
    End Sub

    <Fact>
    Public Sub SettingConfigDataFillsTreeAndGrids()
        Dim vConfig As OOCConfigData = Sample.Load()
        Dim vControl As UC_OOCConfig = Sample.Show(vConfig)

        Dim vTree As TreeView = Sample.Find(Of TreeView)(vControl, "TREE_Hierarchy")
        Assert.Equal("Bauwerke", vTree.Nodes(0).Text)
        Assert.Equal("Wohngebaeude", vTree.Nodes(0).Nodes(0).Text)

        Dim vGrid As DataGridView = Sample.Find(Of DataGridView)(vControl, "DGV_OOCObjects")
        Assert.Equal(5, vGrid.Columns.Count)
        Assert.Equal("Plan500", vGrid.Columns(2).HeaderText)
        ' Bauwerke, then Wohngebaeude with its PLine and FillSingle lines
        Assert.Equal("Bauwerke", vGrid.Rows(0).Cells(1).FormattedValue)
        Assert.Equal("Wohngebaeude", vGrid.Rows(1).Cells(1).FormattedValue)
        Assert.Equal("PLine", vGrid.Rows(2).Cells(1).FormattedValue)
        Assert.Equal("FillSingle", vGrid.Rows(3).Cells(1).FormattedValue)
        Dim vOutline As OOCConfigData.OOCObjectDrawFunc = CType(vConfig.OOCObjectColl("11"), OOCConfigData.OOCObject).OOCDrawFuncColl()("1")
        ' The cell under column 2 shows the draw function's GridTxt, which includes "W:" followed
        ' by the width in the current culture's format.
        Assert.Equal(vOutline.GridTxt, vGrid.Rows(2).Cells(2).FormattedValue)
        Assert.Contains("W:" & (0.5).ToString, vOutline.GridTxt)
        Assert.Equal("", vGrid.Rows(3).Cells(3).FormattedValue)

        Assert.Equal("Punkte", Sample.Find(Of DataGridView)(vControl, "DGV_OOCThemesList").Rows(2).Cells(1).Value)
        Assert.Equal("Uebersicht", Sample.Find(Of DataGridView)(vControl, "DGV_OOCDispRepsList").Rows(2).Cells(1).Value)
        Assert.Equal("Garage", Sample.Find(Of DataGridView)(vControl, "DGV_OOCObjectsList").Rows(2).Cells(2).Value)
        ' LoadTests has no Dispose, so the form that Sample.Show created is closed here.
        vControl.FindForm.Close()
    End Sub

End Class
