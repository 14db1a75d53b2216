' Holds the drawing settings for one object as properties of the nested OOCObjectDrawFuncPropA
' class: block insertion, entity colour, line type and weight, repeated symbols along a line,
' hatch, layer, polyline offset, text and an annotation leader line. Each property reads and
' writes its own p-prefixed field. Validating setters either store the value or call PropErr and
' leave the field unchanged. Some read-only or Internal properties read the same fields as their
' public partners and convert the value: packed RGB into channel bytes, millimetres into
' hundredths of a millimetre, and degrees into radians. Every property is marked Browsable(False),
' so its DisplayName, Description, Category and DefaultValue attributes only carry metadata for
' code that reads them by reflection.
Option Strict On
Imports System.ComponentModel    'Für Description-Attribut notwendig

Namespace OOCConfig
Partial Public Class OOCConfigData

#Region "Völlig freie Sicht auf alle Properties der Klassen"
#Region "GebDatGrafikEnvironmentAllgemeinDB"

#Region "GebDatGrafikEnvironmentObjDrawPropA"
    Partial Public Class OOCObjectDrawFuncPropA
#Region "Objektdarstellung allgemein"
        '++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++
        'Verknüpfung zu Eltern-Klasse
        ''' <summary>
        ''' Browsable(False) keeps this back link to the owning OOCObjectDrawFunc out of the
        ''' property list. There is no setter, so it can only be assigned inside the class.
        ''' </summary>
        <Browsable(False)>
        Public ReadOnly Property OOCObjectDrawFunc As OOCObjectDrawFunc
            Get
                Return pOOCObjectDrawFunc
            End Get
        End Property
        '++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++

        <Browsable(False)>
        <DisplayName("AttributWerte"), DefaultValue("")>
        <Description("Ausfüllen der Attribute aus fixen Werten oder aus OOC-Variablen (Syntax folgt)")>
        <Category("Blockeigenschaften")>
        Public Property AttFill() As String
            Get
                ' The value is stored exactly as given, with no check, so an empty string and any
                ' syntax are accepted; this property does not parse the fixed values or OOC
                ' variables named in its Description.
                Return pAttFill
            End Get
            Set(value As String)
                pAttFill = value
            End Set
        End Property

        ''' <summary>
        ''' By its Description the name may carry a '|||' suffix with a dynamic block property and
        ''' its value. The setter does not split or check that suffix; it only rejects a blank name.
        ''' </summary>
        <Browsable(False)>
        <DisplayName("BlockName"), DefaultValue("")>
        <Description("Blockname (incl. relativem Pfad von Supportverzeichnissen), wenn dieser Block Eigenschaften eines dynamischen Blocks hat, dann kann nach den Trennzeichen '|||'ein dyn.Blockeigenschaftsname und ein fixer Wert oder ein Attributswert angegeben werden, welches die Eigenschaft definiert (z.b. ANNO.DWG|||Sichtbarkeit:='<<Signatur>>')")>
        <Category("Blockeigenschaften")>
        Public Property BlockName() As String
            Get
                Return pBlockName
            End Get
            Set(value As String)
                ' Trim is used only for the test and is not applied to what gets stored. For
                ' example '   ' goes to PropErr and pBlockName keeps its old value, while '
                ' ANNO.DWG ' is stored with its spaces.
                If value.Trim.Length > 0 Then pBlockName = value Else PropErr("BlockName muss zumindest ein Zeichen lang sein")
            End Set
        End Property

        ''' <summary>
        ''' The sign carries meaning here (the Description says negative means scale-independent),
        ''' so zero is the only value the setter excludes.
        ''' </summary>
        <Browsable(False)>
        <DisplayName("BlockSkalierung"), DefaultValue(1.0)>
        <Description("Blockskalierung (negativer Wert bedeutet maßstabsunabhängige Skalierung)")>
        <Category("Blockeigenschaften")>
        Public Property BlockScale() As Double
            Get
                Return pBlockScale
            End Get
            Set(value As Double)
                ' Example: -2.0 and 0.5 are both stored; 0.0 goes to PropErr and pBlockScale keeps
                ' its previous value.
                If value <> 0.0 Then pBlockScale = value Else PropErr("BlockSkalierung muss <> 0.0 sein")
            End Set
        End Property

        ''' <summary>
        ''' Free text with no validation. Its Description calls it a multiplier for BlockScale, but
        ''' nothing here evaluates the formula or combines it with pBlockScale.
        ''' </summary>
        <Browsable(False)>
        <DisplayName("BlockSkalierung-Formel"), DefaultValue("")>
        <Description("Blockskalierung-Ergänzung: Formel (Mulitplikator für BlockSkalierung)")>
        <Category("Blockeigenschaften")>
        Public Property BlockScaleAddFormula() As String
            Get
                Return pBlockScaleAddFormula
            End Get
            Set(value As String)
                pBlockScaleAddFormula = value
            End Set
        End Property

        <Browsable(False)>
        <DisplayName("BlockSkalierung-Formel-Attributsverhalten"), DefaultValue(0)>
        <Description("Blockskalierung-Ergänzung: Attributsskalierverhalten")>
        <Category("Blockeigenschaften")>
        Public Property BlockScaleAddAttScaleType() As Short
            Get
                Return pBlockScaleAddAttScaleType
            End Get
            Set(value As Short)
                ' Only the four codes 0, 1, 2 and 3 pass the check. A value such as -1 or 4 goes
                ' to PropErr and the previous code is kept.
                If value >= 0 AndAlso value <= 3 Then pBlockScaleAddAttScaleType = value Else PropErr("BlockSkalierung-Attributsverhalten muss >= 0 und <= 3 sein")
            End Set
        End Property

        ''' <summary>
        ''' Accepted values are -1 or 1 to 256. This is wider than LayerColor, whose check stops at
        ''' 255.
        ''' </summary>
        <Browsable(False)>
        <DisplayName("Farbe"), DefaultValue(CType(-1, Short))>
        <Description("Farbe des Elements (AutoCAD-Farbindex, wenn -1 dann wird Truecolor, wenn 256 dann vonLayer übernommen)")>
        <Category("Elementeigenschaften")>
        Public Property EntColor() As Short
            Get
                Return pEntColor
            End Get
            Set(value As Short)
                ' Example: -1, 1 and 256 are stored; 0 fails both branches of the test and 257
                ' fails the upper bound, so both go to PropErr.
                If value = -1 OrElse (value >= 1 AndAlso value <= 256) Then pEntColor = value Else PropErr("Farbindex muss zwischen -1 (TrueColor) und 256 (byLayer) liegen")
            End Set
        End Property

        ''' <summary>
        ''' Stored without any check. The three read-only channel properties below treat the value
        ''' as packed 0xRRGGBB.
        ''' </summary>
        <Browsable(False)>
        <DisplayName("Farbe_24"), DefaultValue(-1)>
        <Description("Farbe des Elements (TrueColor, wenn -1 dann wird Layereinstellung übernommen)")>
        <Category("Elementeigenschaften")>
        Public Property EntTrueColor() As Integer
            Get
                Return pEntTrueColor
            End Get
            Set(value As Integer)
                pEntTrueColor = value
            End Set
        End Property

        <Browsable(False)>
        Public ReadOnly Property EntTrueColorR() As Byte
            Get
                ' The mask keeps bits 16 to 23 and division by 2^16 shifts them down. Example:
                ' &H12A4C8 And &HFF0000 = &H120000 = 1179648, and 1179648 / 65536 = 18 (&H12). The
                ' masked value is always an exact multiple of 65536 no larger than 255 * 65536, so
                ' the Double result converts to Byte without rounding or overflow. A stored -1 has
                ' all bits set and yields 255.
                Return CType((pEntTrueColor And &HFF0000) / 2 ^ 16, Byte)
            End Get
        End Property

        <Browsable(False)>
        Public ReadOnly Property EntTrueColorG() As Byte
            Get
                ' Same scheme for bits 8 to 15. Example: &H12A4C8 And &HFF00 = &HA400 = 41984, and
                ' 41984 / 256 = 164 (&HA4).
                Return CType((pEntTrueColor And &HFF00) / 2 ^ 8, Byte)
            End Get
        End Property

        <Browsable(False)>
        Public ReadOnly Property EntTrueColorB() As Byte
            Get
                ' Blue is the lowest byte, so the mask alone yields 0 to 255 and no shift is
                ' needed. Example: &H12A4C8 gives &HC8 = 200.
                Return CType(pEntTrueColor And &HFF, Byte)
            End Get
        End Property


        ''' <summary>
        ''' No check, so an empty string is stored; per the Description, empty means ByLayer.
        ''' </summary>
        <Browsable(False)>
        <DisplayName("LinenTyp"), DefaultValue("")>
        <Description("Linientyp-Name des Elements (muss in Zeichnung vorhanden sein, wenn leer, dann byLayer)")>
        <Category("Elementeigenschaften")>
        Public Property EntLineType() As String
            Get
                Return pEntLineType
            End Get
            Set(value As String)
                pEntLineType = value
            End Set
        End Property

        <Browsable(False)>
        <DisplayName("LinenTypSkalierung"), DefaultValue(0.0)>
        <Description("Linientyp-Skalierung des Elements (elementbezogen, nicht die globale LTSCALE-Eigenschaft, wenn 0.0 dann wird aktuelle Zeichnungseinstellung übernommen)")>
        <Category("Elementeigenschaften")>
        Public Property EntLineTypeScale() As Double
            Get
                Return pEntLineTypeScale
            End Get
            Set(value As Double)
                ' The test is >= rather than >, so 0.0 is accepted (per the Description it means
                ' "use the drawing setting"). Only negatives such as -0.5 are rejected.
                If value >= 0.0 Then pEntLineTypeScale = value Else PropErr("Linientypskalierung muss >= 0.0 sein")
            End Set
        End Property

        ''' <summary>
        ''' Reads and writes the same pEntLineWeight as EntLineWeight, but in hundredths of a
        ''' millimetre instead of millimetres. Negative values pass through unscaled in both
        ''' directions, so a marker such as -1 survives a round trip.
        ''' </summary>
        <Browsable(False)>
        Public Property EntLineWeightInternal As Double
            Get
                If pEntLineWeight >= 0.0 Then
                    ' Example: a stored 0.25 mm reads as 25.
                    Return pEntLineWeight * 100.0  'Hundertstel MM 100
                Else
                    ' Negative values are returned as they are, so -1.0 reads as -1.0 and not as
                    ' -100.0.
                    Return pEntLineWeight
                End If
            End Get
            Set(value As Double)
                ' This mirrors the getter: 25 is stored as 0.25 mm, while -1 is stored as -1.
                ' Writing here changes what EntLineWeight returns.
                If value >= 0.0 Then pEntLineWeight = value / 100.0 Else pEntLineWeight = value
            End Set
        End Property


        ''' <summary>
        ''' Shares pEntLineWeight with EntLineWeightInternal and writes it without a range check.
        ''' Per the Description, -1 means "take the layer setting".
        ''' </summary>
        <Browsable(False)>
        <DisplayName("Linenstärke"), DefaultValue(-1.0)>
        <Description("LinienStärke des Elements (mm, elementbezogen, nicht layerbezogen, wenn -1 dann wird Layereinstellung übernommen)")>
        <Category("Elementeigenschaften")>
        Public Property EntLineWeight() As Double
            Get
                Return pEntLineWeight
            End Get
            Set(value As Double)
                pEntLineWeight = value
            End Set
        End Property

        <Browsable(False)>
        <DisplayName("sichtbar"), DefaultValue(CType(True, Boolean))>
        <Description("Sichtbarkeit des Elements")>
        <Category("Elementeigenschaften")>
        Public Property EntVisible As Boolean
            Get
                Return pEntVisible
            End Get
            Set(value As Boolean)
                pEntVisible = value
            End Set
        End Property


        ''' <summary>
        ''' Stored without validation; the Description limits its effect to blocks and hatches.
        ''' </summary>
        <Browsable(False)>
        <DisplayName("Ursprung"), DefaultValue(CType(False, Boolean))>
        <Description("Element nach Einfügung sprengen (aus Attributen wird Text, derzeit nur Block oder Hatch)")>
        <Category("Blockeigenschaften")>
        Public Property EntExplode As Boolean
            Get
                Return pEntExplode
            End Get
            Set(value As Boolean)
                pEntExplode = value
            End Set
        End Property

        ''' <summary>
        ''' Has no DisplayName, Description or Category, and the setter stores any Short unchanged.
        ''' </summary>
        <Browsable(False)>
        Public Property ExternalApp_ObjectTypeID() As Short
            Get
                Return pExternalApp_ObjectTypeID
            End Get
            Set(value As Short)
                pExternalApp_ObjectTypeID = value
            End Set
        End Property

#End Region
#Region "SymbolFolgeLinie-Eigenschaften"

        ''' <summary>
        ''' The count is declared as Double and is not validated, so fractional values and values
        ''' below -1 are stored as given.
        ''' </summary>
        <Browsable(False)>
        <DisplayName("FollowLineCountB"), DefaultValue(-1.0)>
        <Description("Anzahl der Elemente, die innerhalb einer Gruppe dargestellt werden sollen (-1 bedeutet keine Darstellung, 0...keine Wiederholungen mit Abstand 'SymbFollowDistB', >= 1...Anzahl" & _
                     " der Elemente, die mit Abstand 'SymbFollowDistB' innerhalb der Gruppe erzeugt werden sollen)")>
        <Category("SymbFollowLine-Eigenschaften")>
        Public Property FollowLineCountB() As Double
            Get
                Return pFollowLineCountB
            End Get
            Set(value As Double)
                pFollowLineCountB = value
            End Set
        End Property

        <Browsable(False)>
        <DisplayName("FollowLineDistA"), DefaultValue(-1.0)>
        <Description("Abstand zwischen einer Darstellungsgruppe und der nächsten (mm)")>
        <Category("SymbFollowLine-Eigenschaften")>
        Public Property FollowLineDistA() As Double
            Get
                Return pFollowLineDistA
            End Get
            Set(value As Double)
                ' The check is strictly greater than zero, so 0.0 and any negative value go to
                ' PropErr.
                If value > 0.0 Then
                    pFollowLineDistA = value
                Else
                    PropErr("Abstand 'FollowLineDistA' muss > 0.0 sein")
                End If
            End Set
        End Property

        <Browsable(False)>
        <DisplayName("FollowLineDistB"), DefaultValue(-1.0)>
        <Description("Abstand der kleinen Segmente (mm, wenn 'FollowLineCountB' angegeben)")>
        <Category("SymbFollowLine-Eigenschaften")>
        Public Property FollowLineDistB() As Double
            Get
                Return pFollowLineDistB
            End Get
            Set(value As Double)
                ' -1.0 is accepted only as an exact sentinel (no short segments). Other
                ' non-positive values such as 0.0 or -0.5 are rejected.
                If value = -1.0 OrElse value > 0.0 Then
                    pFollowLineDistB = value
                Else
                    PropErr("Abstand 'FollowLineDistB' muss > 0.0 sein (oder -1 für 'keine kurzen Segmente'")
                End If
            End Set
        End Property

        ''' <summary>
        ''' Aufteilung in Segmente 0.. nach fixen Werten, 1..optimiert durch mathematische Aufteilung entlang den einzelnen Segmenten, 2..optimiert plus mittelpunkte kurzer segment
        ''' </summary>
        <Browsable(False)>
        <DisplayName("FollowLineDistType"), DefaultValue(1)>
        <Description("Aufteilung in Segmente: 0.. nach fixen Werten, 1..optimiert durch mathematische Aufteilung entlang den einzelnen Segmenten, 2..optimiert plus mittelpunkte kurzer segment")>
        <Category("SymbFollowLine-Eigenschaften")>
        <TypeConverter(GetType(FollowLineDistConverter))>
        Public Property FollowLineDistType() As Integer
            Get
                Return pFollowLineDistType
            End Get
            Set(value As Integer)
                ' There is no range check here: the 0, 1 and 2 codes are only documented. The
                ' TypeConverter attribute tells type-converter-aware code to use
                ' FollowLineDistConverter for this property; it does not change what this setter
                ' stores.
                pFollowLineDistType = value
            End Set
        End Property

        <Browsable(False)>
        <DisplayName("FollowLineDistType2MIN"), DefaultValue(0.0)>
        <Description("bei FollowLineDistType2MIN=2 (optimiert plus Mittelpunkt) stellt dies die Mindestbreite des Segments dar, ab wann das Symbol gezeichnet wird")>
        <Category("SymbFollowLine-Eigenschaften")>
        Public Property FollowLineDistType2MIN() As Double
            Get
                Return pFollowLineDistType2MIN
            End Get
            Set(value As Double)
                ' Zero is allowed, so a minimum width of 0.0 is stored like any positive value.
                If value >= 0.0 Then
                    pFollowLineDistType2MIN = value
                Else
                    PropErr("Wert muß >= 0.0 sein")
                End If
            End Set
        End Property

        ''' <summary>
        ''' The Description lists codes -1 to 4, but the setter stores any Short without a check.
        ''' </summary>
        <Browsable(False)>
        <DisplayName("FollowLineSymbAlignment"), DefaultValue(-1.0)>
        <Description("Ausrichtung des Symbols im Verhältnis zu Führungslinienzug (-1..lt. Basis-Drehung, 0…rechts, 1…links, 2…in Fläche nach innen gerichtet, 3…in Fläche nach aussen gerichtet 4…Auf Linie")>
        <Category("SymbFollowLine-Eigenschaften")>
        Public Property FollowLineSymbAlignment() As Short
            Get
                Return pFollowLineSymbAlignment
            End Get
            Set(value As Short)
                pFollowLineSymbAlignment = value
            End Set
        End Property

        ''' <summary>
        ''' Um welchen Winkel (rad) wird bei einer reihe automatischer symide die Symbolrotation erhöht?
        ''' </summary>
        <Browsable(False)>
        <DisplayName("FollowLineRotAddPerItem"), DefaultValue(0.0)>
        <Description("Winkeldifferenz, die nach jedem Symbol der Symbolrotation hinzugezählt wird")>
        <Category("SymbFollowLine-Eigenschaften")>
        Public Property FollowLineRotAddPerItem() As Double
            Get
                ' The summary gives this value in radians, unlike Rotation, which RotationRad
                ' treats as degrees. The value is stored without conversion or range check.
                Return pFollowLineRotAddPerItem
            End Get
            Set(value As Double)
                pFollowLineRotAddPerItem = value
            End Set
        End Property

        <Browsable(False)>
        <DisplayName("FollowLineDistStartEnd"), DefaultValue(0.0)>
        <Description("Abstand vom Start- bzw. Endpunkt, ab welchem Symbole überhaupt gezeichnet werden")>
        <Category("SymbFollowLine-Eigenschaften")>
        Public Property FollowLineDistStartEnd() As Double
            Get
                Return pFollowLineDistStartEnd
            End Get
            Set(value As Double)
                ' Zero is a valid distance; only negative values go to PropErr.
                If value >= 0.0 Then
                    pFollowLineDistStartEnd = value
                Else
                    PropErr("Abstand muss >= 0.0 sein")
                End If
            End Set
        End Property

#End Region
#Region "Schraffur"

        <Browsable(False)>
        <DisplayName("SchraffurWinkel"), DefaultValue(0.0)>
        <Description("Winkel der Schraffur")>
        <Category("Schraffur")>
        Public Property HatchPatternAngle() As Double
            Get
                ' Stored without a range check; no unit is stated for this angle.
                Return pHatchPatternAngle
            End Get
            Set(value As Double)
                pHatchPatternAngle = value
            End Set
        End Property

        <Browsable(False)>
        <DisplayName("SchraffurMuster"), DefaultValue("SOLID")>
        <Description("Name des Schraffurmusters (muss in der Zeichnung oder in AutoCAD-Vorgabe enthalten sein)")>
        <Category("Schraffur")>
        Public Property HatchPatternName() As String
            Get
                Return pHatchPatternName
            End Get
            Set(value As String)
                ' Blank or whitespace-only names are rejected; any other string is stored
                ' untrimmed.
                If value.Trim.Length > 0 Then
                    pHatchPatternName = value
                Else
                    PropErr("Schraffurmuster nicht angegeben")
                End If
            End Set
        End Property

        <Browsable(False)>
        <DisplayName("SchraffurSkalierung"), DefaultValue(1.0)>
        <Description("Skalierung der Schraffur")>
        <Category("Schraffur")>
        Public Property HatchPatternScale() As Double
            Get
                Return pHatchPatternScale
            End Get
            Set(value As Double)
                ' Unlike BlockScale, the check is strictly positive here, so negative scales are
                ' rejected as well as zero.
                If value > 0.0 Then pHatchPatternScale = value Else PropErr("Schraffurskalierung muss > 0.0 sein")
            End Set
        End Property
#End Region
#Region "Layer"

        <Browsable(False)>
        <DisplayName("Farbe"), DefaultValue(7)>
        <Description("Farbe des Layers (AutoCAD-Farbindex)")>
        <Category("Layereigenschaften")>
        Public Property LayerColor() As Short
            Get
                Return pLayerColor
            End Get
            Set(value As Short)
                ' Accepted values are -1 or 1 to 255. Example: 256 (ByLayer for EntColor) is
                ' rejected here, as are 0 and -2.
                If value = -1 OrElse (value > 0 AndAlso value < 256) Then pLayerColor = value Else PropErr("LayerFarbindex muss zwischen 1 und 255 liegen (oder -1 wenn TrueColor)")
            End Set
        End Property

        ''' <summary>
        ''' Stored without a check; the three channel properties below decode it the same way as the
        ''' entity colour.
        ''' </summary>
        <Browsable(False)>
        <DisplayName("Farbe_24"), DefaultValue(-1)>
        <Description("Farbe des Layers (TrueColor)")>
        <Category("Layereigenschaften")>
        Public Property LayerTrueColor() As Integer
            Get
                Return pLayerTrueColor
            End Get
            Set(value As Integer)
                pLayerTrueColor = value
            End Set
        End Property

        <Browsable(False)>
        Public ReadOnly Property LayerTrueColorR() As Byte
            Get
                ' Bits 16 to 23 shifted down; for example &HFF8000 gives 255.
                Return CType((pLayerTrueColor And &HFF0000) / 2 ^ 16, Byte)
            End Get
        End Property

        <Browsable(False)>
        Public ReadOnly Property LayerTrueColorG() As Byte
            Get
                ' Bits 8 to 15 shifted down; for example &HFF8000 gives &H80 = 128.
                Return CType((pLayerTrueColor And &HFF00) / 2 ^ 8, Byte)
            End Get
        End Property

        <Browsable(False)>
        Public ReadOnly Property LayerTrueColorB() As Byte
            Get
                ' Lowest byte only; for example &HFF8000 gives 0.
                Return CType(pLayerTrueColor And &HFF, Byte)
            End Get
        End Property

        <Browsable(False)>
        <DisplayName("LinenTyp"), DefaultValue("Continuous")>
        <Description("Linientyp-Name des Elements (muss in Zeichnung vorhanden sein)")>
        <Category("Layereigenschaften")>
        Public Property LayerLineType() As String
            Get
                Return pLayerLineType
            End Get
            Set(value As String)
                ' A whitespace-only line type name goes to PropErr; other names are stored
                ' untrimmed.
                If value.Trim.Length > 0 Then
                    pLayerLineType = value
                Else
                    PropErr("LinienTyp nicht angegeben")
                End If
            End Set
        End Property

        ''' <summary>
        ''' Same field as LayerLineWeight, scaled by 100. Unlike EntLineWeightInternal there is no
        ''' sign branch, so a stored -1.0 would read as -100.0, and writing 18 stores 0.18.
        ''' </summary>
        <Browsable(False)>
        Public Property LayerLineWeightInternal As Double
            Get
                Return pLayerLineWeight * 100.0  'Hundertstel MM 100
            End Get
            Set(value As Double)
                pLayerLineWeight = value / 100.0
            End Set
        End Property

        <Browsable(False)>
        <DisplayName("Linenstärke"), DefaultValue(0.18)>
        <Description("LinienStärke des Elements (mm, layerbezogen)")>
        <Category("Layereigenschaften")>
        Public Property LayerLineWeight() As Double
            Get
                Return pLayerLineWeight
            End Get
            Set(value As Double)
                ' No range check here; the Internal property above is the only conversion applied
                ' to this field.
                pLayerLineWeight = value
            End Set
        End Property

        <Browsable(False)>
        <DisplayName("Name"), DefaultValue("")>
        <Description("Name des Layers")>
        <Category("Layereigenschaften")>
        Public Property LayerName() As String
            Get
                Return pLayerName
            End Get
            Set(value As String)
                ' A blank name goes to PropErr and the previous layer name is kept.
                If value.Trim.Length > 0 Then
                    pLayerName = value
                Else
                    PropErr("LayerName nicht angegeben")
                End If
            End Set
        End Property

        <Browsable(False)>
        <DisplayName("plotbar"), DefaultValue(CType(True, Boolean))>
        <Description("Plotbarkeit des Layers")>
        <Category("Layereigenschaften")>
        Public Property LayerPlotable() As Boolean
            Get
                Return pLayerPlotable
            End Get
            Set(value As Boolean)
                pLayerPlotable = value
            End Set
        End Property

#End Region
#Region "Polylinie"

        ''' <summary>
        ''' Versatz von OOC-Polyline
        ''' </summary>
        ''' <remarks>Flächen: nach aussen(-) bzw. innen(+) / Verbindungen: Links(-) bzw. Rechts (+) von Mittelachse OOC-Polyline</remarks>
        <Browsable(False)>
        <DisplayName("VersatzAbstand"), DefaultValue(0.0)>
        <Description("Versatz in Bezug auf OOC-Element (Einheiten abhängig von OffsetDistIsAbsolute)" & vbCrLf &
                     "FlächenTyp: positiver Wert ... nach aussen, negativer Wert ... nach innen" & vbCrLf &
                     "LinienTyp: positiver Wert ... nach rechts, negativer Wert ... nach links (in Bezug zu Zeichnungsrichtung der Führungspolylinie")>
        <Category("Polylinie")>
        Public Property OffsetDist() As Double
            Get
                Return pOffsetDist
            End Get
            Set(value As Double)
                ' Stored without checks. Either sign is accepted, and its meaning follows the OOC
                ' element type given in the remarks; the unit choice made by OffsetDistIsAbsolute
                ' is not applied in this property.
                pOffsetDist = value
            End Set
        End Property

        <Browsable(False)>
        <DisplayName("VersatzAbstand_ist_absolut"), DefaultValue(CType(False, Boolean))>
        <Description("Gibt an, ob OffsetDist-Angabe absolut (m) angegeben ist, oder bei nein/false: plotbezogen (mm)")>
        <Category("Polylinie")>
        Public Property OffsetDistIsAbsolute() As Boolean
            Get
                Return pOffsetDistIsAbsolute
            End Get
            Set(value As Boolean)
                pOffsetDistIsAbsolute = value
            End Set
        End Property

        <Browsable(False)>
        <DisplayName("VersatzAbstand-Formel"), DefaultValue("")>
        <Description("Attributs-/Formelangabe, die Ersatz fuer 'VersatzAbstand' (OffsetDist) angegeben werden kann. Ist diese Eigenschaft angegeben, wird der numerische 'VersatzAbstand' ignoriert")>
        <Category("Polylinie")>
        Public Property OffsetDistAttribute() As String
            Get
                Return pOffsetDistAttribute
            End Get
            Set(value As String)
                ' Stored as given. Per its Description a non-empty value replaces OffsetDist, but
                ' this property does not clear or change pOffsetDist.
                pOffsetDistAttribute = value
            End Set
        End Property

        <Browsable(False)>
        <DisplayName("Polyline_LTypGenerierung"), DefaultValue(CType(True, Boolean))>
        <Description("Polyline - Linientypen mit Endpunkten ausrichten oder konstanter Segmentierungsabstand lt. Definition")>
        <Category("Polylinie")>
        Public Property PolyLineGen() As Boolean
            Get
                Return pPolyLineGen
            End Get
            Set(value As Boolean)
                pPolyLineGen = value
            End Set
        End Property

        ''' <summary>
        ''' Has no Category attribute, unlike the properties around it. The value is in degrees, as
        ''' the conversion in RotationRad shows.
        ''' </summary>
        <Browsable(False)>
        <DisplayName("Drehung"), DefaultValue(0.0)>
        <Description("Drehung")>
        Public Property Rotation As Double
            Get
                Return pRotation
            End Get
            Set(value As Double)
                pRotation = value
            End Set
        End Property

        <Browsable(False)>
        Public ReadOnly Property RotationRad As Double
            Get
                ' Degrees to radians. Example: 90 gives 90 * π / 180 ≈ 1.5708, and 180 gives π.
                Return pRotation * Math.PI / 180.0
            End Get
        End Property

#End Region
#Region "Text-Eigenschaften"

        <Browsable(False)>
        <DisplayName("TextHöhe"), DefaultValue(0.0)>
        <Description("Texthöhe (mm)")>
        <Category("Texteigenschaften")>
        Public Property TextHeight() As Double
            Get
                Return pTextHeight
            End Get
            Set(value As Double)
                ' No check, unlike Width, so 0.0 or a negative height is stored.
                pTextHeight = value
            End Set
        End Property

        <Browsable(False)>
        <DisplayName("TextAusrichtungHorizontal"), DefaultValue("M")>
        <Description("Textausrichtung horizontal (<L>inks, <M>itte, <R>echts)")>
        <Category("Texteigenschaften")>
        Public Property TextHorizontalAlignment() As String
            Get
                Return pTextHorizontalAlignment
            End Get
            Set(value As String)
                ' Any string is stored; the L/M/R letters are not enforced.
                pTextHorizontalAlignment = value
            End Set
        End Property

        <Browsable(False)>
        <DisplayName("TextAusrichtungVertikal"), DefaultValue("M")>
        <Description("Textausrichtung vertikal (<O>ben, <M>itte, <U>nten)")>
        <Category("Texteigenschaften")>
        Public Property TextVerticalAlignment() As String
            Get
                Return pTextVerticalAlignment
            End Get
            Set(value As String)
                ' Any string is stored; the O/M/U letters are not enforced.
                pTextVerticalAlignment = value
            End Set
        End Property

        <Browsable(False)>
        <DisplayName("TextStil"), DefaultValue("Standard")>
        <Description("Name des TextStils")>
        <Category("Texteigenschaften")>
        Public Property TextStyle() As String
            Get
                Return pTextStyle
            End Get
            Set(value As String)
                ' Blank style names are rejected; the name is not checked against the drawing.
                If value.Trim.Length > 0 Then
                    pTextStyle = value
                Else
                    PropErr("TextStil nicht angegeben")
                End If
            End Set
        End Property

        <Browsable(False)>
        <DisplayName("TextWert"), DefaultValue("")>
        <Description("Zeichenfolge, die als Textwert einzutragen ist")>
        <Category("Texteigenschaften")>
        Public Property TextValue() As String
            Get
                Return pTextValue
            End Get
            Set(value As String)
                pTextValue = value
            End Set
        End Property

#End Region


        <Browsable(False)>
        <DisplayName("Breite"), DefaultValue(0.0)>
        <Description("Polylinienbreite (mm)")>
        <Category("Polylinie")>
        Public Property Width() As Double
            Get
                Return pWidth
            End Get
            Set(value As Double)
                ' Zero is allowed; only negative widths go to PropErr.
                If value >= 0.0 Then
                    pWidth = value
                Else
                    PropErr("Breite muss >= 0.0 sein")
                End If
            End Set
        End Property

#Region "Verweislinie (Annotation)"

        <Browsable(False)>
        <DisplayName("AnnoVerweisLinieZeichnen"), DefaultValue(False)>
        <Description("Zeichnen einer Verweislinie, wenn Annotationelement versetzt zum Basispunkt ist")>
        <Category("Annotation-Verweislinie")>
        Public Property AnnoLineDraw() As Boolean
            Get
                Return pAnnoLineDraw
            End Get
            Set(value As Boolean)
                pAnnoLineDraw = value
            End Set
        End Property

        <Browsable(False)>
        <DisplayName("AnnoBlockNameA"), DefaultValue("")>
        <Description("Blockname am Startpunkt der Verweislinie (incl. relativem Pfad von Supportverzeichnissen, wenn Verweislinie dargestellt wird)")>
        <Category("Annotation-Verweislinie")>
        Public Property AnnoBlockNameA() As String
            Get
                Return pAnnoBlockNameA
            End Get
            Set(value As String)
                ' Unlike BlockName, this setter has no check, so an empty name is stored.
                pAnnoBlockNameA = value
            End Set
        End Property

        <Browsable(False)>
        <DisplayName("AnnoBlockNameB"), DefaultValue("")>
        <Description("Blockname am Endpunkt der Verweislinie (incl. relativem Pfad von Supportverzeichnissen, wenn Verweislinie dargestellt wird)")>
        <Category("Annotation-Verweislinie")>
        Public Property AnnoBlockNameB() As String
            Get
                Return pAnnoBlockNameB
            End Get
            Set(value As String)
                ' Also unchecked, so empty is stored.
                pAnnoBlockNameB = value
            End Set
        End Property

        <Browsable(False)>
        <DisplayName("AnnoLineMinDist"), DefaultValue(0.0)>
        <Description("Mindestabstand von OOC-Annotation und Darstellung der Annotation (mm), aber welcher Verweislinie gezeichnet wird (wenn 'AnnoLineDraw' aktiviert ist)")>
        <Category("Annotation-Verweislinie")>
        Public Property AnnoLineMinDist() As Double
            Get
                Return pAnnoLineMinDist
            End Get
            Set(value As Double)
                ' 0.0 is allowed; only negative distances are rejected.
                If value >= 0.0 Then
                    pAnnoLineMinDist = value
                Else
                    PropErr("Mind.Abstand für AnnotationLine muss >= 0.0 sein")
                End If
            End Set
        End Property

        <Browsable(False)>
        <DisplayName("AnnoBlockSkalierungA"), DefaultValue(1.0)>
        <Description("Blockskalierung von 'AnnoBlockNameA'")>
        <Category("Annotation-Verweislinie")>
        Public Property AnnoBlockScaleA() As Double
            Get
                Return pAnnoBlockScaleA
            End Get
            Set(value As Double)
                ' Strictly positive, so 0.0 and negative scales go to PropErr.
                If value > 0.0 Then
                    pAnnoBlockScaleA = value
                Else
                    PropErr("Blockskalierung (AnnotationA) muss > 0.0 sein")
                End If
            End Set
        End Property

        <Browsable(False)>
        <DisplayName("AnnoBlockSkalierungB"), DefaultValue(1.0)>
        <Description("Blockskalierung von 'AnnoBlockNameB'")>
        <Category("Annotation-Verweislinie")>
        Public Property AnnoBlockScaleB() As Double
            Get
                Return pAnnoBlockScaleB
            End Get
            Set(value As Double)
                ' Same rule as AnnoBlockScaleA.
                If value > 0.0 Then
                    pAnnoBlockScaleB = value
                Else
                    PropErr("Blockskalierung (AnnotationB) muss > 0.0 sein")
                End If
            End Set
        End Property

        ''' <summary>
        ''' Same conversion as EntLineWeightInternal, applied to pAnnoLineWeight: for example 0.35
        ''' mm reads as 35, while -1 passes through unchanged.
        ''' </summary>
        <Browsable(False)>
        Public Property AnnoLineWeightInternal As Double
            Get
                If pAnnoLineWeight >= 0.0 Then
                    Return pAnnoLineWeight * 100.0  'Hundertstel MM 100
                Else
                    Return pAnnoLineWeight
                End If
            End Get
            Set(value As Double)
                If value >= 0.0 Then
                    pAnnoLineWeight = value / 100.0
                Else
                    pAnnoLineWeight = value
                End If
            End Set
        End Property

        <Browsable(False)>
        <DisplayName("AnnotationVerweislinie Linenstärke"), DefaultValue(-1.0)>
        <Description("LinienStärke der Annotatationelemente (mm, elementbezogen, nicht layerbezogen, wenn -1 dann wird Layereinstellung übernommen)")>
        <Category("Annotation-Verweislinie")>
        Public Property AnnoLineWeight() As Double
            Get
                Return pAnnoLineWeight
            End Get
            Set(value As Double)
                ' Shares pAnnoLineWeight with AnnoLineWeightInternal and stores any value without
                ' a check.
                pAnnoLineWeight = value
            End Set
        End Property


        <Browsable(False)>
        <DisplayName("Dehnen/Stutzen zu Flächengrenze"), DefaultValue(False)>
        <Description("Verweislinie bis Flächengrenze verlängern oder, wenn CAD-Objekt außerhalb der Fläche liegt, an Flächengrenze stutzen, sodaß nur Linie außerhalb Fläche bestehen bleibt")>
        <Category("Annotation-Verweislinie")>
        Public Property AnnoLineToBorder() As Boolean
            Get
                Return pAnnoLineToBorder
            End Get
            Set(value As Boolean)
                pAnnoLineToBorder = value
            End Set
        End Property

        <Browsable(False)>
        <DisplayName("Dehnen/Stutzen: OOC-ThemeID der Flächengrenze"), DefaultValue(0)>
        <Description("ThemenID des Flächenthemas, zu dessen Flächengrenzen gedehnt/gestutzt werden soll")>
        <Category("Annotation-Verweislinie")>
        Public Property AnnoLineToBorderThemeID() As Integer
            Get
                Return pAnnoLineToBorderThemeID
            End Get
            Set(value As Integer)
                ' Stored without a check, so 0 and negative IDs are kept as given.
                pAnnoLineToBorderThemeID = value
            End Set
        End Property

#End Region

    End Class

#End Region

#End Region

#End Region

End Class

End Namespace
