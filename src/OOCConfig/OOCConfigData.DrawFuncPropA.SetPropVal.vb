
Namespace OOCConfig
Partial Public Class OOCConfigData


#Region "OOCObjectDrawFuncPropA"


    Partial Public Class OOCObjectDrawFuncPropA


#Region "Update"

        ''' <summary>updates a property</summary>
        ''' <param name="PropName">the name of the property</param>
        ''' <param name="ValStr">the value to set as string</param>
        Public Sub setPropVal(ByVal PropName As String, ByVal ValStr As String)
            ' Property names are matched against the exact key strings in the stored settings. A
            ' name with no matching Case leaves every field unchanged and raises no error.
            ' Renaming a Case stops existing settings from loading into that field. A Nothing
            ' ValStr throws in every branch that calls a string method on it, but the plain text
            ' branches store it as it is.
            Select Case PropName
                ' getPropValStr hands pAttFill back unchanged, so each round trip collapses quotes
                ' once more: a stored a""""b becomes a""b, reads back as a""b, and if set again
                ' becomes a"b.
                Case "AttFill"
                    ' Each pair of doubled quotes collapses to one, so a stored value a""b becomes
                    ' a"b, and a run of four quotes becomes two. Single quotes are left as they
                    ' are.
                    If ValStr.Contains("""""") Then
                        pAttFill = ValStr.Replace("""""", """")
                    Else
                        pAttFill = ValStr
                    End If

                ' Plain text branches such as this one keep ValStr exactly as given, with blanks,
                ' case and empty text. An empty string replaces the previous name instead of being
                ' ignored.
                Case "BlockName"
                    pBlockName = ValStr
                ' getPropValStr writes this field with ToString, which gives "1,5" under a comma
                ' culture. Swapping the comma here reads that text back as 1.5, so a get and set
                ' pair agrees in either culture.
                Case "BlockScale"
                    ' Val always reads "." as the decimal point, whatever the Windows culture, so
                    ' the comma is swapped first: "1,5" becomes 1.5. Val reads only the leading
                    ' number, skips blanks and returns 0 for empty or non-numeric text, so "2.5mm"
                    ' gives 2.5, "1 000" gives 1000 and "abc" gives 0 without an error. A value
                    ' with both separators, such as "1,234.5", becomes "1.234.5" and reads as
                    ' 1.234. The same rules apply to every numeric branch below that swaps the
                    ' comma.
                    pBlockScale = Val(ValStr.Replace(",", "."))
                Case "BlockScaleAddFormula"
                    pBlockScaleAddFormula = ValStr
                Case "BlockScaleAddAttScaleType"
                    ' Text that is not a number, such as a name, gives 0 here without an error,
                    ' because Val stops at the first character it cannot read.
                    pBlockScaleAddAttScaleType = Val(ValStr.Replace(",", "."))

                ' Val also reads the &H and &O prefixes, so "&HFF" gives 255. "-1" reads back as
                ' -1, which restores the constructor's default that is kept apart from any colour
                ' set later.
                Case "EntColor"
                    pEntColor = Val(ValStr.Replace(",", "."))
                Case "EntLineType"
                    pEntLineType = ValStr
                Case "EntLineTypeScale"
                    pEntLineTypeScale = Val(ValStr.Replace(",", "."))
                ' "-1" restores the constructor default for the entity line weight. The layer line
                ' weight has its own branch and starts at 0.18 instead.
                Case "EntLineWeight"
                    pEntLineWeight = Val(ValStr.Replace(",", "."))
                Case "EntTrueColor"
                    pEntTrueColor = Val(ValStr.Replace(",", "."))
                ' This accepts both forms that getPropValStr produces: "TRUE"/"FALSE" from its IIf
                ' entries and "True"/"False" from Boolean.ToString. Both end up as 1 or 0 after
                ' upper-casing.
                Case "EntVisible"
                    ' Upper-casing first makes true, True and TRUE all map to 1. Any nonzero
                    ' number counts as set, so "-1" and "2" give True, while empty or unrecognised
                    ' text such as "yes" gives False. The comma is not swapped here, so "0,5"
                    ' reads as 0 and gives False, whereas "0.5" gives True. The same rule applies
                    ' to every flag branch below.
                    pEntVisible = (Val(Replace(Replace(ValStr.ToUpper, "TRUE", "1"), "FALSE", "0")) <> 0)
                Case "EntExplode"
                    pEntExplode = (Val(Replace(Replace(ValStr.ToUpper, "TRUE", "1"), "FALSE", "0")) <> 0)

                ' The constructor default is -1, and the text "-1" gives that value back. Empty
                ' text gives 0 instead.
                Case "ExternalApp_ObjectTypeID"
                    pExternalApp_ObjectTypeID = Val(ValStr.Replace(",", "."))


                ' The constructor comment gives 0 the meaning "as many as fit". Val turns empty or
                ' unreadable text into 0, so such a value selects that mode rather than the -1
                ' default.
                Case "FollowLineCountB"
                    pFollowLineCountB = Val(ValStr.Replace(",", "."))

                ' Likewise 0 means no distance from the edge. An empty value therefore lands on 0,
                ' not on the -1 default.
                Case "FollowLineDistA"
                    pFollowLineDistA = Val(ValStr.Replace(",", "."))
                Case "FollowLineDistB"
                    pFollowLineDistB = Val(ValStr.Replace(",", "."))
                ' Unreadable text gives 0 here, not the constructor default of 1. A caller that
                ' wants the default back must pass "1".
                Case "FollowLineDistType"
                    pFollowLineDistType = Val(ValStr.Replace(",", "."))
                Case "FollowLineDistType2MIN"
                    pFollowLineDistType2MIN = Val(ValStr.Replace(",", "."))
                ' Only 0 and 1 are listed alignments in the constructor comment, and -1 is the
                ' default. Nothing here checks the range, so "5" is stored as 5.
                Case "FollowLineSymbAlignment"
                    pFollowLineSymbAlignment = Val(ValStr.Replace(",", "."))

                Case "FollowLineRotAddPerItem"
                    pFollowLineRotAddPerItem = Val(ValStr.Replace(",", "."))
                Case "FollowLineDistStartEnd"
                    pFollowLineDistStartEnd = Val(ValStr.Replace(",", "."))

                ' Val also reads exponent notation, so "1E2" gives 100 degrees. A trailing unit
                ' such as "45°" is dropped, leaving 45.
                Case "HatchPatternAngle"
                    pHatchPatternAngle = Val(ValStr.Replace(",", "."))
                ' An empty value here overwrites the constructor default "SOLID" with an empty
                ' name.
                Case "HatchPatternName"
                    pHatchPatternName = ValStr
                Case "HatchPatternScale"
                    pHatchPatternScale = Val(ValStr.Replace(",", "."))

                ' The constructor default is 7, while the layer true colour starts at -1. Each has
                ' its own key and is set independently.
                Case "LayerColor"
                    pLayerColor = Val(ValStr.Replace(",", "."))

                Case "LayerTrueColor"
                    pLayerTrueColor = Val(ValStr.Replace(",", "."))

                Case "LayerLineType"
                    pLayerLineType = ValStr

                ' "0,18" and "0.18" both give 0.18, which matches the constructor default.
                Case "LayerLineWeight"
                    pLayerLineWeight = Val(ValStr.Replace(",", "."))

                ' The default name is "0", which DgmGradingLayerName also uses. The two are set by
                ' separate keys, and changing one leaves the other alone.
                Case "LayerName"
                    pLayerName = ValStr

                Case "LayerPlotable"
                    pLayerPlotable = (Val(Replace(Replace(ValStr.ToUpper, "TRUE", "1"), "FALSE", "0")) <> 0)

                Case "OffsetDist"
                    pOffsetDist = Val(ValStr.Replace(",", "."))

                ' This flag follows the same text rule as EntVisible, so "Absolut" or "yes" gives
                ' False.
                Case "OffsetDistIsAbsolute"
                    pOffsetDistIsAbsolute = (Val(Replace(Replace(ValStr.ToUpper, "TRUE", "1"), "FALSE", "0")) <> 0)
                Case "OffsetDistAttribute"
                    pOffsetDistAttribute = ValStr


                Case "PolyLineGen"
                    pPolyLineGen = (Val(Replace(Replace(ValStr.ToUpper, "TRUE", "1"), "FALSE", "0")) <> 0)


                ' Stored as a number, unlike SegAngle, which keeps its text. "12,5" gives 12.5
                ' here.
                Case "Rotation"
                    pRotation = Val(ValStr.Replace(",", "."))

                Case "TextHeight"
                    pTextHeight = Val(ValStr.Replace(",", "."))
                Case "TextValue"
                    pTextValue = ValStr

                ' Stored verbatim with no check against the default "Mitte". A value in another
                ' case or language is kept as given.
                Case "TextHorizontalAlignment"
                    pTextHorizontalAlignment = ValStr

                Case "TextVerticalAlignment"
                    pTextVerticalAlignment = ValStr

                Case "TextStyle"
                    pTextStyle = ValStr
                Case "Width"
                    pWidth = Val(ValStr.Replace(",", "."))


                ' This flag defaults to True in the constructor, but an empty ValStr gives False.
                ' Leaving a stored value blank therefore switches it off.
                Case "AnnoLineDraw"
                    pAnnoLineDraw = (Val(Replace(Replace(ValStr.ToUpper, "TRUE", "1"), "FALSE", "0")) <> 0)
                Case "AnnoBlockNameA"
                    pAnnoBlockNameA = ValStr
                Case "AnnoBlockNameB"
                    pAnnoBlockNameB = ValStr
                Case "AnnoLineMinDist"
                    pAnnoLineMinDist = Val(ValStr.Replace(",", "."))
                Case "AnnoBlockScaleA"
                    pAnnoBlockScaleA = Val(ValStr.Replace(",", "."))
                Case "AnnoBlockScaleB"
                    pAnnoBlockScaleB = Val(ValStr.Replace(",", "."))
                ' "-1" restores the constructor default for this line weight.
                Case "AnnoLineWeight"
                    pAnnoLineWeight = Val(ValStr.Replace(",", "."))
                Case "AnnoLineToBorder"
                    pAnnoLineToBorder = (Val(Replace(Replace(ValStr.ToUpper, "TRUE", "1"), "FALSE", "0")) <> 0)
                Case "AnnoLineToBorderThemeID"
                    pAnnoLineToBorderThemeID = Val(ValStr.Replace(",", "."))

                Case "DispRepPreFunc"
                    pDispRepPreFunc = ValStr



                ' Both segment hatch distances default to 8. Each has its own key, so setting one
                ' does not change the other.
                Case "SegHatchDist"
                    pSegHatchDist = Val(ValStr.Replace(",", "."))
                Case "SegBaseThemeID"
                    pSegBaseThemeID = Val(ValStr.Replace(",", "."))
                Case "SegHatchDist2"
                    pSegHatchDist2 = Val(ValStr.Replace(",", "."))

                Case "SegAngle"
                    ' Unlike the numeric keys around it, this one stays text, and only the
                    ' separators are changed. For example, "12,5" is stored as "12.5", every comma
                    ' is turned into a dot, and anything after the number is kept.
                    pSegAngle = ValStr.Replace(",", ".")

                ' Each numbered colour index has a matching true colour key. Setting one leaves
                ' its partner untouched, and both parse like EntColor.
                Case "EntColor2"
                    pEntColor2 = Val(ValStr.Replace(",", "."))
                Case "EntTrueColor2"
                    pEntTrueColor2 = Val(ValStr.Replace(",", "."))
                Case "EntColor3"
                    pEntColor3 = Val(ValStr.Replace(",", "."))
                Case "EntTrueColor3"
                    pEntTrueColor3 = Val(ValStr.Replace(",", "."))
                Case "EntColor4"
                    pEntColor4 = Val(ValStr.Replace(",", "."))
                Case "EntTrueColor4"
                    pEntTrueColor4 = Val(ValStr.Replace(",", "."))

                Case "HatchPatternAngle2"
                    pHatchPatternAngle2 = Val(ValStr.Replace(",", "."))
                Case "HatchPatternName2"
                    pHatchPatternName2 = ValStr
                Case "HatchPatternScale2"
                    pHatchPatternScale2 = Val(ValStr.Replace(",", "."))

                ' The two polyline widths are set independently and parse like BlockScale.
                Case "PLineWidth1"
                    pPLineWidth1 = Val(ValStr.Replace(",", "."))
                Case "PLineWidth2"
                    pPLineWidth2 = Val(ValStr.Replace(",", "."))

                ' "0" or "FALSE" turns this flag off. Any other nonzero number keeps it on.
                Case "PLineDraw1"
                    pPLineDraw1 = (Val(Replace(Replace(ValStr.ToUpper, "TRUE", "1"), "FALSE", "0")) <> 0)
                Case "PLineDraw2"
                    pPLineDraw2 = (Val(Replace(Replace(ValStr.ToUpper, "TRUE", "1"), "FALSE", "0")) <> 0)

                Case "SegHatchVisible1"
                    pSegHatchVisible1 = (Val(Replace(Replace(ValStr.ToUpper, "TRUE", "1"), "FALSE", "0")) <> 0)
                Case "SegHatchVisible2"
                    pSegHatchVisible2 = (Val(Replace(Replace(ValStr.ToUpper, "TRUE", "1"), "FALSE", "0")) <> 0)

                Case "ThreeDBaseHeightType"
                    ' Some keys differ from the fields they fill: "ThreeD..." fills "p3D..." and
                    ' "DissolveOOCObjIDs" fills pDissolveObjIDs. The stored settings hold the key
                    ' text, so a key has to stay spelled as it is, even if the field is renamed.
                    p3DBaseHeightType = Val(ValStr.Replace(",", "."))

                ' Unlike SegAngle, the comma is not swapped in this text branch, so "1,5" stays
                ' "1,5". The constructor default "0" has no separator.
                Case "ThreeDBaseHeightAddValueStr"
                    p3DBaseHeightAddValueStr = ValStr

                Case "ThreeDExtrusionHeightStr"
                    p3DExtrusionHeightStr = ValStr
                Case "ThreeDBlockZScaleStr"
                    p3DBlockZScaleStr = ValStr

                Case "DispOrder"
                    pDispOrder = Val(ValStr.Replace(",", "."))

                ' The constructor default is 50. A non-numeric value gives 0 here.
                Case "DrawOrderFinal"
                    pDrawOrderFinal = Val(ValStr.Replace(",", "."))

                ' Only the string is replaced here. pDissolveObjIDs_AsHashtable, which myFinalize
                ' clears, is not touched by this method.
                Case "DissolveOOCObjIDs"
                    pDissolveObjIDs = ValStr
                Case "DissolveIncludeAttNames"
                    pDissolveIncludeAttNames = ValStr
                Case "DissolveExludeAttNames"
                    pDissolveExludeAttNames = ValStr
                Case "DissolveName"
                    pDissolveName = ValStr

                ' After myFinalize has set this field to Nothing, this branch is what gives it a
                ' string again. A Nothing ValStr is stored as Nothing.
                Case "OOCObjIDsNeighboursNoDispRep"
                    pOOCObjIDsNeighboursNoDispRep = ValStr

                Case "ShpExchange_ShapeFileName"
                    pShpExchange_ShapeFileName = ValStr
                Case "ShpIn_ObjectIdEval"
                    pShpIn_ObjectIdEval = ValStr
                Case "ShpIn_AttributesEval"
                    pShpIn_AttributesEval = ValStr
                Case "ShpOut_AttributesEval"
                    pShpOut_AttributesEval = ValStr
                Case "ShpIn_RotationEval"
                    pShpIn_RotationEval = ValStr
                Case "ShpIn_DispAbsXEval"
                    pShpIn_DispAbsXEval = ValStr
                Case "ShpIn_DispAbsYEval"
                    pShpIn_DispAbsYEval = ValStr
                ' getPropValStr writes this flag with Boolean.ToString as "True" or "False".
                ' Upper-casing here maps either form, so a round trip keeps the value.
                Case "ShpIn_DispAbs_AsAnnoPosition"
                    pShpIn_DispAbs_AsAnnoPosition = (Val(Replace(Replace(ValStr.ToUpper, "TRUE", "1"), "FALSE", "0")) <> 0)
                ' This is stored as text even though getPropValStr reads it with ToString.
                ' Whatever text is given comes back unchanged.
                Case "ShpIn_AnnoDisplayScaleFilter"
                    pShpIn_AnnoDisplayScaleFilter = ValStr
                Case "ShpIn_AnnoScale"
                    pShpIn_AnnoScale = ValStr

                ' Numeric with the comma swap. Text after the number is dropped, so "1 (on)" gives
                ' 1.
                Case "TextLesbar"
                    pTextLesbar = Val(ValStr.Replace(",", "."))

                Case "DrawFilterEval"
                    pDrawFilterEval = ValStr

                ' The end symbol keys below repeat this set one for one, with DistFromEnd in place
                ' of DistFromStart. Each side parses the same way.
                Case "SymbVertexStart_BlockName"
                    pSymbVertexStart_BlockName = ValStr
                Case "SymbVertexStart_DistFromStart"
                    pSymbVertexStart_DistFromStart = Val(ValStr.Replace(",", "."))
                Case "SymbVertexStart_AngleType"
                    pSymbVertexStart_AngleType = Val(ValStr.Replace(",", "."))
                Case "SymbVertexStart_Angle"
                    pSymbVertexStart_Angle = Val(ValStr.Replace(",", "."))
                ' The constructor default scale is 1, but empty text gives 0 here.
                Case "SymbVertexStart_Scale"
                    pSymbVertexStart_Scale = Val(ValStr.Replace(",", "."))
                Case "SymbVertexStart_SegMinSize"
                    pSymbVertexStart_SegMinSize = Val(ValStr.Replace(",", "."))
                Case "SymbVertexStart_SegMinAngle"
                    pSymbVertexStart_SegMinAngle = Val(ValStr.Replace(",", "."))
                Case "SymbVertexStart_AddFilter"
                    pSymbVertexStart_AddFilter = ValStr
                Case "SymbVertexStart_SymbAlignment"
                    pSymbVertexStart_SymbAlignment = Val(ValStr.Replace(",", "."))


                ' These mirror the start keys above and set only the end symbol fields.
                Case "SymbVertexEnd_BlockName"
                    pSymbVertexEnd_BlockName = ValStr
                Case "SymbVertexEnd_DistFromEnd"
                    pSymbVertexEnd_DistFromEnd = Val(ValStr.Replace(",", "."))
                Case "SymbVertexEnd_AngleType"
                    pSymbVertexEnd_AngleType = Val(ValStr.Replace(",", "."))
                Case "SymbVertexEnd_Angle"
                    pSymbVertexEnd_Angle = Val(ValStr.Replace(",", "."))
                Case "SymbVertexEnd_Scale"
                    pSymbVertexEnd_Scale = Val(ValStr.Replace(",", "."))
                Case "SymbVertexEnd_SegMinSize"
                    pSymbVertexEnd_SegMinSize = Val(ValStr.Replace(",", "."))
                Case "SymbVertexEnd_SegMinAngle"
                    pSymbVertexEnd_SegMinAngle = Val(ValStr.Replace(",", "."))
                Case "SymbVertexEnd_AddFilter"
                    pSymbVertexEnd_AddFilter = ValStr
                Case "SymbVertexEnd_SymbAlignment"
                    pSymbVertexEnd_SymbAlignment = Val(ValStr.Replace(",", "."))


                ' Block distance and variation values stay text with their default "0". Unlike the
                ' numeric branches, a comma in them is kept.
                Case "BlockDistStr"
                    pBlockDistStr = ValStr
                Case "BlockDistVariaStr"
                    pBlockDistVariaStr = ValStr
                Case "BlockScaleVariaStr"
                    pBlockScaleVariaStr = ValStr
                Case "BlockRotationVariaStr"
                    pBlockRotationVariaStr = ValStr
                ' getPropValStr writes this flag with ToString, and the upper-casing here reads
                ' "True" back as True.
                Case "BlockDistIsAbsolute"
                    pBlockDistIsAbsolute = (Val(Replace(Replace(ValStr.ToUpper, "TRUE", "1"), "FALSE", "0")) <> 0)

                Case "DgmDestName"
                    pDgmDestName = ValStr

                Case "MaterialName"
                    pMaterialName = ValStr
                Case "DgmExpToFaces"
                    pDgmExpToFaces = (Val(Replace(Replace(ValStr.ToUpper, "TRUE", "1"), "FALSE", "0")) <> 0)
                Case "DgmRemoveInsideData"
                    pDgmRemoveInsideData = (Val(Replace(Replace(ValStr.ToUpper, "TRUE", "1"), "FALSE", "0")) <> 0)

                Case "DgmGradingMaterialName"
                    pDgmGradingMaterialName = ValStr
                Case "DgmGradingLayerName"
                    pDgmGradingLayerName = ValStr
                ' The constructor defaults here use a dot, as in "1.0". A value such as "1,5" is
                ' stored as "1,5" without the swap, so readers of this text see both forms.
                Case "DgmGradingNeigungStr"
                    pDgmGradingNeigungStr = ValStr
                Case "DgmGradingDestHeightStr"
                    pDgmGradingDestHeightStr = ValStr

                Case "DgmGradingDestHeightType"
                    pDgmGradingDestHeightType = ValStr
                Case "DgmGradingType"
                    pDgmGradingType = ValStr
                Case "DgmMoveUpStr"
                    pDgmMoveUpStr = ValStr

                ' The field initializer and the constructor both set True. Only this branch or
                ' direct code can turn the flag off.
                Case "FillFromSubObjects"
                    pFillFromSubObjects = (Val(Replace(Replace(ValStr.ToUpper, "TRUE", "1"), "FALSE", "0")) <> 0)

                Case "GlobalScaleAttribute_Multiplicator"
                    pGlobalScaleAttribute_Multiplicator = ValStr
                Case "WidthMultiplyFormula"
                    pWidthMultiplyFormula = ValStr

                Case "BackGroundBlockName"
                    pBackGroundBlockName = ValStr
                ' This field is a Double, so "2,5" is stored as 2.5.
                Case "BackGroundBlockDist"
                    pBackGroundBlockDist = Val(ValStr.Replace(",", "."))

                ' These multiplier and additive entries hold text that is stored exactly, and an
                ' empty string is allowed.
                Case "HatchScaleMultiplierAtt"
                    pHatchScaleMultiplierAtt = ValStr
                Case "LTypeScaleMultiplierAtt"
                    pLTypeScaleMultiplierAtt = ValStr
                Case "TxtBorderScaleMultiplierAtt"
                    pTxtBorderScaleMultiplierAtt = ValStr
                Case "HatchAngleAdditiveAtt"
                    pHatchAngleAdditiveAtt = ValStr

                Case "SegHatchDistAMultiplierAtt"
                    pSegHatchDistAMultiplierAtt = ValStr
                Case "SegHatchDistBMultiplierAtt"
                    pSegHatchDistBMultiplierAtt = ValStr
                Case "FollowLineDistAMultiplierAtt"
                    pFollowLineDistAMultiplierAtt = ValStr
                Case "FollowLineDistBMultiplierAtt"
                    pFollowLineDistBMultiplierAtt = ValStr

                Case "BlockRotAdditiveAtt"
                    pBlockRotAdditiveAtt = ValStr

                ' These fields are Short, so Val's Double is rounded half to even as it is stored:
                ' "50.5" becomes 50 and "51.5" becomes 52. A value outside -32768 to 32767, such
                ' as "40000", throws OverflowException.
                Case "EntTransparency"
                    ' These transparency branches pass the text to Val without swapping the comma,
                    ' so a comma ends the number: "50,5" gives 50 while "50.5" gives 50.5.
                    pEntTransparency = Val(ValStr)
                Case "EntTransparency2"
                    pEntTransparency2 = Val(ValStr)
                Case "EntTransparency3"
                    pEntTransparency3 = Val(ValStr)
                Case "EntTransparency4"
                    pEntTransparency4 = Val(ValStr)

                ' The layer transparency defaults to 0, while the entity transparencies default to
                ' 256. It follows the same Short conversion as above.
                Case "LayerTransparency"
                    pLayerTransparency = Val(ValStr)

            End Select

        End Sub

#End Region ' Update


    End Class

#End Region ' OOCObjectDrawFuncPropA


End Class
End Namespace
