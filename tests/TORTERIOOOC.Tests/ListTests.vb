''' <summary>
''' The theme, display representation, object and attribute tabs and the tree, through the
''' control's own handlers. The buttons are enabled only on TORTERIO_* computers, so their click
''' handlers are called directly.
''' </summary>
Public Class ListTests
    Implements IDisposable

    ''' <summary>
    ''' xUnit builds a new ListTests for each test, so every test gets its own database pair in a
    ''' new folder; pFiles(0) is the config database that Stored reads and pFiles(1) is the meta
    ''' database.
    ''' </summary>
    Private ReadOnly pFiles() As String = Sample.MakeDatabases()
    Private ReadOnly pConfig As OOCConfigData = Sample.Load(pFiles)
    ''' <summary>
    ''' The control is filled from pConfig itself, so the tests can compare what the control saves
    ''' with the loaded collections in pConfig.
    ''' </summary>
    Private ReadOnly pControl As UC_OOCConfig = Sample.Show(pConfig)
    ''' <summary>
    ''' Each list's selected object appears in this detail grid; SelectRow returns its
    ''' SelectedObject, and the tests edit that object before they click a save button.
    ''' </summary>
    Private ReadOnly pDetail As PropertyGrid = Sample.Find(Of PropertyGrid)(pControl, "PG_OOCDetail")

    Public Sub Dispose() Implements IDisposable.Dispose
        ' Closes the form that Sample.Show built around the control, once for each test instance.
        pControl.FindForm.Close()
    End Sub

    ''' <summary>Shows a tab and selects a row of its list, as a click on the row does.</summary>
    Private Function SelectRow(ByVal Tab As Integer, ByVal List As String, ByVal Row As Integer) As Object
        ' Switching tabs clears the detail grid, as SwitchingTabsClearsTheDetail shows, so the tab
        ' must change before the row is selected, not after.
        Sample.Find(Of TabControl)(pControl, "TAB_Main").SelectedIndex = Tab
        Dim vList As DataGridView = Sample.Find(Of DataGridView)(pControl, List)
        ' Setting CurrentCell in column 1 moves the selection as a click does, so the control puts
        ' that row's object into the detail grid; Row is zero-based, and a Row past the end
        ' throws.
        vList.CurrentCell = vList.Rows(Row).Cells(1)
        Return pDetail.SelectedObject
    End Function

    Private Sub SelectNode(ByVal Tab As Integer, ByVal ObjectID As Integer)
        Sample.Find(Of TabControl)(pControl, "TAB_Main").SelectedIndex = Tab
        ' Objects are keyed by their ID as a string, so ID 11 is looked up as "11"; the node
        ' selected is the one held by the loaded object.
        Dim vObject As OOCConfigData.OOCObject = pConfig.OOCObjectColl(ObjectID.ToString)
        Sample.Find(Of TreeView)(pControl, "TREE_Hierarchy").SelectedNode = vObject.Node
    End Sub

    Private Sub Click(ByVal Button As String)
        ' The handler is found by the button's name plus "_Click", for example
        ' CMD_OOCThemesList_NewID_Click, and gets the button as sender, as a real click would.
        Sample.Raise(pControl, Button & "_Click", Sample.Find(Of Button)(pControl, Button), EventArgs.Empty)
    End Sub

    Private Function Stored(ByVal SQL As String) As Object
        Dim vTable As DataTable = Sample.Query(pFiles(0), SQL)
        ' Returns the first column of the first row, or Nothing when no row matches, which the
        ' refusal tests use to show nothing was written; SQLite integers come back as Long and the
        ' flag column as Boolean.
        Return If(vTable.Rows.Count = 0, Nothing, vTable.Rows(0)(0))
    End Function

    <Fact>
    Public Sub SelectingARowShowsACopy()
        ' Row 1 of the theme list is the theme keyed "2"; NotSame shows the detail grid holds a
        ' separate copy and not the loaded theme.
        Dim vTheme = Assert.IsType(Of OOCConfigData.OOCTheme)(SelectRow(1, "DGV_OOCThemesList", 1))
        Assert.Equal("VER", vTheme.OOCLayerName)
        Assert.NotSame(pConfig.OOCThemeColl("2"), vTheme)

        Dim vDispRep = Assert.IsType(Of OOCConfigData.OOCDispRep)(SelectRow(2, "DGV_OOCDispRepsList", 2))
        Assert.Equal(3, vDispRep.DispScaleVID)
        Assert.NotSame(pConfig.OOCDispRepColl("3"), vDispRep)

        Dim vObject = Assert.IsType(Of OOCConfigData.OOCObject)(SelectRow(3, "DGV_OOCObjectsList", 2))
        Assert.Equal(12, vObject.ID)
        Assert.NotSame(pConfig.OOCObjectColl("12"), vObject)
        ' ThemeName is edited through its descriptor's converter, as the PropertyGrid does it: a
        ' theme is shown as its name with its description in brackets, and each theme is offered
        ' as a standard value.
        Dim vThemeName As ComponentModel.PropertyDescriptor = ComponentModel.TypeDescriptor.GetProperties(vObject)("ThemeName")
        Assert.Equal("Gebaeude (Gebäude)", vThemeName.Converter.ConvertTo(vObject.ThemeName, GetType(String)))
        Assert.Contains("Verkehr (Straßen und Wege)", vThemeName.Converter.GetStandardValues.Cast(Of String))
        ' Converting the display text back and setting it through the descriptor moves the object
        ' to theme 2, so both ThemeVID and the OOCTheme reference change.
        vThemeName.SetValue(vObject, vThemeName.Converter.ConvertFrom("Verkehr (Straßen und Wege)"))
        Assert.Equal(2, vObject.ThemeVID)
        Assert.Equal("Verkehr", vObject.OOCTheme.Name)
    End Sub

    <Fact>
    Public Sub SwitchingTabsClearsTheDetail()
        ' The detail is filled first, so the Null below shows that the tab switch emptied it, not
        ' that it was never set.
        Assert.NotNull(SelectRow(3, "DGV_OOCObjectsList", 0))
        Sample.Find(Of TabControl)(pControl, "TAB_Main").SelectedIndex = 4
        Assert.Null(pDetail.SelectedObject)
    End Sub

    <Fact>
    Public Sub SelectingAnAttributeShowsItForDisplay()
        ' The attribute list shows the attributes of the object selected in the tree, so object
        ' 11's node is selected before a row is picked; row 1 is its second attribute.
        SelectNode(4, 11)
        Dim vAttribute = Assert.IsType(Of OOCConfigData.OOCObjectAttributeForDisplay)(SelectRow(4, "DGV_OOCAttributesList", 1))
        Assert.Equal("Dachform", vAttribute.Name)
        Assert.Equal("Flach;Sattel;Walm", vAttribute.ValueList)
        Assert.Equal(11, vAttribute.OOCObjectID)
    End Sub

    <Fact>
    Public Sub ThemeNewIDAndSaveAsNew()
        Dim vTheme As OOCConfigData.OOCTheme = SelectRow(1, "DGV_OOCThemesList", 2)
        Click("CMD_OOCThemesList_NewID")
        ' NewID gives the detail copy the next ID after sample themes 1 to 3, which is 4, even
        ' though the loaded collection also holds the temporary theme with ID 1999999999.
        Assert.Equal(4, vTheme.ID)
        vTheme.Name = "Gewaesser"
        vTheme.OOCLayerName = "GEW"
        Click("CMD_OOCThemesList_SaveAsNew")
        Assert.Equal("GEW", Stored("SELECT OOCTheme_GISLayerName FROM T_OOCThemes WHERE OOCTheme_ID = 4"))
        ' SaveAsNew puts the edited object itself into OOCThemeColl under its new key, not another
        ' copy of it.
        Assert.Same(vTheme, pConfig.OOCThemeColl("4"))
        ' The grid's new-row placeholder is left out of the count; the five rows are the four
        ' loaded themes plus the saved one.
        Assert.Equal(5, Sample.Find(Of DataGridView)(pControl, "DGV_OOCThemesList").Rows.Cast(Of DataGridViewRow).Count(Function(r) Not r.IsNewRow))
        ' ObjectStructureChanged becomes True after a successful save; AnEmptyNameIsRefused shows
        ' it stays False when a save is refused.
        Assert.True(pControl.ObjectStructureChanged)
    End Sub

    <Fact>
    Public Sub DispRepNewIDAndSaveAsNew()
        Dim vDispRep As OOCConfigData.OOCDispRep = SelectRow(2, "DGV_OOCDispRepsList", 0)
        ' Row 0 only serves as a template: NewID replaces its ID, so SaveAsNew inserts a new
        ' record, whereas ATakenIDIsRefused skips NewID and is refused.
        Click("CMD_OOCDispRepsList_NewID")
        Assert.Equal(4, vDispRep.ID)
        vDispRep.Name = "Plan250"
        Click("CMD_OOCDispRepsList_SaveAsNew")
        Assert.Equal("Plan250", Stored("SELECT OOCDispRepr_Name FROM T_OOCDispReps WHERE OOCDispRepr_ID = 4"))
        Assert.True(pConfig.OOCDispRepColl.Contains("4"))
        Assert.True(pControl.ObjectStructureChanged)
    End Sub

    <Fact>
    Public Sub ObjectNewIDAndSaveAsNewThenReLoadShowsItInTheTree()
        Dim vObject As OOCConfigData.OOCObject = SelectRow(3, "DGV_OOCObjectsList", 0)
        Click("CMD_OOCObjectsList_NewID")
        Assert.Equal(4, vObject.ID)
        vObject.Name = "Carport"
        vObject.ParentID = 1
        Click("CMD_OOCObjectsList_SaveAsNew")
        ' The row is found by name, because the check here is the stored parent ID, and ParentID 1
        ' is the object Bauwerke.
        Assert.Equal(1L, Stored("SELECT OOCObject_ParentID FROM T_OOCObjects WHERE OOCObject_Name = 'Carport'"))
        Assert.True(pConfig.OOCObjectColl.Contains("4"))
        Assert.True(pControl.ObjectStructureChanged)

        Click("CMD_OOCHierarchyReload")
        Dim vTree As TreeView = Sample.Find(Of TreeView)(pControl, "TREE_Hierarchy")
        ' After the reload click, Carport shows up under the root node Bauwerke, the object that
        ' ParentID 1 names.
        Assert.Equal("Carport", vTree.Nodes(0).Nodes(2).Text)
    End Sub

    <Fact>
    Public Sub AttributeNewIDAndSaveAsNewGoToTheObjectItNames()
        SelectNode(4, 12)
        Dim vAttribute As OOCConfigData.OOCObjectAttributeForDisplay = SelectRow(4, "DGV_OOCAttributesList", 0)
        Click("CMD_OOCAttributesList_NewID")
        Assert.Equal(5, vAttribute.ID)
        vAttribute.Name = "Tore"
        ' The row was picked while object 12 was selected, but OOCObjectID decides the owner, so
        ' the attribute is stored for object 11 instead.
        vAttribute.OOCObjectID = 11
        Click("CMD_OOCAttributesList_SaveAsNew")
        Assert.Equal(11L, Stored("SELECT OOCObject_ID FROM T_OOCObjects_Attributes WHERE OOCOA_ID = 5"))
        ' The loaded attributes of an object are keyed by TORTERIOKey_ plus the attribute's name.
        Assert.True(CType(pConfig.OOCObjectColl("11"), OOCConfigData.OOCObject).OOCAttributeColl.Contains("TORTERIOKey_Tore"))
        Assert.True(pConfig.OOCObjectAttributeIDs.Contains("5"))
        Assert.True(pControl.ObjectStructureChanged)
    End Sub

    <Fact>
    Public Sub OverwriteUpdatesStoredRecordAndLoadedObject()
        Dim vTheme As OOCConfigData.OOCTheme = SelectRow(1, "DGV_OOCThemesList", 1)
        vTheme.Description = "Straßen"
        ' Overwrite writes the copy to the record that has the same ID and also updates the loaded
        ' entry, so the table and the collection agree afterwards.
        Click("CMD_OOCThemesList_SaveOverWrite")
        Assert.Equal("Straßen", Stored("SELECT OOCTheme_Descr FROM T_OOCThemes WHERE OOCTheme_ID = 2"))
        Assert.Equal("Straßen", CType(pConfig.OOCThemeColl("2"), OOCConfigData.OOCTheme).Description)

        Dim vDispRep As OOCConfigData.OOCDispRep = SelectRow(2, "DGV_OOCDispRepsList", 1)
        vDispRep.Sort = "B_2"
        Click("CMD_OOCDispRepsList_SaveOverWrite")
        Assert.Equal("B_2", Stored("SELECT OOCDispRepr_Sort FROM T_OOCDispReps WHERE OOCDispRepr_ID = 2"))
        Assert.Equal("B_2", CType(pConfig.OOCDispRepColl("2"), OOCConfigData.OOCDispRep).Sort)

        Dim vObject As OOCConfigData.OOCObject = SelectRow(3, "DGV_OOCObjectsList", 2)
        vObject.Description = "Doppelgarage"
        Click("CMD_OOCObjectsList_SaveOverWrite")
        Assert.Equal("Doppelgarage", Stored("SELECT OOCObject_Descr FROM T_OOCObjects WHERE OOCObject_ID = 12"))
        Assert.Equal("Doppelgarage", CType(pConfig.OOCObjectColl("12"), OOCConfigData.OOCObject).Description)

        SelectNode(4, 11)
        Dim vAttribute As OOCConfigData.OOCObjectAttributeForDisplay = SelectRow(4, "DGV_OOCAttributesList", 0)
        vAttribute.ValueDefault = "2"
        Click("CMD_OOCAttributesList_SaveOverWrite")
        Assert.Equal("2", Stored("SELECT OOCOA_DefaultValue FROM T_OOCObjects_Attributes WHERE OOCOA_ID = 1"))
        ' A loaded attribute is a record read by field name, and its fields, such as ValDefault,
        ' are named differently from the properties of the display object.
        Assert.Equal("2", CType(pConfig.OOCObjectColl("11"), OOCConfigData.OOCObject).OOCAttributeColl()("TORTERIOKey_Geschosse")("ValDefault"))
        Assert.True(pControl.ObjectStructureChanged)
    End Sub

    <Fact>
    Public Sub ObjectOverwriteKeepsItsSubObjectFlags()
        Dim vObject As OOCConfigData.OOCObject = SelectRow(3, "DGV_OOCObjectsList", 0)
        ' Object 1 holds sub-objects of the same theme; after only its description is overwritten,
        ' that flag must still be set in both the table and the loaded object.
        Assert.True(vObject.HoldsSubObjectsSameTheme)
        vObject.Description = "Bauwerke aller Art"
        Click("CMD_OOCObjectsList_SaveOverWrite")
        Assert.Equal(True, Stored("SELECT OOCObject_HoldsSubObjectsSameTheme FROM T_OOCObjects WHERE OOCObject_ID = 1"))
        Assert.True(CType(pConfig.OOCObjectColl("1"), OOCConfigData.OOCObject).HoldsSubObjectsSameTheme)
    End Sub

    <Fact>
    Public Sub AttributeOverwriteRenamesTheLoadedAttribute()
        SelectNode(4, 11)
        Dim vAttribute As OOCConfigData.OOCObjectAttributeForDisplay = SelectRow(4, "DGV_OOCAttributesList", 0)
        vAttribute.Name = "Stockwerke"
        ' CloseMessageBoxes returns the text of every message box the click shows, so an empty
        ' list means the rename needed no warning.
        Dim vShown As List(Of String) = Sample.CloseMessageBoxes(Sub() Click("CMD_OOCAttributesList_SaveOverWrite"))
        Assert.Empty(vShown)
        Assert.Equal("Stockwerke", Stored("SELECT OOCOA_Name FROM T_OOCObjects_Attributes WHERE OOCOA_ID = 1"))
        Dim vAttributes As Collection = CType(pConfig.OOCObjectColl("11"), OOCConfigData.OOCObject).OOCAttributeColl
        ' A rename moves the loaded attribute to the key built from its new name, so the old key
        ' is gone.
        Assert.False(vAttributes.Contains("TORTERIOKey_Geschosse"))
        Assert.Equal("Stockwerke", vAttributes("TORTERIOKey_Stockwerke")("Name"))
        ' Row 0 of the attribute list shows the new name straight after the save, with no need to
        ' select the node again.
        Assert.Equal("Stockwerke", Sample.Find(Of DataGridView)(pControl, "DGV_OOCAttributesList").Rows(0).Cells(1).Value)
    End Sub

    <Fact>
    Public Sub SelectingANodeFollowsOnTheDrawFuncAndObjectTabs()
        SelectNode(0, 22)
        Dim vGrid As DataGridView = Sample.Find(Of DataGridView)(pControl, "DGV_OOCObjects")
        ' On tab 0, selecting a node moves the draw-function grid's current row to that object's
        ' row, which shows its name in column 1.
        Assert.Equal("Fussweg", vGrid.CurrentRow.Cells(1).Value)
        SelectNode(3, 12)
        Assert.Equal(12, Sample.Find(Of DataGridView)(pControl, "DGV_OOCObjectsList").CurrentRow.Cells(0).Value)
        SelectNode(4, 21)
        Dim vAttributes As DataGridView = Sample.Find(Of DataGridView)(pControl, "DGV_OOCAttributesList")
        ' For object 21, Breite is listed before Bemerkung and no other attribute is listed; the
        ' order is part of the check.
        Assert.Equal({"Breite", "Bemerkung"}, vAttributes.Rows.Cast(Of DataGridViewRow).Where(Function(r) Not r.IsNewRow).Select(Function(r) CStr(r.Cells(1).Value)))
    End Sub

    <Fact>
    Public Sub AnEmptyNameIsRefused()
        Dim vTheme As OOCConfigData.OOCTheme = SelectRow(1, "DGV_OOCThemesList", 2)
        Click("CMD_OOCThemesList_NewID")
        ' A name made of one space is refused like an empty one, so the check ignores whitespace.
        vTheme.Name = " "
        Dim vShown As List(Of String) = Sample.CloseMessageBoxes(Sub() Click("CMD_OOCThemesList_SaveAsNew"))
        Assert.Equal("Kein OoCTheme-Name angegeben!", vShown.Single)
        Assert.Null(Stored("SELECT OOCTheme_ID FROM T_OOCThemes WHERE OOCTheme_ID = 4"))
        Assert.False(pControl.ObjectStructureChanged)

        Dim vObject As OOCConfigData.OOCObject = SelectRow(3, "DGV_OOCObjectsList", 2)
        vObject.Name = " "
        ' Overwrite runs the same name check before it writes anything, so the stored name stays
        ' Garage.
        vShown = Sample.CloseMessageBoxes(Sub() Click("CMD_OOCObjectsList_SaveOverWrite"))
        Assert.Equal("Kein OoCObject-Name angegeben!", vShown.Single)
        Assert.Equal("Garage", Stored("SELECT OOCObject_Name FROM T_OOCObjects WHERE OOCObject_ID = 12"))
    End Sub

    <Fact>
    Public Sub ATakenIDIsRefused()
        Dim vDispRep As OOCConfigData.OOCDispRep = SelectRow(2, "DGV_OOCDispRepsList", 0)
        vDispRep.Name = "Plan250"
        ' Without NewID the copy keeps the ID of an existing display representation, so SaveAsNew
        ' refuses and nothing called Plan250 is stored.
        Dim vShown As List(Of String) = Sample.CloseMessageBoxes(Sub() Click("CMD_OOCDispRepsList_SaveAsNew"))
        Assert.Equal("OoCDispRep-ID existiert bereits!", vShown.Single)
        Assert.Null(Stored("SELECT OOCDispRepr_ID FROM T_OOCDispReps WHERE OOCDispRepr_Name = 'Plan250'"))
    End Sub

    <Fact>
    Public Sub AnUnknownIDToOverwriteIsRefused()
        Dim vObject As OOCConfigData.OOCObject = SelectRow(3, "DGV_OOCObjectsList", 2)
        vObject.ID = 999
        ' Overwrite needs an existing record with the copy's ID; there is none for 999, so the
        ' click is refused and no record is written.
        Dim vShown As List(Of String) = Sample.CloseMessageBoxes(Sub() Click("CMD_OOCObjectsList_SaveOverWrite"))
        Assert.StartsWith("OoCObject-ID existiert nicht", vShown.Single)
        Assert.Null(Stored("SELECT OOCObject_ID FROM T_OOCObjects WHERE OOCObject_ID = 999"))
    End Sub

End Class
