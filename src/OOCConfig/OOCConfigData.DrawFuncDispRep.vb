' Gives drawing functions and display representations their runtime behaviour, and declares the
' backing fields of the drawing-function property bag. A drawing function turns a type string into
' a matching typed property wrapper, adds itself to a tree view labelled with its display scale,
' clones itself under a new ID, and lists its non-default properties by comparing them through
' reflection with a fresh default instance. OOCDispRep holds group, sort, scale and flag values
' and lazily builds two cached collections. One holds the objects whose drawing functions point at
' it; the other holds their themes and is derived from the object cache.
Imports System.ComponentModel
Imports System.Windows.Forms
Imports TORTERIO.TORTERIOTools.TORTERIOMessaging

Namespace OOCConfig
Partial Public Class OOCConfigData

#Region "INNER CLASSES"
    Partial Public Class OOCObjectDrawFunc
        Inherits OOCBaseClass

        ''' <summary>
        ''' Upper-cases both the argument and every literal, so the match ignores case: "fillsingle"
        ''' becomes "FILLSINGLE" and yields the Hatch wrapper. Some strings share a wrapper, such as
        ''' "PLine" with "OutLineSingle" and "SetBlock_Start" with "SetBlock_End". A string that
        ''' matches no case returns Nothing. A Nothing string throws on ToUpper. The return type is
        ''' Object because the two exchange cases build exchange-function classes rather than
        ''' drawing-property classes.
        ''' </summary>
        Public Shared Function getOOCDrawFuncPropsSubType(ByRef DrawFunc As OOCObjectDrawFunc, _
                                        ByVal DrawFuncTypeStr As String) As Object
            Dim oReturn As Object = Nothing
            Select Case DrawFuncTypeStr.ToUpper
                Case "PLine".ToUpper, "OutLineSingle".ToUpper
                    oReturn = New OOCObjectDrawFuncProps_PLine(DrawFunc)
                Case "OutLineDissolved".ToUpper
                    oReturn = New OOCObjectDrawFuncProps_PLineDissolved(DrawFunc)
                Case "Band".ToUpper
                    oReturn = New OOCObjectDrawFuncProps_Band(DrawFunc)
                Case "BandDissolved".ToUpper
                    oReturn = New OOCObjectDrawFuncProps_BandDissolved(DrawFunc)
                Case "FillSingle".ToUpper
                    oReturn = New OOCObjectDrawFuncProps_Hatch(DrawFunc)
                Case "FillDissolved".ToUpper
                    oReturn = New OOCObjectDrawFuncProps_HatchDissolved(DrawFunc)
                Case "FillSingleSegmented".ToUpper
                    oReturn = New OOCObjectDrawFuncProps_HatchSegmented(DrawFunc)
                Case "SetBlock".ToUpper
                    oReturn = New OOCObjectDrawFuncProps_BlockRef(DrawFunc)
                Case "SetBlock3D".ToUpper
                    oReturn = New OOCObjectDrawFuncProps_BlockRef3D(DrawFunc)
                Case "SetBlock_Start".ToUpper, "SetBlock_End".ToUpper
                    oReturn = New OOCObjectDrawFuncProps_BlockRefStartEnd(DrawFunc)
                Case "SymbFollowLine".ToUpper
                    oReturn = New OOCObjectDrawFuncProps_SymbFollowLine(DrawFunc)
                Case "SymbFollowLine3D".ToUpper
                    oReturn = New OOCObjectDrawFuncProps_SymbFollowLine3D(DrawFunc)
                Case "SymbFollowLineDissolved".ToUpper
                    oReturn = New OOCObjectDrawFuncProps_SymbFollowLineDissolved(DrawFunc)
                Case "AnnotationBlock".ToUpper
                    oReturn = New OOCObjectDrawFuncProps_BlockRefAnno(DrawFunc)
                Case "AnnotationText".ToUpper
                    oReturn = New OOCObjectDrawFuncProps_TextAnno(DrawFunc)
                Case "Extrude".ToUpper
                    oReturn = New OOCObjectDrawFuncProps_3DExtrude(DrawFunc)
                Case "DgmSplit".ToUpper
                    oReturn = New OOCObjectDrawFuncProps_DgmSplit(DrawFunc)
                Case "DgmGrading".ToUpper
                    oReturn = New OOCObjectDrawFuncProps_DgmGrading(DrawFunc)
                Case "ExchangeGeom".ToUpper
                    ' Unlike every other case, the two Exchange type strings yield import-function
                    ' wrappers rather than drawing-property wrappers.
                    oReturn = New OOCObjectExchangeFunc_ImportGeom(DrawFunc)
                Case "ExchangeAnnotation".ToUpper
                    oReturn = New OOCObjectExchangeFunc_ImportAnnotation(DrawFunc)
                Case "SymbAtLineVertex".ToUpper
                    oReturn = New OOCObjectDrawFuncProps_SymbAtLineVertex(DrawFunc)
                Case "SymbAtLineVertexDissolved".ToUpper
                    oReturn = New OOCObjectDrawFuncProps_SymbAtLineVertexDissolved(DrawFunc)
                Case "FillSingleBlocks".ToUpper
                    oReturn = New OOCObjectDrawFuncProps_FillSingleBlocks(DrawFunc)
                Case "FillSingleBlocks3D".ToUpper
                    oReturn = New OOCObjectDrawFuncProps_FillSingleBlocks3D(DrawFunc)

                ' Unknown type strings fall through here and leave oReturn as Nothing, so callers
                ' must check the result before using it.
                Case Else

            End Select
            Return oReturn
        End Function

        ''' <summary>
        ''' Reads and writes pIsActive directly with no side effects; the attributes only control
        ''' how the value appears in a PropertyGrid.
        ''' </summary>
        <DisplayName("IsActive")> _
           <Description("Gibt an, ob diese DrawingFunction aktiviert (oder als gelöscht anzusehen) ist")> _
           <Category("Details")> _
           Public Property IsActive() As Boolean
            Get
                Return pIsActive
            End Get
            Set(ByVal Value As Boolean)
                pIsActive = Value
            End Set
        End Property


        ''' <summary>
        ''' Prüft, ob eine Nachbarschaftsobjekt durchsucht werden muss
        ''' </summary>
        Public ReadOnly Property isNeighbourDepending() As Boolean
            Get
                ' True as soon as the neighbour-ID string held by the property object has any
                ' characters; an empty string means no neighbour search is needed.
                Return OOCDrawFuncPropsA.OOCObjIDsNeighboursNoDispRep.Length > 0
            End Get
        End Property

        ''' <summary>
        ''' With On Error Resume Next active, a failure while building the label does not stop
        ''' execution; it only sets Err, which is checked right after. For example, Description
        ''' "Kanal" with a scale of 500 gives "Kanal (1:500)".
        ''' </summary>
        Public Overloads Sub CreateNode(ByRef Nodes As TreeNodeCollection, ByVal IncludeDrawFunctionProperties As Boolean)
            On Error Resume Next
            If pNode IsNot Nothing Then
                pNode = Nothing
            End If
            ' If OOCDispRep or its scale is Nothing, the label expression raises an error, and the
            ' Err check below discards the node instead of adding a half-built one.
            pNode = New TreeNode(Me.Description & " (1:" & Me.OOCDispRep.OOCDispScale("DispScale").ToString & ")")
            If Err.Number <> 0 Then
                pNode = Nothing
                MessageAdd("Failed to add node", "TORTERIO.OOC.OOCConfigData.OOCObjectDrawFunc.CreateNode", Err, MsgTypes.Err, False, Nothing)
            Else
                ' The Tag lets code handling a selected tree node get back to this drawing
                ' function.
                pNode.Tag = Me
                Nodes.Add(pNode)
            End If
            ' Turns the error handler off again, which also clears Err, so no error state reaches
            ' the caller.
            On Error GoTo 0
        End Sub

        ''' <summary>
        ''' Erstellt eine neue OOCObjectDrawFunc mit derselben Beschriftung (from OOCObjectDrawFunc)
        ''' </summary>
        ''' <param name="OOCObject">OOCObject, dem die neue OOCObjectDrawFunc zugewiesen wird</param>
        Public Function Clone(ByRef OOCObject As OOCObject, ByVal DestDrawFuncTypeStr As String) As OOCObjectDrawFunc
            ' MemberwiseClone makes a shallow copy, so every reference field still points at the
            ' original's objects until it is replaced below.
            Dim oNewOOCObjectDrawFunc As OOCObjectDrawFunc = MemberwiseClone()
            ' The shared NewID counter is decremented before use, so successive clones take
            ' successively lower IDs from it.
            NewID -= 1
            oNewOOCObjectDrawFunc.ID = NewID
            ' The copy is flagged as new and changed so that it is treated as unsaved data rather
            ' than as the original row.
            oNewOOCObjectDrawFunc.IsNew = True
            oNewOOCObjectDrawFunc.IsChanged = True
            ' Reassigning the owner moves the copy onto the target object. Without this it would
            ' still point at the source object because of the shallow copy.
            oNewOOCObjectDrawFunc.OOCObject = OOCObject
            ' Deep-copies the property object so the clone does not share it. Passing
            ' DestDrawFuncTypeStr lets the clone take a different drawing-function type than the
            ' source.
            oNewOOCObjectDrawFunc.OOCDrawFuncPropsA = Me.OOCDrawFuncPropsA.Clone(oNewOOCObjectDrawFunc, DestDrawFuncTypeStr)
            Return oNewOOCObjectDrawFunc
        End Function

        ''' <summary>
        ''' Baut ein Übersichtsstring für die OOCObjectDrawFunction auf und gibt diesen zurück
        ''' </summary>
        Public ReadOnly Property GridTxt() As String
            Get
                ' Builds one "ShortName:value" line per defined draw property whose value differs
                ' from a freshly constructed default instance. For example, a property with short
                ' name "LW" set to 0.5 against a default of 0 adds "LW:0.5".
                Dim oRes As String = ""
                ' This baseline instance is built with Nothing as its owning drawing function, and
                ' its values serve as the defaults for comparison.
                Dim ooDrawFuncPropsDEF As New OOCObjectDrawFuncPropA(Me.pOOCConfigData, Nothing)
                For Each DrawProp As OOCDefDrawProp In Me.pOOCConfigData.OOCDefDrawPropColl
                    ' Draw properties without a short name are skipped entirely, so they never
                    ' appear in the summary.
                    If DrawProp("NameShort").ToString.Length > 0 Then
                        Try
                            ' Finds the property of the same name by a case-insensitive
                            ' comparison. Any exception, for example GetValue returning Nothing
                            ' before ToString, is swallowed, and that property is left out of the
                            ' summary.
                            For Each p As System.Reflection.PropertyInfo In GetType(OOCObjectDrawFuncPropA).GetProperties
                                If p.Name.ToUpper = DrawProp("Name").ToString.ToUpper Then
                                    Dim tmpValDEF As String = p.GetValue(ooDrawFuncPropsDEF, Nothing).ToString
                                    ' Reads the backing field pDrawFuncPropsA directly, so no lazy
                                    ' initialisation happens here. If the field is Nothing, the
                                    ' resulting exception is caught and the property is skipped.
                                    Dim tmpVal As String = p.GetValue(Me.pDrawFuncPropsA, Nothing).ToString
                                    If tmpVal <> tmpValDEF Then
                                        oRes &= DrawProp("NameShort").ToString & ":" & tmpVal & vbCrLf
                                    End If
                                    ' Stops after the first matching reflected property, since
                                    ' names are unique per type.
                                    Exit For
                                End If
                            Next
                        Catch ex As Exception
                        End Try
                    End If
                Next
                ' When every value equals its default, or every comparison failed, the text
                ' becomes the fixed marker "<Default>" instead of an empty string.
                If oRes.Trim = "" Then
                    oRes = "<Default>"
                End If
                Return oRes
            End Get
        End Property


        ''' <summary>
        ''' wenn OOCDrawFuncPropsA Nothing ist, wird eine neue Instanz erzeugt.
        ''' </summary>
        Private Sub OOCDrawFuncPropsA_setInitialProps()
            ' An existing property object is kept, and only missing ones are created. Values from
            ' the child rows are then written over it, so stored settings override constructor
            ' defaults.
            If pDrawFuncPropsA Is Nothing Then
                pDrawFuncPropsA = New OOCObjectDrawFuncPropA(pOOCConfigData, Me)
            End If
            If Me.Row IsNot Nothing Then
                ' Child rows come through the DataSet relation named here. Each row supplies a
                ' property name and its value as a string, which setPropVal applies by name.
                Dim oChildRows() As DataRow = Me.Row.GetChildRows("OOCDrawFunctionsToDrawProperties")
                If oChildRows IsNot Nothing AndAlso oChildRows.Length > 0 Then
                    For Each DrawPropRow As DataRow In oChildRows
                        Me.pDrawFuncPropsA.setPropVal(DrawPropRow("OOCDef_DrawProp_Name").ToString, DrawPropRow("OOCODFP_Value").ToString)
                    Next
                End If
            End If
        End Sub

    End Class

    ''' <summary>
    ''' A display representation, meaning a named drawing setup tied to one display scale, that
    ''' drawing functions refer to. It caches the objects and themes that use it.
    ''' </summary>
    Public Class OOCDispRep
        Inherits OOCBaseClass

        ''' <summary>
        ''' Lazily filled cache of the objects that reference this representation, keyed by object
        ''' ID string. It is rebuilt only on the first read or when Reset is passed.
        ''' </summary>
        Private pOOCObjectsColl As Microsoft.VisualBasic.Collection
        ''' <summary>
        ''' Lazily filled cache of the distinct themes of the cached objects, keyed by theme ID
        ''' string.
        ''' </summary>
        Private pOOCThemesColl As Microsoft.VisualBasic.Collection
        Private pGroup As String = ""
        Private pSort As String = ""
        ''' <summary>
        ''' -1 is the starting value, before any scale ID has been assigned.
        ''' </summary>
        Private pDispScaleVID As Integer = -1
        Private pOOCDispScale As OOCDispScale
        Private pInclude3D As Boolean = True
        Private pIsActive As Boolean = True
        Private pIsForExchange As Boolean = False

        ''' <summary>
        ''' Lightweight constructor that only links the configuration. No row is read, so all
        ''' properties keep their field defaults.
        ''' </summary>
        Public Sub New(ByRef OOCConfigData As OOCConfigData)
            pOOCConfigData = OOCConfigData
        End Sub

        ''' <summary>
        ''' Loads the instance from a row of the OOCDisplayRepresentation table through the base
        ''' class. A failure is logged, and the object is returned in whatever state myNew left it.
        ''' </summary>
        Public Sub New(ByRef MetaConfig As TORTERIOTools.TORTERIOMeta.ConfigDB, ByRef OOCConfigData As OOCConfigData, ByVal Row As DataRow)
            Try
                MyBase.myNew(Me, "OOCConfig", "OOCDisplayRepresentation", MetaConfig, OOCConfigData, Row)
            Catch ex As Exception
                MessageAdd("Error creating OOCDispRep", "TORTERIO.OOC.OOCConfigData.OOCDispRep.New", ex, MsgTypes.Err, False, Nothing)
            End Try
        End Sub

        ''' <summary>
        ''' Releases the scale reference and both caches before base finalisation. Errors are
        ''' ignored so that cleanup always reaches MyBase.myFinalize.
        ''' </summary>
        Public Overloads Sub myFinalize()
            On Error Resume Next
            pOOCDispScale = Nothing
            If pOOCObjectsColl IsNot Nothing Then
                pOOCObjectsColl.Clear()
                pOOCObjectsColl = Nothing
            End If
            If pOOCThemesColl IsNot Nothing Then
                pOOCThemesColl.Clear()
                pOOCThemesColl = Nothing
            End If
            MyBase.myFinalize()
            On Error GoTo 0
        End Sub
#Region "PROPERTIES"
        <DisplayName("Group")> _
        <Description("Gruppe")> _
        <Category("Details")> _
        Public Property Group() As String
            Get
                Return pGroup
            End Get
            Set(ByVal value As String)
                pGroup = value
            End Set
        End Property


        <DisplayName("Sort")> _
        <Description("String für Sortierung in der Anzeige")> _
        <Category("Details")> _
        Public Property Sort() As String
            Get
                Return pSort
            End Get
            Set(ByVal value As String)
                pSort = value
            End Set
        End Property


        <DisplayName("DispScaleVID")> _
        <Description("DispScale (Verweis-ID), Verweis auf den Massstab, für welchen diese DisplayRepresentation ausgelegt ist")> _
        <Category("Details")> _
        Public Property DispScaleVID() As Integer
            Get
                Return pDispScaleVID
            End Get
            Set(ByVal value As Integer)
                ' The ID is always stored, but the scale object is replaced only when the
                ' collection holds that ID as a string key. Setting 3 with a key "3" present
                ' resolves the scale; setting an ID with no matching key leaves the previously
                ' resolved scale in place.
                pDispScaleVID = value
                If Me.OOCConfigData.OOCDispScaleColl.Contains(value.ToString) Then
                    pOOCDispScale = Me.OOCConfigData.OOCDispScaleColl(value.ToString)
                End If
            End Set
        End Property

        <DisplayName("DispScale")> _
        <Description("Massstab, für welchen diese DisplayRepresentation ausgelegt ist")> _
        <Category("Details")> _
        Public ReadOnly Property OOCDispScale() As OOCDispScale
            Get
                ' Has no setter; the only way this changes is by assigning DispScaleVID.
                Return pOOCDispScale
            End Get
        End Property

        <DisplayName("Include3D")> _
        <Description("Gibt an, ob 3D-DrawFunctions in dieser DisplayRepresentation mitgeführt werden sollen")> _
        <Category("Details")> _
        Public Property Include3D() As Boolean
            Get
                Return pInclude3D
            End Get
            Set(ByVal value As Boolean)
                pInclude3D = value
            End Set
        End Property

        <DisplayName("IsActive")> _
        <Description("Gibt an, ob diese DisplayRepresentation aktiviert (oder als gelöscht anzusehen) ist")> _
        <Category("Details")> _
        Public Property IsActive() As Boolean
            Get
                Return pIsActive
            End Get
            Set(ByVal value As Boolean)
                pIsActive = value
            End Set
        End Property

        <DisplayName("IsForExchange")> _
        <Description("Gibt an, ob diese DisplayRepresentation nur dem Datenaustausch (ShapeIn/-Out) dient")> _
        <Category("Details")> _
        Public Property IsForExchange() As Boolean
            Get
                Return pIsForExchange
            End Get
            Set(ByVal value As Boolean)
                pIsForExchange = value
            End Set
        End Property
#End Region

        ''' <summary>
        ''' gibt eine Collection mit den OOCObjects zurück welche diese OOCDispRep 'besitzen' (via OOCDrawFuncObjects!)
        ''' </summary>
        <System.Runtime.CompilerServices.IndexerName("OOCObjectsColl")> _
        <System.ComponentModel.Browsable(False)> _
        Public ReadOnly Property OOCObjectsColl(Optional ByVal Reset As Boolean = False) As Microsoft.VisualBasic.Collection
            Get
                ' Errors are suppressed for the whole getter. A failing Add, such as a duplicate
                ' key, is skipped silently and the current collection is still returned.
                On Error Resume Next
                ' Rebuilds when the cache has not been created yet or when the caller asks for it.
                ' Otherwise the cached collection is returned as is, even if drawing functions
                ' have since changed.
                If pOOCObjectsColl Is Nothing OrElse Reset Then
                    If pOOCObjectsColl Is Nothing Then
                        pOOCObjectsColl = New Microsoft.VisualBasic.Collection
                    Else
                        pOOCObjectsColl.Clear()
                    End If
                    If Me.pOOCConfigData.pOOCObjectColl IsNot Nothing Then
                        ' Scans every object in the configuration. An object is added as soon as
                        ' any one of its drawing functions refers to this representation, so each
                        ' object appears at most once.
                        For Each oOCObj As OOCObject In Me.pOOCConfigData.pOOCObjectColl
                            If oOCObj.OOCDrawFuncColl(False) IsNot Nothing Then
                                For Each oOCObjDrawFunc As OOCObjectDrawFunc In oOCObj.OOCDrawFuncColl(False)
                                    If oOCObjDrawFunc.OOCDispRep IsNot Nothing Then
                                        ' Matches by Equals, which for this class has no override
                                        ' shown, so a representation counts only when it is this
                                        ' very instance.
                                        If oOCObjDrawFunc.OOCDispRep.Equals(Me) Then
                                            pOOCObjectsColl.Add(oOCObj, oOCObj.ID.ToString)
                                            Exit For
                                        End If
                                    Else
                                        ' A drawing function with no representation is logged as a
                                        ' configuration error, and the scan continues with the
                                        ' next one.
                                        MessageAdd("Error reading OOC-Configuration for DrawFunc: " & oOCObjDrawFunc.ID.ToString & " " & oOCObjDrawFunc.Description, "TORTERIO.OOC.OOCConfig.OOCConfigData.OOCObjectsColl", Nothing, MsgTypes.Err, False, Nothing)
                                    End If
                                Next
                            End If
                        Next
                    End If
                End If
                ' Assigning to the property name sets the getter's return value, which is the
                ' shared cache instance, not a copy.
                OOCObjectsColl = pOOCObjectsColl
                On Error GoTo 0
            End Get
        End Property

        ''' <summary>
        ''' gibt eine Collection mit den OOCThemes zurück welche diese OOCDispRep 'besitzen' (via OOCDrawFuncObjects!)
        ''' </summary>
        <System.Runtime.CompilerServices.IndexerName("OOCThemesColl")> _
        <System.ComponentModel.Browsable(False)> _
        Public ReadOnly Property OOCThemesColl(Optional ByVal Reset As Boolean = False) As Microsoft.VisualBasic.Collection
            Get
                On Error Resume Next
                ' Reuses the same collection instance on reset, clearing it rather than replacing
                ' it, so references held by callers see the rebuilt contents.
                If pOOCThemesColl Is Nothing Or Reset Then
                    If pOOCThemesColl Is Nothing Then
                        pOOCThemesColl = New Microsoft.VisualBasic.Collection
                    Else
                        pOOCThemesColl.Clear()
                    End If
                    ' Passes Reset on, so a theme rebuild also forces the object cache to rebuild
                    ' first. The loop then reads the freshly built cache with False.
                    If Me.OOCObjectsColl(Reset).Count > 0 Then
                        For Each oOCObj As OOCObject In Me.OOCObjectsColl(False)
                            ' Objects without a theme are skipped, and the Contains check stops a
                            ' theme shared by several objects from being added twice.
                            If oOCObj.OOCTheme IsNot Nothing AndAlso Not pOOCThemesColl.Contains(oOCObj.OOCTheme.ID.ToString) Then
                                pOOCThemesColl.Add(oOCObj.OOCTheme, oOCObj.OOCTheme.ID.ToString)
                            End If
                        Next
                    End If
                End If
                OOCThemesColl = pOOCThemesColl
                On Error GoTo 0
            End Get
        End Property

        Public Overloads Function CreateNode(ByRef Nodes As TreeNodeCollection) As TreeNode
            On Error Resume Next
            If pNode IsNot Nothing Then
                pNode = Nothing
            End If
            ' The label is the name followed by the scale in brackets, for example "Plan (500)". A
            ' missing scale raises an error here that the Err check handles.
            pNode = New TreeNode(Name & " (" & Me.OOCDispScale("DispScale").ToString & ")")
            If Err.Number <> 0 Then
                pNode = Nothing
                MessageAdd("Failed to add node", "TORTERIO.OOC.OOCConfigData.OOCDispRep.CreateNode", Err, MsgTypes.Err, False, Nothing)
            Else
                pNode.Tag = Me
                Nodes.Add(pNode)
            End If
            On Error GoTo 0
            ' Returns the added node, or Nothing when building the label failed.
            Return pNode
        End Function

        ''' <summary>
        ''' A shallow copy only: ID, caches and scale reference are all shared with the original,
        ''' and nothing is marked as new.
        ''' </summary>
        Public Overloads Function Clone() As OOCDispRep
            Dim oNewOOCDispRep As OOCDispRep = MemberwiseClone()
            Return oNewOOCDispRep
        End Function

    End Class


    ''' <summary>
    ''' Klasse stellt alle Properties dar, die bei einer OOCObjectDrawFunc möglich
    ''' sind oder sein könnten
    ''' Wird als et von CustomProperties verwendet und von der TypeDescriptor-Klasse
    ''' für das PropertyGrid aufbereitet.
    ''' </summary>
    Partial Public Class OOCObjectDrawFuncPropA

        ''' <summary>
        ''' Schraffurstruktur
        ''' </summary>
        Private pAttFill As String

        ''' <summary>
        ''' Blockname 
        ''' </summary>
        Private pBlockName As String

        ''' <summary>
        ''' Blockskalierung in AUTOCAD
        ''' </summary>
        Private pBlockScale As Double

        ''' <summary>
        ''' Addative Formel um zB bei Attributgeneriertem Blockscaling die maximale Blockschalierung zu begrenzen
        ''' </summary>
        Private pBlockScaleAddFormula As String
        ''' <summary>
        ''' Used together with pBlockScaleAddFormula.
        ''' </summary>
        Private pBlockScaleAddAttScaleType As Int16
        ''' <summary>
        ''' Farbwert
        ''' </summary>
        Private pEntColor As Int16


        Private pEntLineType As String
        Private pEntLineTypeScale As Double
        Private pEntLineWeight As Double
        Private pEntTrueColor As Integer
        Private pEntVisible As Boolean
        Private pEntExplode As Boolean
        Private pExternalApp_ObjectTypeID As Int16

        ''' <summary>
        ''' für SYmbol-Anzahl in EinBlock nach einer Linie
        ''' </summary>
        Private pFollowLineCountB As Double

        ''' <summary>
        ''' Für SymbAbstand nach einer Linie
        ''' </summary>
        Private pFollowLineDistA As Double
        ''' <summary>
        ''' Für BlockAbstand  in AUTOCAD-Einheiten
        ''' </summary>
        Private pFollowLineDistB As Double
        ''' <summary>
        ''' Für BlockAbstand  in L/ H+ L,....
        ''' </summary>
        Private pFollowLineDistType As Int32
        Private pFollowLineDistType2MIN As Double
        Private pFollowLineSymbAlignment As Int16
        Private pFollowLineRotAddPerItem As Double
        Private pFollowLineDistStartEnd As Double

        Private pHatchPatternAngle As Double
        Private pHatchPatternName As String
        Private pHatchPatternScale As Double
        Private pLayerColor As Int16
        Private pLayerTrueColor As Integer
        Private pLayerLineType As String
        Private pLayerLineWeight As Double
        Private pLayerName As String
        Private pLayerPlotable As Boolean
        Private pOffsetDist As Double
        Private pOffsetDistIsAbsolute As Boolean
        Private pOffsetDistAttribute As String
        Private pPolyLineGen As Boolean
        Private pRotation As Double
        Private pTextHeight As Double
        Private pTextValue As String
        Private pTextHorizontalAlignment As String
        Private pTextVerticalAlignment As String
        Private pTextStyle As String
        Private pWidth As Double

        Private pAnnoLineDraw As Boolean
        Private pAnnoBlockNameA As String
        Private pAnnoBlockNameB As String
        Private pAnnoLineMinDist As Double
        Private pAnnoBlockScaleA As Double
        Private pAnnoBlockScaleB As Double
        Private pAnnoLineWeight As Double
        Private pAnnoLineToBorder As Boolean
        Private pAnnoLineToBorderThemeID As Int32
        Private pDispRepPreFunc As String

        '###Segment Change
        Private pSegHatchDist As Double
        Private pEntColor2 As Int16
        Private pEntTrueColor2 As Integer
        Private pEntColor3 As Int16
        Private pEntTrueColor3 As Integer
        Private pEntColor4 As Int16
        Private pEntTrueColor4 As Integer
        Private pHatchPatternAngle2 As Double
        Private pHatchPatternName2 As String
        Private pHatchPatternScale2 As Double
        Private pPLineWidth1 As Double
        Private pPLineWidth2 As Double
        Private pPLineDraw1 As Boolean
        Private pPLineDraw2 As Boolean

        Private pSegBaseThemeID As Integer
        Private pSegHatchDist2 As Double

        'Added for OOCToolsCoreDACH Rel. 02.12.00
        Private pSegAngle As String

        '###Segment Change
        Private pSegHatchVisible1 As Boolean
        Private pSegHatchVisible2 As Boolean

        '###3D
        Private p3DBaseHeightType As Short
        Private p3DBaseHeightAddValueStr As String
        Private p3DExtrusionHeightStr As String
        Private p3DBlockZScaleStr As String

        'OOCSortierung
        Private pDispOrder As Int32
        'Endvale Reihenfolge
        Private pDrawOrderFinal As Int16

        'Dissolve
        Private pDissolveObjIDs As String
        ''' <summary>
        ''' The same IDs as pDissolveObjIDs, held as a Hashtable.
        ''' </summary>
        Private pDissolveObjIDs_AsHashtable As System.Collections.Hashtable
        Private pDissolveName As String
        Private pDissolveIncludeAttNames As String
        Private pDissolveExludeAttNames As String

        'OOCObjNachbarn
        Private pOOCObjIDsNeighboursNoDispRep As String
        ''' <summary>
        ''' The same IDs as pOOCObjIDsNeighboursNoDispRep, held as a Hashtable.
        ''' </summary>
        Private pOOCObjIDsNeighboursNoDispRep_AsHashtable As System.Collections.Hashtable
        Private pOOCObjIDsNeighboursNoDispRep_AsHashtable2 As System.Collections.Hashtable

        'Added for OOCToolsCoreDACH Rel. 02.12.00

        'SymbAnVertexofLine()
        Private pSymbVertexStart_BlockName As String
        Private pSymbVertexStart_DistFromStart As Double '(Positiv von vorne weg, Negativ von hinter weg gezählt)
        Private pSymbVertexStart_AngleType As Integer
        Private pSymbVertexStart_Angle As Double
        Private pSymbVertexStart_Scale As Double
        Private pSymbVertexStart_SegMinSize As Double
        Private pSymbVertexStart_SegMinAngle As Double
        Private pSymbVertexStart_AddFilter As String
        Private pSymbVertexStart_SymbAlignment As Int16
        Private pSymbVertexEnd_BlockName As String
        Private pSymbVertexEnd_DistFromEnd As Double '(Positiv von vorne weg, Negativ von hinter weg gezählt)
        Private pSymbVertexEnd_AngleType As Integer
        Private pSymbVertexEnd_Angle As Double
        Private pSymbVertexEnd_Scale As Double
        Private pSymbVertexEnd_SegMinSize As Double
        Private pSymbVertexEnd_SegMinAngle As Double
        Private pSymbVertexEnd_AddFilter As String
        Private pSymbVertexEnd_SymbAlignment As Int16

        'ShapeExchange
        Private pShpExchange_ShapeFileName As String
        Private pShpIn_ObjectIdEval As String
        Private pShpIn_AttributesEval As String
        Private pShpOut_AttributesEval As String
        Private pShpIn_RotationEval As String
        Private pShpIn_DispAbsXEval As String
        Private pShpIn_DispAbsYEval As String
        Private pShpIn_DispAbs_AsAnnoPosition As Boolean
        Private pShpIn_AnnoDisplayScaleFilter As String
        Private pShpIn_AnnoScale As String

        Private pTextLesbar As Int32 'bei Höhe-negativ

        Private pDrawFilterEval As String

        'BlockDist (Dist aus previous item)
        Private pBlockDistStr As String
        'BlockDistVaria (varia dist from next item)
        Private pBlockDistVariaStr As String

        'BlockScaleVaria 
        Private pBlockScaleVariaStr As String

        'BlockRotationVaria
        Private pBlockRotationVariaStr As String

        'BlockDistIsAbsolute
        Private pBlockDistIsAbsolute As Boolean

        'DgmSplit
        Private pDgmDestName As String
        Private pMaterialName As String
        Private pDgmExpToFaces As Boolean
        Private pDgmRemoveInsideData As Boolean

        'DgmGrading
        Private pDgmGradingMaterialName As String
        Private pDgmGradingLayerName As String
        Private pDgmGradingNeigungStr As String
        Private pDgmGradingDestHeightStr As String
        Private pDgmGradingDestHeightType As String
        Private pDgmGradingType As String 'Max-/MinHeight, horizontal; Block bahn-vertikal
        Private pDgmMoveUpStr As String

        ''' <summary>
        ''' Configuration this property set belongs to.
        ''' </summary>
        Private pOOCConfigData As OOCConfigData

        ''' <summary>
        ''' Drawing function that owns this property set. The default baseline built in GridTxt is
        ''' constructed with Nothing here.
        ''' </summary>
        Private pOOCObjectDrawFunc As OOCObjectDrawFunc

    End Class
#End Region


End Class
End Namespace
