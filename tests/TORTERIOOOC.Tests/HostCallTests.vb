''' <summary>What host programs call on OOCConfigData and its classes, on the sample configuration.</summary>
Public Class HostCallTests

    ''' <summary>
    ''' Each test gets a new configuration, so edits such as moving object 11 or setting theme links
    ''' to 77 do not reach other tests.
    ''' </summary>
    Private ReadOnly pConfig As OOCConfigData = Sample.Load()

    Private Function Obj(ByVal ID As Integer) As OOCConfigData.OOCObject
        Return pConfig.OOCObjectColl(ID.ToString)
    End Function

    Private Function DrawFunc(ByVal ObjectID As Integer, ByVal ID As Integer) As OOCConfigData.OOCObjectDrawFunc
        Return Obj(ObjectID).OOCDrawFuncColl()(ID.ToString)
    End Function

    <Fact>
    Public Sub ObjectsToTreeAddsDrawFunctionsAttributesAndTooltips()
        Dim vTree As New TreeView
        ' The first root node, Bauwerke, must list its attributes before its child objects. The
        ' house's tooltip must name its attributes, and the house must have child nodes for its
        ' draw functions and its attributes.
        pConfig.OOCObjectsToTree(vTree.Nodes, True, False, False, True, True)
        ' Bauwerke: its attributes first, then its child objects
        Assert.Equal("<Attributes>", vTree.Nodes(0).Nodes(0).Text)
        Dim vHouse As TreeNode = vTree.Nodes(0).Nodes(1)
        Assert.Equal("Wohngebaeude", vHouse.Text)
        Assert.Contains("Geschosse", vHouse.ToolTipText)
        Assert.Equal("<DrawFunctions>", vHouse.Nodes(0).Text)
        Assert.Equal("Umriss (1:500)", vHouse.Nodes(0).Nodes(0).Text)
        Assert.Equal(4, vHouse.Nodes(0).Nodes.Count)
        Assert.Equal("<Attributes>", vHouse.Nodes(1).Text)
        Assert.Equal("Bemerkung", vHouse.Nodes(1).Nodes(2).Text)

        Dim vPlain As New TreeView
        ' With all flags False, the house gets no child nodes and its tooltip names no attributes.
        pConfig.OOCObjectsToTree(vPlain.Nodes, False, False, False, False, False)
        Assert.Equal(0, vPlain.Nodes(0).Nodes(0).Nodes.Count)
        Assert.DoesNotContain("Geschosse", vPlain.Nodes(0).Nodes(0).ToolTipText)

        ' a draw function added by the host shows, and the objects the host holds keep their owner
        Dim vOutline As OOCConfigData.OOCObjectDrawFunc = DrawFunc(11, 1)
        Dim vFloors As OOCConfigData.OOCObjectAttribute = Obj(11).OOCAttributeColl()("TORTERIOKey_Geschosse")
        ' After the clone is added, rebuilding must show 5 functions under the house. The function
        ' and attribute taken beforehand must still point to the house.
        Obj(11).DrawFuncAdd(vOutline.Clone(Obj(11), "PLine"))
        Dim vAgain As New TreeView
        pConfig.OOCObjectsToTree(vAgain.Nodes, True, False, False, True, False)
        Assert.Equal(5, vAgain.Nodes(0).Nodes(1).Nodes(0).Nodes.Count)
        Assert.Same(Obj(11), vOutline.OOCObject)
        Assert.Same(Obj(11), vFloors.OOCObject)
    End Sub

    <Fact>
    Public Sub AChildBeforeItsParentIsLoggedAndLeftOut()
        Dim vHouse As OOCConfigData.OOCObject = Obj(11)
        ' Adding the house back with "1" as the third argument places it ahead of its parent. The
        ' tree must then leave it out, keep Garage alone under the first node, and log an error
        ' after vLastID.
        pConfig.OOCObjectColl.Remove("11")
        pConfig.OOCObjectColl.Add(vHouse, "11", "1")
        Dim vLastID As Long = TORTERIO.TORTERIOTools.TORTERIOMessaging.MessagesLastID()
        Dim vTree As New TreeView
        pConfig.OOCObjectsToTree(vTree.Nodes, False, False, False, False, False)
        Assert.Equal({"Garage"}, vTree.Nodes(0).Nodes.Cast(Of TreeNode).Select(Function(n) n.Text))
        Assert.True(TORTERIO.TORTERIOTools.TORTERIOMessaging.MessagesErrOccured(vLastID))
    End Sub

    <Fact>
    Public Sub ThemesToComboAndDispRepsToList()
        ' The combo sits on a shown form so it has a binding context. Without one, a data-bound
        ' combo lists no items and gives no SelectedValue.
        Dim vForm As New Form
        Dim vCombo As New ComboBox
        vForm.Controls.Add(vCombo)
        vForm.Show()
        pConfig.OOCThemesToCombo(vCombo)
        Assert.Equal(4, vCombo.Items.Count)
        Assert.Equal("Verkehr", vCombo.GetItemText(vCombo.Items(1)))
        vCombo.SelectedIndex = 1
        Assert.Equal(2, vCombo.SelectedValue)
        vForm.Close()

        Dim vList As New CheckedListBox
        pConfig.OOCDispRepsToList(vList, True)
        Assert.Equal({"Plan500", "Plan1000", "Uebersicht"}, vList.Items.Cast(Of String))
        Assert.Equal(3, vList.CheckedItems.Count)
        ' A second fill with False must replace the items instead of adding to them.
        pConfig.OOCDispRepsToList(vList, False)
        Assert.Equal(3, vList.Items.Count)
        Assert.Equal(0, vList.CheckedItems.Count)
    End Sub

    <Fact>
    Public Sub ConfigTableByNameAndConfigFileName()
        Assert.Equal(7, pConfig.getOOCConfigTable("OOCObjects").Rows.Count)
        Assert.Equal("OOCConfig", pConfig.ConfigFileName)
    End Sub

    <Fact>
    Public Sub AMissingTableGivesNothingAndAMessage()
        Dim vLastID As Long = TORTERIO.TORTERIOTools.TORTERIOMessaging.MessagesLastID()
        ' Logging a message is what raises the last message ID checked below.
        Assert.Null(pConfig.getOOCConfigTable("T_Missing"))
        Assert.True(TORTERIO.TORTERIOTools.TORTERIOMessaging.MessagesLastID() > vLastID)
    End Sub

    <Fact>
    Public Sub DispRepUsersAndNodes()
        Dim vOverview As OOCConfigData.OOCDispRep = pConfig.OOCDispRepColl("3")
        Assert.Equal({11, 22}, vOverview.OOCObjectsColl.Cast(Of OOCConfigData.OOCObject).Select(Function(o) o.ID))
        Assert.Equal({1, 2}, vOverview.OOCThemesColl.Cast(Of OOCConfigData.OOCTheme).Select(Function(t) t.ID))

        Dim vTree As New TreeView
        ' CreateNode adds to the given collection and returns the node it added.
        Dim vNode As TreeNode = vOverview.CreateNode(vTree.Nodes)
        Dim vScaleNode As TreeNode = vOverview.OOCDispScale.CreateNode(vTree.Nodes)
        Assert.Same(vTree.Nodes(0), vNode)
        Assert.Same(vTree.Nodes(1), vScaleNode)
        Assert.Equal("Uebersicht (5000)", vNode.Text)
        Assert.Equal("5000", vScaleNode.Text)
    End Sub

    <Fact>
    Public Sub ThemeLinksResolveAndUnknownIDsGiveNothing()
        Dim vBuildings As OOCConfigData.OOCTheme = pConfig.OOCThemeColl("1")
        Dim vTraffic As OOCConfigData.OOCTheme = pConfig.OOCThemeColl("2")
        Assert.Same(Obj(11), vBuildings.DefaultObject)
        Assert.Same(vBuildings, vTraffic.SendGeomDrawToTheme)
        Assert.Null(vBuildings.SendGeomDrawToTheme)
        ' An ID with no matching object or theme makes each link give Nothing.
        vTraffic.DefaultObjectVID = 77
        vTraffic.SendGeomDrawToThemeID = 77
        Assert.Null(vTraffic.DefaultObject)
        Assert.Null(vTraffic.SendGeomDrawToTheme)
    End Sub

    <Fact>
    Public Sub ObjectCopiesAttributesAndTempObjects()
        Dim vHouse As OOCConfigData.OOCObject = Obj(11)
        ' The tree is built first so the house has a Node, which the clone must not take over.
        pConfig.OOCObjectsToTree(New TreeView().Nodes, True, False, False, False, False)
        Dim vClone As OOCConfigData.OOCObject = vHouse.Clone
        Assert.Equal(11, vClone.ID)
        ' Clone must give new collections whose attributes and draw functions belong to the clone,
        ' while the originals keep the house as their owner.
        Assert.NotSame(vHouse.OOCAttributeColl, vClone.OOCAttributeColl)
        Assert.Equal(3, vClone.OOCAttributeColl.Count)
        Assert.All(vClone.OOCAttributeColl.Cast(Of OOCConfigData.OOCObjectAttribute), Sub(a) Assert.Same(vClone, a.OOCObject))
        Assert.All(vHouse.OOCAttributeColl.Cast(Of OOCConfigData.OOCObjectAttribute), Sub(a) Assert.Same(vHouse, a.OOCObject))
        Assert.Equal(4, vClone.OOCDrawFuncColl.Count)
        Assert.All(vClone.OOCDrawFuncColl.Cast(Of OOCConfigData.OOCObjectDrawFunc), Sub(f) Assert.Same(vClone, f.OOCObject))
        Assert.NotNull(vHouse.Node)
        Assert.Null(vClone.Node)
        Assert.Equal("Wohngebaeude", vHouse.Clone2.Name)

        vHouse.OOCAttributeColl()("TORTERIOKey_Geschosse")("ValDefault") = "9"
        Assert.True(vHouse.resetAttValues)
        Assert.Equal("1", vHouse.OOCAttributeColl()("TORTERIOKey_Geschosse")("ValDefault"))
        Assert.Equal(1, vHouse.OOCAttributesGlobalCount)

        ' The temporary objects and the temporary theme are shared instances that the collections
        ' return under these IDs.
        Assert.Same(OOCConfigData.OOCObject.TempObjectPolyAssigned, Obj(1999999998))
        Assert.Same(OOCConfigData.OOCObject.TempObjectIsland, Obj(1999999999))
        Assert.Same(OOCConfigData.OOCTheme.TempThemePoly, pConfig.OOCThemeColl("1999999999"))
        Assert.Same(OOCConfigData.OOCTheme.TempThemePoly, OOCConfigData.OOCObject.TempObjectIsland.OOCTheme)
    End Sub

    <Fact>
    Public Sub ALocalAttributeHidesTheGlobalOneOfTheSameName()
        Dim vGarage As OOCConfigData.OOCObject = Obj(12)
        ' Garage defines its own Bemerkung, so the global attribute of that key is not counted and
        ' the description is the local one.
        Assert.Equal(0, vGarage.OOCAttributesGlobalCount)
        Assert.Equal("Bemerkung zur Garage", vGarage.OOCAttributeColl()("TORTERIOKey_Bemerkung")("Description"))
    End Sub

    <Fact>
    Public Sub DrawFunctionCloneIntoAnotherTypeLeavesTheSource()
        Dim vOutline As OOCConfigData.OOCObjectDrawFunc = DrawFunc(11, 1)
        Dim vSourceProps As OOCConfigData.OOCObjectDrawFuncPropA = vOutline.OOCDrawFuncPropsA
        ' Cloning into FillSingle must carry EntColor over, while Width reads 0 where the source
        ' has 0.5. The source keeps its property object and that object's link back to it.
        Dim vClone As OOCConfigData.OOCObjectDrawFunc = vOutline.Clone(Obj(12), "FillSingle")
        Assert.True(vClone.ID < 0)
        Assert.Same(Obj(12), vClone.OOCObject)
        Assert.Equal("1", vClone.OOCDrawFuncPropsA.getPropValStr("EntColor"))
        Assert.Equal((0).ToString, vClone.OOCDrawFuncPropsA.getPropValStr("Width"))
        Assert.Same(vClone, vClone.OOCDrawFuncPropsA.OOCObjectDrawFunc)
        Assert.Same(vSourceProps, vOutline.OOCDrawFuncPropsA)
        Assert.Same(vOutline, vSourceProps.OOCObjectDrawFunc)
        Assert.Equal((0.5).ToString, vSourceProps.getPropValStr("Width"))
    End Sub

    <Fact>
    Public Sub DrawFuncAddKeepsTheDrawOrder()
        Dim vNew As OOCConfigData.OOCObjectDrawFunc = DrawFunc(11, 1).Clone(Obj(11), "PLine")
        vNew.DrawOrder = "A"
        Obj(11).DrawFuncAdd(vNew)
        ' The function with order A must come before the B and C ones. Since it is the only A,
        ' index 1 returning it shows that integer indexes count from 1.
        Assert.Equal({"A", "B", "B", "C", "C"}, Obj(11).OOCDrawFuncColl.Cast(Of OOCConfigData.OOCObjectDrawFunc).Select(Function(f) f.DrawOrder))
        Assert.Same(vNew, Obj(11).OOCDrawFuncColl()(1))
    End Sub

    <Fact>
    Public Sub DrawFunctionAnnotationNeighboursAndNode()
        Assert.True(DrawFunc(21, 8).IsAnnotation)
        Dim vOutline As OOCConfigData.OOCObjectDrawFunc = DrawFunc(11, 1)
        Assert.False(vOutline.IsAnnotation)
        Assert.False(vOutline.isNeighbourDepending)
        ' Setting semicolon-separated neighbour object IDs makes the outline depend on its
        ' neighbours.
        vOutline.OOCDrawFuncPropsA.OOCObjIDsNeighboursNoDispRep = "12;21"
        Assert.True(vOutline.isNeighbourDepending)

        Dim vTree As New TreeView
        DrawFunc(21, 7).CreateNode(vTree.Nodes, False)
        Assert.Equal("Fahrbahn (1:1000)", vTree.Nodes(0).Text)
        Assert.Same(DrawFunc(21, 7), vTree.Nodes(0).Tag)
    End Sub

End Class
