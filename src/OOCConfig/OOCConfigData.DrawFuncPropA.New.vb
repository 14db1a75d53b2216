' Sets up a draw-function property object that belongs to a configuration and one of its draw
' functions, and later releases those links. The constructor first stores the owning configuration
' data and draw function. It then gives every setting a starting value: block, color, line type,
' hatch, layer, text, annotation, segment hatch, 3D, terrain, shape-exchange and vertex-symbol
' settings. myFinalize is called by hand when the object is no longer needed. It drops the parent
' links and the dissolve hashtable so they are no longer held.
Option Explicit On

Imports System.Windows


Namespace OOCConfig

Partial Public Class OOCConfigData


    Partial Public Class OOCObjectDrawFuncPropA
#Region "Deklarationen"

        ''' <summary>
        ''' These fields get their defaults twice: once from these initializers, and again at the
        ''' end of the constructor. A default changed in only one place is overwritten or hidden by
        ''' the other.
        ''' </summary>
        Private pFillFromSubObjects As Boolean = True

        'Sonderfall
        Private pGlobalScaleAttribute_Multiplicator As String = ""
        Private pWidthMultiplyFormula As String = ""
        Private pBackGroundBlockName As String = ""
        Private pBackGroundBlockDist As Double = 0
        Private pHatchScaleMultiplierAtt As String = ""
        Private pLTypeScaleMultiplierAtt As String = ""
        Private pTxtBorderScaleMultiplierAtt As String = ""

        ''' <summary>
        ''' All six attribute-name settings start empty and are reset to empty in the constructor.
        ''' </summary>
        Private pHatchAngleAdditiveAtt As String = "" '12091
        Private pSegHatchDistAMultiplierAtt As String = "" '12071
        Private pSegHatchDistBMultiplierAtt As String = "" '12072
        Private pFollowLineDistAMultiplierAtt As String = "" '12071
        Private pFollowLineDistBMultiplierAtt As String = "" '12072
        Private pBlockRotAdditiveAtt As String = "" '17015

        ''' <summary>
        ''' The four entity transparency settings share 256 as their start value. Layer transparency
        ''' starts at 0. The constructor repeats these values.
        ''' </summary>
        Private pEntTransparency As Short = 256
        Private pEntTransparency2 As Short = 256
        Private pEntTransparency3 As Short = 256
        Private pEntTransparency4 As Short = 256
        Private pLayerTransparency As Short = 0

#End Region

#Region "New, Finalize, ..."
        ''' <summary>
        ''' The parameters are ByRef but only read here. The fields keep references to the caller's
        ''' configuration object and draw function, not copies. They are assigned before any
        ''' default, so later members can reach the owners.
        ''' </summary>
        Public Sub New(ByRef OOCConfigData As OOCConfigData, ByRef DrawFunc As TORTERIO.OOC.OOCConfig.OOCConfigData.OOCObjectDrawFunc)
            pOOCConfigData = OOCConfigData
            pOOCObjectDrawFunc = DrawFunc

            pAttFill = ""
            pBlockName = ""
            pBlockScale = 1
            pBlockScaleAddFormula = ""
            pBlockScaleAddAttScaleType = 0
            ' Entity color, true color and line weight all start at -1. This is the same start
            ' value given to the second, third and fourth color pairs below, so new color slots
            ' should follow it.
            pEntColor = -1 'F201
            pEntTrueColor = -1
            pEntLineType = ""
            pEntLineTypeScale = 0
            pEntLineWeight = -1
            pEntVisible = True
            pEntExplode = False

            '5 UNBOUND FOLLOW LINE
            pExternalApp_ObjectTypeID = -1
            ' The count and both distances start at -1, not at the 0 that the trailing notes
            ' describe, so neither note's case is the default.
            pFollowLineCountB = -1  '0=soviele wie reinpassen (Abstand_A)
            pFollowLineDistA = -1  '0 = KeinAbstand vom Rand
            pFollowLineDistB = -1
            pFollowLineDistType = 1
            pFollowLineDistType2MIN = 0
            pFollowLineSymbAlignment = -1 ' 0=bottom aligned... 1=centered, das Symbol wird erst nach dem Explodieren ausgerichtet, sodass nicht alle Objekte nebeneinander sind
            pFollowLineRotAddPerItem = 0
            pFollowLineDistStartEnd = 0


            pHatchPatternAngle = 0
            pHatchPatternName = "SOLID"
            pHatchPatternScale = 1

            pLayerColor = 7
            pLayerTrueColor = -1
            pLayerLineType = "Continuous"
            pLayerLineWeight = 0.18
            pLayerName = "0"
            pLayerPlotable = True

            pOffsetDist = 0
            pOffsetDistIsAbsolute = False
            pOffsetDistAttribute = ""

            pPolyLineGen = True
            pWidth = 0
            pRotation = 0
            pTextHeight = 0
            pTextValue = ""
            ' Text alignments are kept as words such as "Mitte", not as numbers. Any code that
            ' compares them must use the same spelling.
            pTextHorizontalAlignment = "Mitte"
            pTextVerticalAlignment = "Mitte"
            pTextStyle = "Standard"

            '12 Veränderung COnfigWindow
            pAnnoLineDraw = True '14
            pAnnoBlockNameA = "" '15
            pAnnoBlockNameB = "" '24
            pAnnoLineMinDist = 0 '16
            pAnnoBlockScaleA = 1 '17
            pAnnoBlockScaleB = 1 '25
            pAnnoLineWeight = -1 '18
            pAnnoLineToBorder = False '19
            pAnnoLineToBorderThemeID = 0 '20

            pDispRepPreFunc = "" '21

            pSegHatchDist = 8 '28
            pEntColor2 = -1 ' Entity Color Hatch Linie 129
            pEntTrueColor2 = -1 ' Entity Color Hatch Linie 129
            pEntColor3 = -1 ' Entity Color Hatch 130
            pEntTrueColor3 = -1 ' Entity Color Hatch 130
            pEntColor4 = -1 ' Entity Color Text 131
            pEntTrueColor4 = -1 ' Entity Color Text 131

            pHatchPatternAngle2 = 0 '36
            pHatchPatternName2 = "SOLID" 'Muster 38
            pHatchPatternScale2 = 1
            pPLineWidth1 = 0 '40
            pPLineWidth2 = 0 '41
            pPLineDraw1 = True '42
            pPLineDraw2 = True '43   

            pSegBaseThemeID = -1 '37
            pSegHatchDist2 = 8 '36
            ' The segment angle is held as text, like the 3D heights, block distance and variation
            ' values and terrain settings below. Their defaults ("0", "1.0", "0.0") use a period
            ' as the decimal mark.
            pSegAngle = "0" '44 
            pSegHatchVisible1 = True '46
            pSegHatchVisible2 = True '47

            '8 UNBOUND 3D OBJECTS
            p3DBaseHeightType = 0
            p3DBaseHeightAddValueStr = "0"
            p3DExtrusionHeightStr = "0"
            p3DBlockZScaleStr = ""

            pDispOrder = 0
            ' Display order starts at 0 and final draw order at 50. These are two separate
            ' settings with different starting values.
            pDrawOrderFinal = 50

            pDissolveObjIDs = ""
            pDissolveName = ""
            pDissolveIncludeAttNames = ""
            pDissolveExludeAttNames = ""

            pOOCObjIDsNeighboursNoDispRep = ""

            pShpExchange_ShapeFileName = ""
            pShpIn_ObjectIdEval = ""
            pShpIn_AttributesEval = ""
            pShpOut_AttributesEval = ""
            pShpIn_RotationEval = ""
            pShpIn_DispAbsXEval = ""
            pShpIn_DispAbsYEval = ""
            pShpIn_DispAbs_AsAnnoPosition = False
            pShpIn_AnnoDisplayScaleFilter = ""
            pShpIn_AnnoScale = ""
            pTextLesbar = 0

            pDrawFilterEval = ""


            pSymbVertexStart_BlockName = ""
            pSymbVertexStart_DistFromStart = 0
            pSymbVertexStart_AngleType = 0
            pSymbVertexStart_Angle = 0
            pSymbVertexStart_Scale = 1
            pSymbVertexStart_SegMinSize = 0
            pSymbVertexStart_SegMinAngle = 0
            pSymbVertexStart_AddFilter = ""

            pSymbVertexEnd_BlockName = ""
            pSymbVertexEnd_DistFromEnd = 0
            pSymbVertexEnd_AngleType = 0
            pSymbVertexEnd_Angle = 0
            pSymbVertexEnd_Scale = 1
            pSymbVertexEnd_SegMinSize = 0
            pSymbVertexEnd_SegMinAngle = 0
            pSymbVertexEnd_AddFilter = ""

            pBlockDistStr = "0"
            pBlockDistVariaStr = "0"
            pBlockScaleVariaStr = "0"
            pBlockRotationVariaStr = "0"

            'Bei Block erzeugung 2. Punkt Entfernung statt Blocklänge
            pBlockDistIsAbsolute = False

            pDgmDestName = ""
            pMaterialName = ""
            pDgmExpToFaces = False
            pDgmRemoveInsideData = False

            pDgmGradingMaterialName = ""
            pDgmGradingLayerName = "0"
            pDgmGradingNeigungStr = "1.0"
            pDgmGradingDestHeightStr = "0.0"
            pDgmGradingDestHeightType = "Absolut"
            pDgmGradingType = "Standard"

            pDgmMoveUpStr = "0.0"

            ' This block reassigns the same values as the field initializers. Initializers run
            ' before the constructor body, so the values set here are the ones that remain.
            pFillFromSubObjects = True
            pGlobalScaleAttribute_Multiplicator = ""
            pWidthMultiplyFormula = ""
            pBackGroundBlockName = ""
            pBackGroundBlockDist = 0
            pHatchScaleMultiplierAtt = ""
            pLTypeScaleMultiplierAtt = ""
            pTxtBorderScaleMultiplierAtt = ""
            pHatchAngleAdditiveAtt = ""
            pSegHatchDistAMultiplierAtt = ""
            pSegHatchDistBMultiplierAtt = ""
            pFollowLineDistAMultiplierAtt = ""
            pFollowLineDistBMultiplierAtt = ""
            pBlockRotAdditiveAtt = ""
            pEntTransparency = 256
            pEntTransparency2 = 256
            pEntTransparency3 = 256
            pEntTransparency4 = 256
            pLayerTransparency = 0

        End Sub
        ''' <summary>
        ''' Unlike Finalize, this runs only when a caller invokes it. Afterwards the parent
        ''' configuration and draw function are Nothing, so any member that reaches through them
        ''' fails.
        ''' </summary>
        Public Sub myFinalize()
            pDissolveObjIDs_AsHashtable = Nothing
            ' This resets the neighbour ID string to Nothing, not to "". Code that reads it after
            ' cleanup gets Nothing, not an empty string.
            pOOCObjIDsNeighboursNoDispRep = Nothing
            pOOCObjectDrawFunc = Nothing
            pOOCConfigData = Nothing
        End Sub
#End Region

    End Class

End Class

End Namespace
