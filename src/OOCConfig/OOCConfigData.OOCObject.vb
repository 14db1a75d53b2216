' Wraps one configured object row and builds its draw functions and attributes only when first
' read, caching them and showing the object with those children in a WinForms tree. Draw functions
' come from the row's "OOCObjectsToDrawFunctions" child rows. Attributes come from its
' "OOCObjectsToAttributes" child rows, followed by the config data's global attribute rows. Both
' lists stay cached until a getter is called with ReInit or finds its cache Nothing; the old
' entries are then finalized before the rebuild. Setting an ID property (theme, display
' representation, base draw function) looks the matching object up in a keyed collection of the
' config data. Two temporary objects with fixed IDs are kept in shared fields, and each draw
' function keeps a reference back to its owning object.
Option Strict Off
Option Explicit On

Imports TORTERIO.TORTERIOTools
Imports TORTERIO.TORTERIOTools.TORTERIOMessaging
Imports System.Windows.Forms

Namespace OOCConfig
    Partial Public Class OOCConfigData

        Partial Public Class OOCObject
            Inherits OOCBaseClass

            ''' <summary>
            ''' Cache of draw functions keyed by their ID as a string, kept in DrawOrder sequence by
            ''' DrawFuncAdd; Nothing means OOCDrawFuncColl builds it on the next read.
            ''' </summary>
            Private pDrawFuncColl As Collection
            ''' <summary>
            ''' Cache of attributes keyed by KeyPrefix plus the attribute name; filled by
            ''' getAttributes or by the OOCAttributeColl setter.
            ''' </summary>
            Private pAttributeColl As Collection
            ''' <summary>
            ''' Resolved by the ThemeVID setter and left Nothing when the ID has no entry in the
            ''' theme collection.
            ''' </summary>
            Private pOOCTheme As OOCTheme
            ''' <summary>
            ''' Only stored and returned through OOCSubObjects; nothing here fills it.
            ''' </summary>
            Private pOOCSubObjects As Collection

            <System.ComponentModel.DisplayName("HoldsSubObjectsSameTheme")>
            <System.ComponentModel.DefaultValue(False)>
            <System.ComponentModel.Description("FLWI-NOE für Multiebenenobjekt: ob das OOCObjekt Multibenen inkludiert, wobei nur OOCObjects des gleichen Themes zugelassen sind")>
            <System.ComponentModel.Category("Details")>
            Public Property HoldsSubObjectsSameTheme As Boolean
                Get
                    Return pHoldsSubObjectsSameTheme
                End Get
                Set(ByVal Value As Boolean)
                    pHoldsSubObjectsSameTheme = Value
                End Set
            End Property
            <System.ComponentModel.DisplayName("HoldsSubObjectsOtherThemes")>
            <System.ComponentModel.DefaultValue(False)>
            <System.ComponentModel.Description("FLWI-NOE für Multiebenenobjekt: ob das OOCObjekt Multibenen inkludiert, wobei auch OOCObjects anderer Themes zugelassen sind")>
            <System.ComponentModel.Category("Details")>
            Public Property HoldsSubObjectsOtherThemes As Boolean
                Get
                    Return pHoldsSubObjectsOtherThemes
                End Get
                Set(ByVal Value As Boolean)
                    pHoldsSubObjectsOtherThemes = Value
                End Set
            End Property

            <System.ComponentModel.DisplayName("ThemeVID")>
            <System.ComponentModel.ReadOnly(True)>
            <System.ComponentModel.Description("OOCThemeID (VerweisID), zu welchem dieses OOCObject zugehörig ist")>
            <System.ComponentModel.Category("Details")>
            Public Property ThemeVID As Integer
                Get
                    Return pThemeVID
                End Get
                Set
                    pThemeVID = Value
                    ' Themes are keyed by the ID's text, so a ThemeVID of 12 is looked up under
                    ' the key "12".
                    If OOCConfigData.OOCThemeColl.Contains(Value.ToString()) Then
                        pOOCTheme = CType(OOCConfigData.OOCThemeColl(Value.ToString()), OOCTheme)
                    Else
                        ' An unknown ID leaves ThemeVID set but clears the theme, so OOCTheme is
                        ' Nothing even though ThemeVID is not zero.
                        pOOCTheme = Nothing
                    End If
                End Set
            End Property
            <System.ComponentModel.DisplayName("ThemeName")>
            <System.ComponentModel.Description("OOCTheme, zu welchem dieses OOCObject zugehörig ist")>
            <System.ComponentModel.Category("Details")>
            <System.ComponentModel.TypeConverter(GetType(OOCConfigData.OOCThemesTypeConv))>
            Public Property ThemeName As Integer
                Get
                    ' ThemeName exposes the same stored ID as ThemeVID, shown in the property grid
                    ' through OOCThemesTypeConv instead of as a plain number.
                    Return pThemeVID
                End Get
                Set
                    ' Going through the ThemeVID setter, not the field, makes the theme lookup run
                    ' here as well.
                    ThemeVID = Value
                End Set
            End Property

            <System.ComponentModel.DisplayName("Theme")>
            <System.ComponentModel.Browsable(False)>
            <System.ComponentModel.Description("OOCTheme, zu welchem dieses OOCObject zugehörig ist")>
            <System.ComponentModel.Category("Details")>
            Public ReadOnly Property OOCTheme As OOCTheme
                Get
                    Return pOOCTheme
                End Get
            End Property
            <System.ComponentModel.Browsable(False)>
            Public ReadOnly Property OOCDrawFuncColl(Optional ByVal ReInit As Boolean = False) As Collection
                Get
                    'Return the DrawingFunctions of this OOCObject
                    On Error Resume Next
                    Dim myDrawFunctionRows() As DataRow

                    ' A build happens on the first read, after OOCDrawFuncColl has been set to
                    ' Nothing elsewhere, or when ReInit is True; any other call returns the cached
                    ' collection unchanged.
                    If ReInit = True OrElse pDrawFuncColl Is Nothing Then
                        Dim mLastErrID As Long
                        ' Baseline for MessagesErrOccured, taken again, with Err cleared, at the
                        ' start of each row, so each draw function is checked only against the
                        ' messages of its own row.
                        mLastErrID = TORTERIOMessaging.MessagesLastID
                        If pDrawFuncColl IsNot Nothing Then
                            ' Old draw functions are finalized before the rebuild, which clears
                            ' their owner and references, so any copy of them held elsewhere loses
                            ' its links too.
                            For Each myObj As OOCObjectDrawFunc In pDrawFuncColl
                                myObj.myFinalize()
                            Next
                            pDrawFuncColl.Clear()
                            pDrawFuncColl = Nothing
                        End If
                        pDrawFuncColl = New Collection
                        ' Without a row the new empty collection is still cached, so later reads
                        ' return it empty without trying again unless ReInit is passed.
                        If Me.Row IsNot Nothing Then
                            'get the Collection of DrawFunctions as specified in the system configuration
                            myDrawFunctionRows = Me.Row.GetChildRows("OOCObjectsToDrawFunctions")

                            If myDrawFunctionRows IsNot Nothing AndAlso myDrawFunctionRows.Length > 0 Then
                                Dim DrawObj As OOCConfig.OOCConfigData.OOCObjectDrawFunc
                                For Each myDrawFunctionRow As System.Data.DataRow In myDrawFunctionRows
                                    mLastErrID = TORTERIOMessaging.MessagesLastID
                                    Err.Clear()
                                    'For each DrawingFunction defined, create a OOCDrawFunc-Object
                                    DrawObj = New OOCConfig.OOCConfigData.OOCObjectDrawFunc(MetaConfig, pOOCConfigData, myDrawFunctionRow, Me)
                                    ' The constructor logs and catches its own errors, so a draw
                                    ' function is rejected here when MessagesErrOccured reports a
                                    ' message newer than this row's baseline.
                                    If Not MessagesErrOccured(mLastErrID) Then
                                        ' Under On Error Resume Next a second draw function with
                                        ' an already used ID raises a duplicate key error instead
                                        ' of stopping the loop; the next line logs it.
                                        pDrawFuncColl.Add(DrawObj, DrawObj.ID.ToString)
                                        If Err.Number Then TORTERIOMessaging.MessageAdd("Adding DrawFunc '" & DrawObj.ID.ToString() & "' to OOCObject '" & ID.ToString() & "' failed", "TORTERIO.OOC.OOCConfigData.OOCObject.OOCDrawFuncColl", Err)
                                    End If
                                    DrawObj = Nothing
                                Next myDrawFunctionRow
                            End If
                        End If
                    End If
                    Return pDrawFuncColl
                End Get
            End Property
            Public Property OOCAttributeColl(Optional ByVal ReInit As Boolean = False) As Collection
                Get
                    'Return the attributes of this OOCObject
                    'from local or global definition (priorized)
                    On Error Resume Next
                    ' Same caching as the draw functions: a rebuild only happens on first use,
                    ' when the field is Nothing, or with ReInit.
                    If ReInit = True OrElse pAttributeColl Is Nothing Then
                        If pAttributeColl IsNot Nothing Then
                            For Each myObj As OOCObjectAttribute In pAttributeColl
                                myObj.myFinalize()
                            Next
                            pAttributeColl.Clear()
                            pAttributeColl = Nothing
                        End If
                        pAttributeColl = getAttributes()
                    End If
                    Return pAttributeColl
                End Get
                Set(ByVal Value As Collection)
                    ' An assigned collection is returned by later reads as it is, and
                    ' pAttributesGlobalCount is not recomputed for it; assigning Nothing makes the
                    ' next read call getAttributes.
                    pAttributeColl = Value
                End Set
            End Property
            Public ReadOnly Property OOCAttributesGlobalCount(Optional ByVal ReInit As Boolean = False) As Integer
                Get
                    If ReInit = True OrElse pAttributesGlobalCount < 0 OrElse pAttributeColl Is Nothing Then
                        ' Read only to trigger the load, because getAttributes recomputes
                        ' pAttributesGlobalCount as a side effect. ReInit is passed on, so True
                        ' rebuilds an existing collection.
                        Dim dummy As Collection = OOCAttributeColl(ReInit)
                    End If
                    ' For a collection assigned through the setter this still returns the count
                    ' from the last getAttributes run.
                    Return pAttributesGlobalCount
                End Get
            End Property

            Public Property OOCSubObjects As Collection
                Get
                    Return pOOCSubObjects
                End Get
                Set(ByVal Value As Collection)
                    pOOCSubObjects = Value
                End Set
            End Property

            <System.ComponentModel.DisplayName("IsActive")>
            <System.ComponentModel.Description("Gibt an, ob dieses OOCObject aktiviert (oder als gelöscht anzusehen) ist")>
            <System.ComponentModel.Category("Details")>
            Public Property IsActive As Boolean
                Get
                    Return pIsActive
                End Get
                Set
                    pIsActive = Value
                End Set
            End Property

            Public Sub CreateNode(ByRef Nodes As TreeNodeCollection, ByVal IncludeDrawFunctions As Boolean, ByVal IncludeDrawFunctionProperties As Boolean, ByVal IncludeSelectFunctions As Boolean, ByVal IncludeAttributes As Boolean, ByVal ShowAttributesInTooltip As Boolean)
                'create the Node Object for this OOCObject and (if asked) append its sub nodes
                On Error Resume Next
                ' Any previous node is dropped and a fresh one is built, so calling this again
                ' adds a second node for the same object to whichever collection is passed.
                If Me.pNode IsNot Nothing Then Me.pNode = Nothing
                pNode = New TreeNode(Me.Name, 0, 0)
                pNode.ToolTipText = Me.Description & vbNewLine & "OOCObjectID: " & Me.ID.ToString
                ' Only failures in the lines above are caught here; with Resume Next still active,
                ' later errors are skipped without a message.
                If Err.Number Then
                    pNode = Nothing
                    TORTERIOMessaging.MessageAdd("Failed to add node", "TORTERIO.OOC.OOCConfigData.OOCObject.CreateNode", Err)
                    Exit Sub
                End If
                ' The tag lets tree code get back to this object from the selected node.
                pNode.Tag = Me
                If Me.OOCTheme IsNot Nothing Then
                    ' The image index is the theme's type ID itself, so type 2 uses image 2 of the
                    ' tree's image list.
                    Dim myImgIndex As Integer = Me.OOCTheme.DefThemeTypeVID
                    'special treatment for Meta.ThemeType = 3 label (text, no icon)
                    '(needed for external Labels (NOT gis-controlled))
                    If Me.OOCTheme.DefThemeTypeVID = 3 AndAlso Not Me.OOCTheme.IsGisControlled Then myImgIndex = 4 'text
                    ' Example: a theme of type 3 that is not GIS-controlled gets image 4, while a
                    ' GIS-controlled type 3 keeps image 3.
                    pNode.ImageIndex = myImgIndex
                    pNode.SelectedImageIndex = myImgIndex
                    pNode.ToolTipText &= vbNewLine & "OOCThemeID/-Name: " & Me.OOCTheme.ID.ToString & "/" & Me.OOCTheme.Description
                    If ShowAttributesInTooltip Then
                        ' This first read of OOCAttributeColl may run getAttributes, so showing
                        ' attributes in tooltips can load them as a side effect.
                        If Me.OOCAttributeColl IsNot Nothing AndAlso Me.OOCAttributeColl.Count > 0 Then
                            pNode.ToolTipText &= vbNewLine & vbNewLine & "Attributes:" & vbNewLine & "-----------"
                            For Each myAtt As OOCObjectAttribute In Me.OOCAttributeColl
                                pNode.ToolTipText &= vbNewLine & myAtt("Name").ToString
                            Next
                        End If
                    End If
                End If
                ' The node is added even when the object has no theme, in which case it keeps
                ' image 0 from its creation.
                Nodes.Add(pNode)

                'add DrawFunctions below the OOCObject node
                If IncludeDrawFunctions Then
                    ' Reading OOCDrawFuncColl builds the draw functions on first use, so asking
                    ' for them here may create them.
                    If Me.OOCDrawFuncColl IsNot Nothing AndAlso Me.OOCDrawFuncColl.Count > 0 Then
                        Dim myDrawFuncsNode = New TreeNode("<DrawFunctions>")
                        myDrawFuncsNode.ForeColor = Drawing.Color.Blue
                        pNode.Nodes.Add(myDrawFuncsNode)
                        ' The cached collection is used, so draw functions added with DrawFuncAdd
                        ' and references held elsewhere stay as they are.
                        For Each myDrawFunc As OOCObjectDrawFunc In Me.OOCDrawFuncColl
                            myDrawFunc.CreateNode(myDrawFuncsNode.Nodes, IncludeDrawFunctionProperties)
                        Next
                    End If
                End If

                'add Attributes below the OOCObject node
                If IncludeAttributes Then
                    If Me.OOCAttributeColl IsNot Nothing AndAlso Me.OOCAttributeColl.Count > 0 Then
                        Dim myAttributesNode = New TreeNode("<Attributes>")
                        myAttributesNode.ForeColor = Drawing.Color.Blue
                        pNode.Nodes.Add(myAttributesNode)
                        ' Same for attributes: an assigned or edited collection is shown as it is.
                        For Each myAtt As OOCObjectAttribute In Me.OOCAttributeColl
                            myAtt.CreateNode(myAttributesNode.Nodes)
                        Next
                    End If
                End If
                ' Turns error trapping off again, so errors after this Sub ends are no longer
                ' skipped.
                On Error GoTo 0
            End Sub
            ''' <summary>
            ''' Assumes pDrawFuncColl is already ordered by DrawOrder and keeps it so by inserting
            ''' after the last entry whose order is not greater than the new one.
            ''' </summary>
            Public Sub DrawFuncAdd(ByRef DrawFunc As OOCObjectDrawFunc)
                'add a DrawFunc to this objects DrawFuncColl
                If pDrawFuncColl Is Nothing Then pDrawFuncColl = New Collection
                Dim myTargetObject As OOCObjectDrawFunc = Nothing
                'take the next higher added value after this one
                For Each myObj As OOCObjectDrawFunc In pDrawFuncColl
                    ' DrawOrder is a String, so this compares text, not numbers; with orders "1",
                    ' "3", "5" a new "4" is placed after "3", and a new "3" after the existing
                    ' "3".
                    If myObj.DrawOrder <= DrawFunc.DrawOrder Then
                        myTargetObject = myObj
                    Else
                        ' Stops at the first greater order, relying on the existing entries
                        ' already being sorted.
                        Exit For
                    End If
                Next
                ' This is reached when the collection is empty or its first entry already has a
                ' greater order. Before needs an entry to stand before, so an empty collection
                ' takes a plain Add.
                If myTargetObject Is Nothing Then
                    'no lower value found -> add at mostTop
                    If pDrawFuncColl.Count = 0 Then pDrawFuncColl.Add(DrawFunc, DrawFunc.ID.ToString) Else pDrawFuncColl.Add(DrawFunc, DrawFunc.ID.ToString, 1)
                Else
                    ' Inserts right after the target entry, found by its ID key; an ID that is
                    ' already in the collection raises a duplicate key error.
                    pDrawFuncColl.Add(DrawFunc, DrawFunc.ID.ToString, , myTargetObject.ID.ToString)
                End If
            End Sub
            ''' <summary>
            ''' The draw function must be in the collection under its ID text, or Collection.Remove
            ''' raises an error; it is not finalized here.
            ''' </summary>
            Public Sub DrawFuncDelete(ByRef DrawFunc As OOCObjectDrawFunc)
                'delete a DrawFunc to this objects DrawFuncColl
                pDrawFuncColl.Remove(DrawFunc.ID.ToString())
            End Sub
            ''' <summary>
            ''' Each call lowers pNewID by one and returns it, so IDs from here are handed out in
            ''' decreasing order.
            ''' </summary>
            Public Function getNewID() As Integer
                'einen neue (virtuelle) ID erstellen
                pNewID = pNewID - 1
                Return pNewID
            End Function
            ''' <summary>
            ''' Returns False only when an exception gets out of the rebuild; the getter's Resume
            ''' Next already skips most errors inside it.
            ''' </summary>
            Public Function resetAttValues() As Boolean
                Dim myAtt As Collection, myRet As Boolean = True
                Try
                    'load att_collection (create from local config)
                    myAtt = OOCAttributeColl(True)
                Catch ex As Exception
                    TORTERIOMessaging.MessageAdd("Zurücksetzen der Attributeswerte fehlgeschlagen", "TORTERIO.OOC.OOCConfig.OOCConfigData.OOCObject.resetAttValues", ex, TORTERIOMessaging.MsgTypes.Warning)
                    myRet = False
                End Try
                Return myRet
            End Function
            ''' <summary>
            ''' Local attributes are added first and global ones after them, under the same key
            ''' space, so a global attribute whose name a local one already uses fails to add and is
            ''' logged. Example: local A and B plus global B, C and D give A, B, C and D, with
            ''' pAttributesGlobalCount 2.
            ''' </summary>
            Private Function getAttributes() As Collection
                'create the attributes of this OOCObject from the local and the global definition
                Dim myAttColl As New Collection
                ' Reset before loading so the count covers only this run; it counts global
                ' attributes actually added.
                pAttributesGlobalCount = 0
                Try
                    ' The baseline is taken again before each row, local or global, so a failing
                    ' row does not skip the rows after it.
                    Dim mLastErrID As Long = TORTERIOMessaging.MessagesLastID
                    Dim myAttributeRows() As DataRow
                    Dim myAttObj As OOCObjectAttribute
                    If Me.Row IsNot Nothing Then
                        'local attributes as specified in the system configuration
                        myAttributeRows = Me.Row.GetChildRows("OOCObjectsToAttributes")
                        If myAttributeRows IsNot Nothing AndAlso myAttributeRows.Length > 0 Then
                            For Each myAttributeRow As System.Data.DataRow In myAttributeRows
                                mLastErrID = TORTERIOMessaging.MessagesLastID
                                myAttObj = New OOCObjectAttribute(MetaConfig, Me, myAttributeRow)
                                ' As with draw functions, an attribute whose constructor logged an
                                ' error since this row's baseline is left out.
                                If Not MessagesErrOccured(mLastErrID) Then
                                    Try
                                        ' Keys are KeyPrefix plus the attribute name, so
                                        ' attributes are unique by name, not by ID.
                                        myAttColl.Add(myAttObj, KeyPrefix & myAttObj("Name").ToString)
                                    Catch ex As Exception
                                        TORTERIOMessaging.MessageAdd("Adding Attribute '" & myAttObj("Name").ToString & "' to OOCObject '" & ID.ToString() & "' failed", "TORTERIO.OOC.OOCConfigData.OOCObject.getAttributes", ex)
                                    End Try
                                End If
                                myAttObj = Nothing
                            Next myAttributeRow
                        End If
                    End If
                    'global attributes
                    Try
                        If Me.OOCConfigData.OOCAttGlobalRows IsNot Nothing Then
                            For Each myGlobalRow As System.Data.DataRow In Me.OOCConfigData.OOCAttGlobalRows
                                mLastErrID = TORTERIOMessaging.MessagesLastID
                                Dim myGlobalAtt As New OOCObjectAttribute(MetaConfig, Me, myGlobalRow)
                                If Not MessagesErrOccured(mLastErrID) Then
                                    Try
                                        myAttColl.Add(myGlobalAtt, KeyPrefix & myGlobalAtt("Name").ToString)
                                        ' Incremented only after a successful Add, so rejected or
                                        ' duplicate globals do not count.
                                        pAttributesGlobalCount += 1
                                    Catch ex As Exception
                                        TORTERIOMessaging.MessageAdd("Adding Attribute '" & myGlobalAtt("Name").ToString & "' to OOCObject '" & ID.ToString() & "' failed", "TORTERIO.OOC.OOCConfigData.OOCObject.getAttributes", ex)
                                    End Try
                                End If
                                myGlobalAtt = Nothing
                            Next myGlobalRow
                        End If
                    Catch ex As Exception
                        ' The inner Try keeps a failure in the global rows from losing the local
                        ' attributes already in myAttColl, which is still returned.
                        TORTERIOMessaging.MessageAdd("Fehler beim Anlegen der globalen Attribute (OOCObjectID: " & ID.ToString() & ")", "TORTERIO.OOC.OOCConfig.OOCConfigData.OOCObject.getAttributes", ex)
                    End Try
                Catch ex As Exception
                    TORTERIOMessaging.MessageAdd("Fehler beim Anlegen der Attributsliste (OOCObjectID: " & ID.ToString() & ")", "TORTERIO.OOC.OOCConfig.OOCConfigData.OOCObject.getAttributes", ex)
                End Try
                ' Always returns a collection, possibly empty, never Nothing, so OOCAttributeColl
                ' caches it even after errors.
                Return myAttColl
            End Function
            Public Function Clone() As OOCObject
                ' MemberwiseClone shares every reference field with the original, including
                ' subobjects. The draw functions and the tree node are dropped, so the clone loads
                ' its own draw functions, and the attribute collection is replaced below.
                Dim myClone As OOCObject = CType(Me.MemberwiseClone(), OOCObject)
                myClone.pDrawFuncColl = Nothing
                myClone.pNode = Nothing
                ' getAttributes runs on the clone, so the new attributes are created with the clone
                ' as owner and the clone's global count is recomputed. An empty attribute
                ' collection stays shared.
                If Me.OOCAttributeColl IsNot Nothing AndAlso Me.OOCAttributeColl.Count > 0 Then myClone.OOCAttributeColl = myClone.getAttributes()
                Return myClone
            End Function
            Public Function Clone2() As OOCObject
                ' Copies only the identity fields, the theme ID, IsActive and the HoldsSubObjects
                ' flags. Draw functions, attributes and subobjects are not copied.
                Dim myClone As New OOCObject(pOOCConfigData)
                myClone.ID = ID
                myClone.ParentID = ParentID
                myClone.Name = Name
                myClone.Description = Description
                myClone.Sort = Sort
                ' The field is set directly, so the ThemeVID setter's theme lookup does not run
                ' for this value on the clone.
                myClone.pThemeVID = pThemeVID
                myClone.IsActive = IsActive
                myClone.HoldsSubObjectsSameTheme = HoldsSubObjectsSameTheme
                myClone.HoldsSubObjectsOtherThemes = HoldsSubObjectsOtherThemes
                Return myClone
            End Function
            ''' <summary>
            ''' Creates two fixed objects, adds them to ObjectColl keyed by their ID text and stores
            ''' them in the shared fields; returns False if either one failed.
            ''' </summary>
            Friend Shared Function addTempOOCObjects(ByRef MetaConfig As TORTERIOTools.TORTERIOMeta.ConfigDB, ByRef OOCConfigData As OOCConfigData, ByVal ObjectColl As Collection) As Boolean
                'create the internal temporary OOCObjects used for polygon intersections
                Dim myRet As Boolean = True
                ' Each object has its own Try, so a failure building the polygon object still lets
                ' the island object be created.
                Try
                    Dim myPolyObj As New OOCObject
                    myPolyObj.pMetaConfig = MetaConfig
                    myPolyObj.pOOCConfigData = OOCConfigData
                    ' The two temporary objects get IDs 1999999998 and 1999999999, which are also
                    ' their keys in ObjectColl.
                    myPolyObj.ID = 1999999998
                    myPolyObj.ParentID = -1
                    myPolyObj.Name = "XX_X__OOC_TEMP_POLY"
                    myPolyObj.Description = "OOC-internes Polygon-OOCObject fuer Verschneidungen"
                    ' Goes through the setter, so the theme is looked up under "1999999999" and
                    ' OOCTheme stays Nothing if no such theme exists.
                    myPolyObj.ThemeVID = 1999999999
                    myPolyObj.IsActive = True
                    myPolyObj.HoldsSubObjectsSameTheme = False
                    myPolyObj.HoldsSubObjectsOtherThemes = False
                    ' The shared field is written before the Add, so it holds this object even
                    ' when adding it to ObjectColl fails.
                    pTempObjectPolyAssigned = myPolyObj
                    ' Calling this again with a collection that already holds these IDs raises a
                    ' duplicate key error, which is caught and logged.
                    ObjectColl.Add(myPolyObj, myPolyObj.ID.ToString)
                Catch ex As Exception
                    TORTERIOMessaging.MessageAdd("Error creating Temp-Poly-OOCObject", "TORTERIO.OOC.OOCConfigData.OOCObject.addTempOOCObjects", ex)
                    myRet = False
                End Try
                Try
                    Dim myIslandObj As New OOCObject
                    myIslandObj.pMetaConfig = MetaConfig
                    myIslandObj.pOOCConfigData = OOCConfigData
                    myIslandObj.ID = 1999999999
                    myIslandObj.ParentID = -1
                    myIslandObj.Name = "XX_X__OOC_TEMP_POLY_ISLAND"
                    myIslandObj.Description = "OOC-internes Polygon-Insel-OOCObject fuer Verschneidungen"
                    myIslandObj.ThemeVID = 1999999999
                    myIslandObj.IsActive = True
                    myIslandObj.HoldsSubObjectsSameTheme = False
                    myIslandObj.HoldsSubObjectsOtherThemes = False
                    pTempObjectPolyIsland = myIslandObj
                    ObjectColl.Add(myIslandObj, myIslandObj.ID.ToString)
                Catch ex As Exception
                    TORTERIOMessaging.MessageAdd("Error creating Temp-PolyIsland-OOCObject", "TORTERIO.OOC.OOCConfigData.OOCObject.addTempOOCObjects", ex)
                    myRet = False
                End Try
                Return myRet
            End Function

            ''' <summary>
            ''' Shared across all instances; each call of addTempOOCObjects replaces both with newly
            ''' created objects.
            ''' </summary>
            Private Shared pTempObjectPolyAssigned As OOCObject
            Private Shared pTempObjectPolyIsland As OOCObject
            Public Shared ReadOnly Property TempObjectPolyAssigned As OOCObject
                Get
                    Return pTempObjectPolyAssigned
                End Get
            End Property
            Public Shared ReadOnly Property TempObjectIsland As OOCObject
                Get
                    Return pTempObjectPolyIsland
                End Get
            End Property

        End Class
        Partial Public Class OOCObjectDrawFunc
            Inherits OOCBaseClass
            ''' <summary>
            ''' Builds a draw function from a configuration row; the owner is set first, then the
            ''' row's values are loaded by myNew, then OOCDrawFuncPropsA_setInitialProps runs.
            ''' </summary>
            Public Sub New(ByRef MetaConfig As TORTERIOTools.TORTERIOMeta.ConfigDB, ByRef OOCConfigData As OOCConfigData, ByVal Row As System.Data.DataRow, ByRef OOCObject As OOCObject)
                Try

                    pOOCObject = OOCObject
                    myNew(Me, "OOCConfig", "OOCObject_DrawFunction", MetaConfig, OOCConfigData, Row)
                    OOCDrawFuncPropsA_setInitialProps()
                Catch ex As Exception
                    ' The error is only logged, so the caller still gets a partly built object and
                    ' has to check the messages, as OOCDrawFuncColl does.
                    TORTERIOMessaging.MessageAdd("Error creating OOCObject_DrawFunction", "TORTERIO.OOC.OOCConfigData.OOCObject_DrawFunction.New", ex)
                End Try
            End Sub
            Private pOOCObject As OOCObject

            Private pDrawFuncPropsA As OOCObjectDrawFuncPropA
            <System.ComponentModel.Browsable(False)>
            Public Property OOCDrawFuncPropsA() As OOCObjectDrawFuncPropA
                Get
                    Return pDrawFuncPropsA
                End Get
                Set(ByVal Value As OOCObjectDrawFuncPropA)
                    pDrawFuncPropsA = Value
                End Set
            End Property

            Private pDispRep As OOCDispRep
            Private pDraworder As String = ""
            Private pIsAnnotation As Boolean = False
            Private pIs3D As Boolean = False
            Private pDispReprVID As Integer = -1
            Private pDefDrawFuncVID As Integer = -1
            Private pDefDrawFunc As OOCDefDrawFunc
            Private pIsActive As Boolean = True

            <System.ComponentModel.DisplayName("DrawOrder")>
            <System.ComponentModel.Description("Darstellungsreihenfolge für CAD-Geometrie (DispRep-Elemente)")>
            <System.ComponentModel.Category("Details")>
            Public Property DrawOrder As String
                Get
                    Return pDraworder
                End Get
                Set(ByVal Value As String)
                    pDraworder = Value
                End Set
            End Property
            <System.ComponentModel.DisplayName("IsAnnotation")>
            <System.ComponentModel.Description("gibt an, ob diese Zeichnungsfunktion zur Erstellung eines Annotation-Elements dient")>
            <System.ComponentModel.Category("Details")>
            Public Property IsAnnotation As Boolean
                Get
                    Dim RetIsAnnotation As Boolean = False
                    ' The result comes only from the base draw function's name: "Annotation_Text"
                    ' starts with "ANNOTAT" after upper-casing and gives True, and no base draw
                    ' function gives False.
                    If OOCDefDrawFunc IsNot Nothing _
                        AndAlso OOCDefDrawFunc("Name").ToString.ToUpper.StartsWith("ANNOTAT") Then
                        RetIsAnnotation = True
                    End If
                    Return RetIsAnnotation
                End Get
                Set(ByVal Value As Boolean)
                    pIsAnnotation = Value
                End Set
            End Property
            <System.ComponentModel.DisplayName("Is3D")>
            <System.ComponentModel.Description("gibt an, ob diese Zeichnungsfunktion zur Erstellung eines 3D-Elements dient")>
            <System.ComponentModel.Category("Details")>
            Public Property Is3D As Boolean
                Get
                    Return pIs3D
                End Get
                Set(ByVal Value As Boolean)
                    pIs3D = Value
                End Set
            End Property
            <System.ComponentModel.DisplayName("DispReprVID")>
            <System.ComponentModel.Description("DispRep (VerweisID), zu welcher OOCDisplayRepresentation diese DrawingFunction zugehörig ist")>
            <System.ComponentModel.Category("Details")>
            Public Property DispReprVID As Integer
                Get
                    Return pDispReprVID
                End Get
                Set
                    pDispReprVID = Value
                    ' Same keyed lookup as the theme: the ID's text is the key, and an unknown ID
                    ' clears OOCDispRep.
                    If OOCConfigData.OOCDispRepColl.Contains(Value.ToString) Then
                        pDispRep = CType(OOCConfigData.OOCDispRepColl(Value.ToString), OOCDispRep)
                    Else
                        pDispRep = Nothing
                    End If
                End Set
            End Property
            <System.ComponentModel.DisplayName("OOCDispRep")>
            <System.ComponentModel.Description("gibt an für welches OOCDispRep diese OOCDrawFunc erzeugt wird")>
            <System.ComponentModel.Category("Details")>
            Public ReadOnly Property OOCDispRep As OOCDispRep
                Get
                    Return pDispRep
                End Get
            End Property

            <System.ComponentModel.DisplayName("DefDrawFuncVID")>
            <System.ComponentModel.Description("DefDrawFunc (VerweisID), gibt an, auf welcher Basis diese DrawingFunction aufgebaut ist")>
            <System.ComponentModel.Category("Details")>
            Public Property DefDrawFuncVID As Integer
                Get
                    Return pDefDrawFuncVID
                End Get
                Set
                    pDefDrawFuncVID = Value
                    ' An unknown ID clears OOCDefDrawFunc, which also makes IsAnnotation False.
                    If OOCConfigData.OOCDefDrawFuncColl.Contains(Value.ToString) Then
                        pDefDrawFunc = CType(OOCConfigData.OOCDefDrawFuncColl(Value.ToString), OOCDefDrawFunc)
                    Else
                        pDefDrawFunc = Nothing
                    End If
                End Set
            End Property
            <System.ComponentModel.DisplayName("OOCDefDrawFunc")>
            <System.ComponentModel.Description("gibt an, auf welcher Basis diese DrawingFunction aufgebaut ist")>
            <System.ComponentModel.Category("Details")>
            Public ReadOnly Property OOCDefDrawFunc As OOCDefDrawFunc
                Get
                    Return pDefDrawFunc
                End Get
            End Property

            <System.ComponentModel.DisplayName("OOCObject")>
            <System.ComponentModel.Description("OOCObject, für welche diese OOCDrawFunc erzeugt wird")>
            <System.ComponentModel.Category("Details")>
            Public Property OOCObject As OOCObject
                Get
                    Return pOOCObject
                End Get
                Set(ByVal Value As OOCObject)
                    pOOCObject = Value
                End Set
            End Property
            ''' <summary>
            ''' Local mode takes the config data from the owning object and loads no row, so the ID
            ''' is a made-up negative value.
            ''' </summary>
            Public Sub New(ByRef OOCObject As OOCObject)
                'if called in local mode (no metaconfig, no datarow)
                pOOCConfigData = OOCObject.OOCConfigData
                pOOCObject = OOCObject

                'generate a new virtual ID
                NewID = NewID - 1
                ID = NewID
                OOCDrawFuncPropsA_setInitialProps()
            End Sub

            ''' <summary>
            ''' Shared, so IDs made in local mode stay unique for the whole process but are never
            ''' reused or reset here.
            ''' </summary>
            Private Shared NewID As Integer = -1
            ''' <summary>
            ''' Drops the references to owner, display representation and base draw function and
            ''' finalizes the props object before the base class does its own cleanup; OOCObject
            ''' calls this before discarding its cached list.
            ''' </summary>
            Public Sub myFinalize()
                'destroy the Objects subobjects (collections)
                On Error Resume Next
                pOOCObject = Nothing
                pDispRep = Nothing
                pDefDrawFunc = Nothing
                If pDrawFuncPropsA IsNot Nothing Then
                    pDrawFuncPropsA.myFinalize()
                    pDrawFuncPropsA = Nothing
                End If
                MyBase.myFinalize()
                On Error GoTo 0
            End Sub
            Public ReadOnly Property OOCDrawFuncPropsSubType As Object
                Get
                    ' Needs a base draw function to be set, because its name is read without a
                    ' Nothing check.
                    Return getOOCDrawFuncPropsSubType(Me, pDefDrawFunc("Name").ToString)
                End Get
            End Property

        End Class
    End Class
End Namespace
