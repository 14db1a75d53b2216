' Looks up a property by its name and returns the current value of the matching private backing
' field of a drawing-function property object as a string, so callers can read any setting by name
' instead of through a typed member. A single Select Case does the lookup. Some fields are passed
' through unchanged, flag fields are written as the literals TRUE or FALSE, and the rest go
' through their own ToString. Option Strict Off lets the Object returned by IIf be assigned to the
' String result without an explicit conversion. A name that no case matches yields an empty
' string, and the function only reads fields, never writes them.
Option Strict Off
Option Explicit On


Namespace OOCConfig
Partial Public Class OOCConfigData

#Region "ITM IGC SubClass zu OOCObjDrawFuncA"
    Partial Public Class OOCObjectDrawFuncPropA

#Region "Function PropValStr"
        '*****************************************************************************
        '* Methode   : function getPropValStr() 
        '* Parameter : PropName 
        '* Aufgabe   : liefert den Wert der benannten Prop als String
        '*****************************************************************************
        Public Function getPropValStr(ByVal PropName As String) As String
            ' Starts as an empty string, so an unknown or misspelled property name falls through
            ' the Select without touching it and the caller gets an empty string back.
            Dim cRet As String = ""
            ' Each Case label is matched against the exact text of PropName, so under the default
            ' Option Compare Binary a name such as layername finds no case and returns the empty
            ' string. Each name appears in one case only, so the order of the cases does not
            ' change which field is read.
            Select Case PropName
                ' Fields assigned without ToString are handed over as they are. If such a String
                ' field holds Nothing, the function returns Nothing rather than the empty string
                ' set above.
                Case "AttFill" : cRet = pAttFill
                Case "BlockName" : cRet = pBlockName
                ' ToString without a format argument uses the current culture for numeric fields.
                ' A Double scale of 1.5 therefore comes back as 1,5 where the decimal separator is
                ' a comma, and code that parses these strings back must use the same culture.
                Case "BlockScale" : cRet = pBlockScale.ToString
                Case "BlockScaleAddFormula" : cRet = pBlockScaleAddFormula.ToString
                Case "BlockScaleAddAttScaleType" : cRet = pBlockScaleAddAttScaleType.ToString
                Case "EntColor" : cRet = pEntColor.ToString
                Case "EntLineType" : cRet = pEntLineType
                Case "EntLineTypeScale" : cRet = pEntLineTypeScale.ToString
                Case "EntLineWeight" : cRet = pEntLineWeight.ToString
                Case "EntTrueColor" : cRet = pEntTrueColor.ToString
                ' IIf evaluates to an Object holding either TRUE or FALSE in upper case, whereas
                ' Boolean.ToString would give True or False. So only the cases written with IIf
                ' produce this upper-case form.
                Case "EntVisible" : cRet = IIf(pEntVisible, "TRUE", "FALSE")
                Case "EntExplode" : cRet = IIf(pEntExplode, "TRUE", "FALSE")

                Case "ExternalApp_ObjectTypeID" : cRet = pExternalApp_ObjectTypeID.ToString

                Case "FollowLineCountB" : cRet = pFollowLineCountB.ToString
                Case "FollowLineDistA" : cRet = pFollowLineDistA.ToString
                Case "FollowLineDistB" : cRet = pFollowLineDistB.ToString
                Case "FollowLineDistType" : cRet = pFollowLineDistType.ToString
                Case "FollowLineDistType2MIN" : cRet = pFollowLineDistType2MIN.ToString
                Case "FollowLineSymbAlignment" : cRet = pFollowLineSymbAlignment.ToString
                Case "FollowLineRotAddPerItem" : cRet = pFollowLineRotAddPerItem.ToString
                Case "FollowLineDistStartEnd" : cRet = pFollowLineDistStartEnd.ToString
                Case "HatchPatternAngle" : cRet = pHatchPatternAngle.ToString
                Case "HatchPatternName" : cRet = pHatchPatternName
                Case "HatchPatternScale" : cRet = pHatchPatternScale.ToString
                Case "LayerColor" : cRet = pLayerColor.ToString
                Case "LayerTrueColor" : cRet = pLayerTrueColor.ToString
                Case "LayerLineType" : cRet = pLayerLineType
                Case "LayerLineWeight" : cRet = pLayerLineWeight.ToString
                Case "LayerName" : cRet = pLayerName
                Case "LayerPlotable" : cRet = IIf(pLayerPlotable, "TRUE", "FALSE")

                Case "OffsetDist" : cRet = pOffsetDist.ToString
                Case "OffsetDistIsAbsolute" : cRet = IIf(pOffsetDistIsAbsolute, "TRUE", "FALSE")
                Case "OffsetDistAttribute" : cRet = pOffsetDistAttribute
                Case "PolyLineGen" : cRet = IIf(pPolyLineGen, "TRUE", "FALSE")
                Case "Rotation" : cRet = pRotation.ToString
                Case "TextHeight" : cRet = pTextHeight.ToString
                Case "TextValue" : cRet = pTextValue
                Case "TextHorizontalAlignment" : cRet = pTextHorizontalAlignment
                Case "TextVerticalAlignment" : cRet = pTextVerticalAlignment
                Case "TextStyle" : cRet = pTextStyle
                Case "Width" : cRet = pWidth.ToString

                Case "AnnoLineDraw" : cRet = IIf(pAnnoLineDraw, "TRUE", "FALSE")
                Case "AnnoBlockNameA" : cRet = pAnnoBlockNameA
                Case "AnnoBlockNameB" : cRet = pAnnoBlockNameB
                Case "AnnoLineMinDist" : cRet = pAnnoLineMinDist.ToString
                Case "AnnoBlockScaleA" : cRet = pAnnoBlockScaleA.ToString
                Case "AnnoBlockScaleB" : cRet = pAnnoBlockScaleB.ToString
                Case "AnnoLineWeight" : cRet = pAnnoLineWeight.ToString
                Case "AnnoLineToBorder" : cRet = IIf(pAnnoLineToBorder, "TRUE", "FALSE")
                Case "AnnoLineToBorderThemeID" : cRet = pAnnoLineToBorderThemeID.ToString

                Case "DispRepPreFunc" : cRet = pDispRepPreFunc

                Case "SegHatchDist" : cRet = pSegHatchDist.ToString
                Case "SegBaseThemeID" : cRet = pSegBaseThemeID.ToString
                Case "SegHatchDist2" : cRet = pSegHatchDist2.ToString
                Case "SegAngle" : cRet = pSegAngle.ToString

                ' The numbered variants 2 to 4 of colour, true colour and transparency each have
                ' their own field and their own case. Reading the base name, such as EntColor,
                ' never returns a numbered variant.
                Case "EntColor2" : cRet = pEntColor2.ToString
                Case "EntTrueColor2" : cRet = pEntTrueColor2.ToString
                Case "EntColor3" : cRet = pEntColor3.ToString
                Case "EntTrueColor3" : cRet = pEntTrueColor3.ToString
                Case "EntColor4" : cRet = pEntColor4.ToString
                Case "EntTrueColor4" : cRet = pEntTrueColor4.ToString
                Case "HatchPatternAngle2" : cRet = pHatchPatternAngle2.ToString
                Case "HatchPatternName2" : cRet = pHatchPatternName2
                Case "HatchPatternScale2" : cRet = pHatchPatternScale2.ToString

                Case "PLineWidth1" : cRet = pPLineWidth1.ToString
                Case "PLineWidth2" : cRet = pPLineWidth2.ToString
                Case "PLineDraw1" : cRet = IIf(pPLineDraw1, "TRUE", "FALSE")
                Case "PLineDraw2" : cRet = IIf(pPLineDraw2, "TRUE", "FALSE")
                Case "SegHatchVisible1" : cRet = IIf(pSegHatchVisible1, "TRUE", "FALSE")
                Case "SegHatchVisible2" : cRet = IIf(pSegHatchVisible2, "TRUE", "FALSE")

                ' The key starts with ThreeD while the field starts with 3D, because a Visual
                ' Basic identifier cannot begin with a digit. Callers must pass the ThreeD
                ' spelling.
                Case "ThreeDBaseHeightType" : cRet = p3DBaseHeightType.ToString
                Case "ThreeDBaseHeightAddValueStr" : cRet = p3DBaseHeightAddValueStr
                Case "ThreeDExtrusionHeightStr" : cRet = p3DExtrusionHeightStr
                Case "ThreeDBlockZScaleStr" : cRet = p3DBlockZScaleStr

                Case "DispOrder" : cRet = pDispOrder.ToString
                Case "DrawOrderFinal" : cRet = pDrawOrderFinal.ToString
                ' The key and the field differ here: DissolveOOCObjIDs reads pDissolveObjIDs. It
                ' is the key text, not the field name, that a caller passes.
                Case "DissolveOOCObjIDs" : cRet = pDissolveObjIDs
                Case "DissolveName" : cRet = pDissolveName
                Case "DissolveIncludeAttNames" : cRet = pDissolveIncludeAttNames
                ' The key must be passed exactly as written here, DissolveExludeAttNames, to reach
                ' this field; any other spelling falls through to the empty string.
                Case "DissolveExludeAttNames" : cRet = pDissolveExludeAttNames
                Case "OOCObjIDsNeighboursNoDispRep" : cRet = pOOCObjIDsNeighboursNoDispRep

                Case "ShpExchange_ShapeFileName" : cRet = pShpExchange_ShapeFileName

                Case "ShpIn_ObjectIdEval" : cRet = pShpIn_ObjectIdEval
                Case "ShpIn_AttributesEval" : cRet = pShpIn_AttributesEval
                Case "ShpOut_AttributesEval" : cRet = pShpOut_AttributesEval
                Case "ShpIn_RotationEval" : cRet = pShpIn_RotationEval
                Case "ShpIn_DispAbsXEval" : cRet = pShpIn_DispAbsXEval
                Case "ShpIn_DispAbsYEval" : cRet = pShpIn_DispAbsYEval
                ' Unlike the neighbouring Shp entries, which return their fields directly, this
                ' case and the next apply ToString, so their text is whatever their field type
                ' produces.
                Case "ShpIn_DispAbs_AsAnnoPosition" : cRet = pShpIn_DispAbs_AsAnnoPosition.ToString
                Case "ShpIn_AnnoDisplayScaleFilter" : cRet = pShpIn_AnnoDisplayScaleFilter.ToString
                Case "ShpIn_AnnoScale" : cRet = pShpIn_AnnoScale

                Case "TextLesbar" : cRet = pTextLesbar.ToString
                Case "DrawFilterEval" : cRet = pDrawFilterEval

                ' The start and end vertex symbol groups mirror each other case for case. The
                ' start group reads DistFromStart where the end group reads DistFromEnd, so each
                ' setting in one group has its counterpart name in the other.
                Case "SymbVertexStart_BlockName" : cRet = pSymbVertexStart_BlockName
                Case "SymbVertexStart_DistFromStart" : cRet = pSymbVertexStart_DistFromStart.ToString
                Case "SymbVertexStart_AngleType" : cRet = pSymbVertexStart_AngleType.ToString
                Case "SymbVertexStart_Angle" : cRet = pSymbVertexStart_Angle.ToString
                Case "SymbVertexStart_Scale" : cRet = pSymbVertexStart_Scale.ToString
                Case "SymbVertexStart_SegMinSize" : cRet = pSymbVertexStart_SegMinSize.ToString
                Case "SymbVertexStart_SegMinAngle" : cRet = pSymbVertexStart_SegMinAngle.ToString
                Case "SymbVertexStart_AddFilter" : cRet = pSymbVertexStart_AddFilter
                Case "SymbVertexStart_SymbAlignment" : cRet = pSymbVertexStart_SymbAlignment.ToString

                Case "SymbVertexEnd_BlockName" : cRet = pSymbVertexEnd_BlockName
                Case "SymbVertexEnd_DistFromEnd" : cRet = pSymbVertexEnd_DistFromEnd.ToString
                Case "SymbVertexEnd_AngleType" : cRet = pSymbVertexEnd_AngleType.ToString
                Case "SymbVertexEnd_Angle" : cRet = pSymbVertexEnd_Angle.ToString
                Case "SymbVertexEnd_Scale" : cRet = pSymbVertexEnd_Scale.ToString
                Case "SymbVertexEnd_SegMinSize" : cRet = pSymbVertexEnd_SegMinSize.ToString
                Case "SymbVertexEnd_SegMinAngle" : cRet = pSymbVertexEnd_SegMinAngle.ToString
                Case "SymbVertexEnd_AddFilter" : cRet = pSymbVertexEnd_AddFilter
                Case "SymbVertexEnd_SymbAlignment" : cRet = pSymbVertexEnd_SymbAlignment.ToString

                Case "BlockDistStr" : cRet = pBlockDistStr
                Case "BlockDistVariaStr" : cRet = pBlockDistVariaStr
                Case "BlockScaleVariaStr" : cRet = pBlockScaleVariaStr
                Case "BlockRotationVariaStr" : cRet = pBlockRotationVariaStr
                ' Unlike the IIf flag cases above, this entry calls ToString on its field. Its
                ' text is whatever that field type's ToString returns rather than the fixed TRUE
                ' or FALSE literals, and the same holds for DgmExpToFaces, DgmRemoveInsideData and
                ' FillFromSubObjects below.
                Case "BlockDistIsAbsolute" : cRet = pBlockDistIsAbsolute.ToString

                Case "DgmDestName" : cRet = pDgmDestName
                Case "MaterialName" : cRet = pMaterialName
                Case "DgmExpToFaces" : cRet = pDgmExpToFaces.ToString
                Case "DgmRemoveInsideData" : cRet = pDgmRemoveInsideData.ToString
                Case "DgmGradingMaterialName" : cRet = pDgmGradingMaterialName
                Case "DgmGradingLayerName" : cRet = pDgmGradingLayerName
                Case "DgmGradingNeigungStr" : cRet = pDgmGradingNeigungStr
                Case "DgmGradingDestHeightStr" : cRet = pDgmGradingDestHeightStr
                Case "DgmGradingDestHeightType" : cRet = pDgmGradingDestHeightType
                Case "DgmGradingType" : cRet = pDgmGradingType
                Case "DgmMoveUpStr" : cRet = pDgmMoveUpStr

                Case "FillFromSubObjects" : cRet = pFillFromSubObjects.ToString

                Case "GlobalScaleAttribute_Multiplicator" : cRet = pGlobalScaleAttribute_Multiplicator

                Case "WidthMultiplyFormula" : cRet = pWidthMultiplyFormula


                Case "BackGroundBlockName" : cRet = pBackGroundBlockName
                ' Only the distance of the background block goes through ToString; its block name,
                ' like the other block names, is returned unchanged.
                Case "BackGroundBlockDist" : cRet = pBackGroundBlockDist.ToString

                    'Sonderattribute für die Modifikationsfilter
                    'HatchScaleMultiplierAtt
                Case "HatchScaleMultiplierAtt" : cRet = pHatchScaleMultiplierAtt

                    'LTypeScaleMultiplierAtt
                Case "LTypeScaleMultiplierAtt" : cRet = pLTypeScaleMultiplierAtt

                    'TxtBorderScaleMultiplierAtt
                Case "TxtBorderScaleMultiplierAtt" : cRet = pTxtBorderScaleMultiplierAtt

                    'HatchAngleAdditiveAtt
                Case "HatchAngleAdditiveAtt" : cRet = pHatchAngleAdditiveAtt

                    'LineMultiplierAtt
                Case "SegHatchDistAMultiplierAtt" : cRet = pSegHatchDistAMultiplierAtt
                ' The multiplier and additive attribute entries, from HatchScaleMultiplierAtt down
                ' to BlockRotAdditiveAtt, all return their fields without ToString. Whatever text
                ' those fields hold reaches the caller unaltered.
                Case "SegHatchDistBMultiplierAtt" : cRet = pSegHatchDistBMultiplierAtt
                Case "FollowLineDistAMultiplierAtt" : cRet = pFollowLineDistAMultiplierAtt
                Case "FollowLineDistBMultiplierAtt" : cRet = pFollowLineDistBMultiplierAtt

                    'BlockRotAdditiveAtt
                Case "BlockRotAdditiveAtt" : cRet = pBlockRotAdditiveAtt

                ' The four entity transparency values and the layer transparency go through
                ' ToString like the colours above, so any numeric ones follow the same
                ' current-culture formatting.
                Case "EntTransparency" : cRet = pEntTransparency.ToString
                Case "EntTransparency2" : cRet = pEntTransparency2.ToString
                Case "EntTransparency3" : cRet = pEntTransparency3.ToString
                Case "EntTransparency4" : cRet = pEntTransparency4.ToString
                Case "LayerTransparency" : cRet = pLayerTransparency.ToString

            End Select

            ' There is one exit point. The result is either the text of the matched field or, when
            ' no case matched, the initial empty string.
            Return cRet
        End Function
#End Region
    End Class
#End Region

End Class
End Namespace
