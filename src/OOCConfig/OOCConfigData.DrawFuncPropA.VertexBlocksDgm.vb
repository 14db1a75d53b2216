' Declares the property set of OOCObjectDrawFuncPropA, which configures symbols at segment start
' and end points, block fills, derived terrain (DGM) with its grading sides, hatch, linetype and
' background multipliers, and element and layer transparency. It also contains a converter for
' follow-line distance modes and a Clone that copies settings into a new instance. Each property
' wraps a p-prefixed backing field. Numeric setters check ranges, and string setters either trim
' their input or require non-empty text. Rejected input goes to OOCConfigData.PropErr while the
' field keeps its previous value. Every property carries Browsable(False), so a default
' PropertyGrid hides them, yet TypeDescriptor still reports them; Clone relies on this to copy
' values by name into the property set of a destination draw-function type.
Imports System.ComponentModel
Imports System.Globalization


Namespace OOCConfig

    Partial Public Class OOCConfigData

        Partial Public Class OOCObjectDrawFuncPropA

#Region "Eigenschaftsdefinition"

            ''' <summary>
            ''' Bend filter at the segment start point. Values of 0.0 or more are stored, and a
            ''' negative entry such as -5.0 goes to PropErr. DefaultValue on this and every property
            ''' below only tells designers and serializers what the default is. It does not
            ''' initialize the backing field, so the real starting value comes from wherever that
            ''' field is assigned.
            ''' </summary>
            <Browsable(False), _
             DisplayName("Filter Winkel"), _
             DefaultValue(0.0), _
             Description("Mindestabweichung aus der Geraden zwischen letztem und aktuellem Segment, ab der das Symbol gezeichnet wird"), _
             Category("Segment-Anfangspunkt")> _
            Public Property SymbVertexStart_SegMinAngle() As Double
                Get
                    Return pSymbVertexStart_SegMinAngle
                End Get
                Set(ByVal value As Double)
                    If value >= 0.0 Then
                        pSymbVertexStart_SegMinAngle = value
                    Else
                        ' On rejection the backing field is left untouched, so the property keeps
                        ' its last accepted value. The same pattern holds for every validating
                        ' setter in this class.
                        OOCConfigData.PropErr("Wert muss >= 0.0 sein")
                    End If
                End Set
            End Property

            ''' <summary>
            ''' Free text with no validation, so any string, including Nothing or an empty string,
            ''' is stored exactly as given.
            ''' </summary>
            <Browsable(False), _
             DisplayName("Filter div."), _
             DefaultValue(""), _
             Description("zusätzliche Filterangabe als Zeichenkette (reserved for future use)"), _
             Category("Segment-Anfangspunkt")> _
            Public Property SymbVertexStart_AddFilter() As String
                Get
                    Return pSymbVertexStart_AddFilter
                End Get
                Set(ByVal value As String)
                    pSymbVertexStart_AddFilter = value
                End Set
            End Property

            ''' <summary>
            ''' The alignment code is stored as any Short without a range check, so the 0 to 4
            ''' meanings listed in Description are not enforced here. A value such as 7 is kept. The
            ''' named TypeConverter only governs how the value is shown and entered in a property
            ''' grid.
            ''' </summary>
            <Browsable(False), _
             DisplayName("Symbol-Ausrichtung"), _
             DefaultValue(CShort(0)), _
             Description("Winkelkorrektur der Blockeinfügung (0…keine Korrektur, 1…rechts, 2…links, 3…in Fläche nach innen gerichtet, 4…in Fläche nach aussen gerichtet)"), _
             Category("Segment-Anfangspunkt"), _
             TypeConverter(GetType(OOCConfigData.OOCObjectDrawFuncPropA.SymbAtVertexAlignmentTypeConverter))> _
            Public Property SymbVertexStart_SymbAlignment() As Short
                Get
                    Return pSymbVertexStart_SymbAlignment
                End Get
                Set(ByVal value As Short)
                    pSymbVertexStart_SymbAlignment = value
                End Set
            End Property

            ''' <summary>
            ''' Block name for the symbol at the segment end. It is stored unchanged, with no check
            ''' for empty text and no check that such a block exists in the drawing.
            ''' </summary>
            <Browsable(False), _
             DisplayName("Blockname"), _
             DefaultValue(""), _
             Description("Name des Blocks am SegmentEnde"), _
             Category("Segment-Endpunkt")> _
            Public Property SymbVertexEnd_BlockName() As String
                Get
                    Return pSymbVertexEnd_BlockName
                End Get
                Set(ByVal value As String)
                    pSymbVertexEnd_BlockName = value
                End Set
            End Property

            ''' <summary>
            ''' Distance of the end symbol from the segment end point. 0.0 is accepted and places it
            ''' on the end point itself, while negative distances are rejected through PropErr.
            ''' </summary>
            <Browsable(False), _
             DisplayName("Distanz von Segmentendpunkt"), _
             DefaultValue(0.0), _
             Description("Abstand des Symbols vom Segmentendpunkt"), _
             Category("Segment-Endpunkt")> _
            Public Property SymbVertexEnd_DistFromEnd() As Double
                Get
                    Return pSymbVertexEnd_DistFromEnd
                End Get
                Set(ByVal value As Double)
                    If value >= 0.0 Then
                        pSymbVertexEnd_DistFromEnd = value
                    Else
                        OOCConfigData.PropErr("Wert muss >= 0.0 sein")
                    End If
                End Set
            End Property

            ''' <summary>
            ''' Integer selector for how the end symbol angle is derived. The setter accepts any
            ''' Integer, and the listed converter only maps the number for display and entry.
            ''' </summary>
            <Browsable(False), _
             DisplayName("Winkeltyp"), _
             DefaultValue(0), _
             Description("Winkeltyp, aus dem der Winkel des Symbols ermittelt wird"), _
             Category("Segment-Endpunkt"), _
             TypeConverter(GetType(OOCConfigData.OOCObjectDrawFuncPropA.AngleTypeEndConverter))> _
            Public Property SymbVertexEnd_AngleType() As Integer
                Get
                    Return pSymbVertexEnd_AngleType
                End Get
                Set(ByVal value As Integer)
                    pSymbVertexEnd_AngleType = value
                End Set
            End Property

            ''' <summary>
            ''' Extra angle added to the one obtained from SymbVertexEnd_AngleType. Only 0.0 or more
            ''' is stored, so for example -90.0 reaches PropErr and the previous angle stays in
            ''' place.
            ''' </summary>
            <Browsable(False), _
             DisplayName("Winkel"), _
             DefaultValue(0.0), _
             Description("Winkelangabe, die dem aus Winkeltyp ermitteltem Winkel hinzugerechnet wird (bezogen auf 90° für rechten Winkel)"), _
             Category("Segment-Endpunkt")> _
            Public Property SymbVertexEnd_Angle() As Double
                Get
                    Return pSymbVertexEnd_Angle
                End Get
                Set(ByVal value As Double)
                    If value >= 0.0 Then
                        pSymbVertexEnd_Angle = value
                    Else
                        OOCConfigData.PropErr("Wert muss >= 0.0 sein")
                    End If
                End Set
            End Property

            ''' <summary>
            ''' Scale is the only symbol value in this class that must be strictly positive. 0.0 is
            ''' rejected together with negatives, while 0.5 or 2.0 are stored. The distance and
            ''' filter values allow 0.0.
            ''' </summary>
            <Browsable(False), _
             DisplayName("Skalierung"), _
             DefaultValue(1.0), _
             Description("Skalierung des Symbols (Maßstab wird von OoC eingerechnet)"), _
             Category("Segment-Endpunkt")> _
            Public Property SymbVertexEnd_Scale() As Double
                Get
                    Return pSymbVertexEnd_Scale
                End Get
                Set(ByVal value As Double)
                    If value > 0.0 Then
                        pSymbVertexEnd_Scale = value
                    Else
                        OOCConfigData.PropErr("Wert muss > 0.0 sein")
                    End If
                End Set
            End Property

            ''' <summary>
            ''' Minimum segment length in plot millimetres for drawing end symbols. Any value of 0.0
            ''' or more is accepted, and negative lengths are rejected.
            ''' </summary>
            <Browsable(False), _
             DisplayName("Filter Segmentmindestlänge"), _
             DefaultValue(0.0), _
             Description("Mindestlänge des Segments (mm am Plot), für Segmentlängen unter diesem Wert werden keine Symbole gezeichnet"), _
             Category("Segment-Endpunkt")> _
            Public Property SymbVertexEnd_SegMinSize() As Double
                Get
                    Return pSymbVertexEnd_SegMinSize
                End Get
                Set(ByVal value As Double)
                    If value >= 0.0 Then
                        pSymbVertexEnd_SegMinSize = value
                    Else
                        OOCConfigData.PropErr("Wert muss >= 0.0 sein")
                    End If
                End Set
            End Property

            ''' <summary>
            ''' Same bend filter as the start-point variant, applied at the segment end and
            ''' validated in the same way: 0.0 or more is accepted, and negatives go to PropErr.
            ''' </summary>
            <Browsable(False), _
             DisplayName("Filter Winkel"), _
             DefaultValue(0.0), _
             Description("Mindestabweichung aus der Geraden zwischen letztem und aktuellem Segment, ab der das Symbol gezeichnet wird"), _
             Category("Segment-Endpunkt")> _
            Public Property SymbVertexEnd_SegMinAngle() As Double
                Get
                    Return pSymbVertexEnd_SegMinAngle
                End Get
                Set(ByVal value As Double)
                    If value >= 0.0 Then
                        pSymbVertexEnd_SegMinAngle = value
                    Else
                        OOCConfigData.PropErr("Wert muss >= 0.0 sein")
                    End If
                End Set
            End Property

            ''' <summary>
            ''' Like the start-point filter text, stored as given with no trimming or check.
            ''' </summary>
            <Browsable(False), _
             DisplayName("Filter div."), _
             DefaultValue(""), _
             Description("zusätzliche Filterangabe als Zeichenkette (reserved for future use)"), _
             Category("Segment-Endpunkt")> _
            Public Property SymbVertexEnd_AddFilter() As String
                Get
                    Return pSymbVertexEnd_AddFilter
                End Get
                Set(ByVal value As String)
                    pSymbVertexEnd_AddFilter = value
                End Set
            End Property

            ''' <summary>
            ''' Same alignment rule as at the start point: any Short is stored, and the meaning of 0
            ''' to 4 is not checked here.
            ''' </summary>
            <Browsable(False), _
             DisplayName("Symbol-Ausrichtung"), _
             DefaultValue(CShort(0)), _
             Description("Winkelkorrektur der Blockeinfügung (0…keine Korrektur, 1…rechts, 2…links, 3…in Fläche nach innen gerichtet, 4…in Fläche nach aussen gerichtet)"), _
             Category("Segment-Endpunkt"), _
             TypeConverter(GetType(OOCConfigData.OOCObjectDrawFuncPropA.SymbAtVertexAlignmentTypeConverter))> _
            Public Property SymbVertexEnd_SymbAlignment() As Short
                Get
                    Return pSymbVertexEnd_SymbAlignment
                End Get
                Set(ByVal value As Short)
                    pSymbVertexEnd_SymbAlignment = value
                End Set
            End Property

            ''' <summary>
            ''' Block spacing is held as text rather than as a number. The setter only requires at
            ''' least one character and does not trim, so a single blank passes while an empty
            ''' string is rejected.
            ''' </summary>
            <Browsable(False), _
             DisplayName("Block-Abstand"), _
             DefaultValue(1.0), _
             Description("Abstand der Blöcke"), _
             Category("Blockfüllung-Eigenschaften")> _
            Public Property BlockDistStr() As String
                Get
                    Return pBlockDistStr
                End Get
                Set(ByVal value As String)
                    ' Length is read directly on value, so a Nothing argument raises a
                    ' NullReferenceException here instead of reaching PropErr. The three variation
                    ' setters below behave the same way.
                    If value.Length > 0 Then
                        pBlockDistStr = value
                    Else
                        OOCConfigData.PropErr("Wert muss angegeben sein")
                    End If
                End Set
            End Property

            ''' <summary>
            ''' Percent variation of spacing, kept as text. The 0 to 100 range named in Description
            ''' is not checked; only non-empty text is required, so '150' or 'abc' are stored alike.
            ''' </summary>
            <Browsable(False), _
             DisplayName("Block-Abstand-Variation"), _
             DefaultValue(0.0), _
             Description("Variation der Abstände der Blöcke (Prozent, >= 0.0 und <= 100.0)"), _
             Category("Blockfüllung-Eigenschaften")> _
            Public Property BlockDistVariaStr() As String
                Get
                    Return pBlockDistVariaStr
                End Get
                Set(ByVal value As String)
                    If value.Length > 0 Then
                        pBlockDistVariaStr = value
                    Else
                        OOCConfigData.PropErr("Wert muss angegeben werden")
                    End If
                End Set
            End Property

            ''' <summary>
            ''' Scale variation follows the same non-empty text rule as the spacing variation. No
            ''' numeric parsing or range check happens in this setter.
            ''' </summary>
            <Browsable(False), _
             DisplayName("Block-Skalierung-Variation"), _
             DefaultValue(0.0), _
             Description("Variation der Skalierung der Blöcke (Prozent, >= 0.0 und <= 100.0)"), _
             Category("Blockfüllung-Eigenschaften")> _
            Public Property BlockScaleVariaStr() As String
                Get
                    Return pBlockScaleVariaStr
                End Get
                Set(ByVal value As String)
                    If value.Length > 0 Then
                        pBlockScaleVariaStr = value
                    Else
                        OOCConfigData.PropErr("Wert muss angegeben werden")
                    End If
                End Set
            End Property

            ''' <summary>
            ''' Rotation variation in degrees as text. The 0 to 360 range from Description is not
            ''' enforced, and only an empty string is rejected.
            ''' </summary>
            <Browsable(False), _
             DisplayName("Block-Drehung-Variation"), _
             DefaultValue(0.0), _
             Description("Variation der Drehung der Blöcke (Winkel basierend auf 360°, >= 0.0 und <= 360.0)"), _
             Category("Blockfüllung-Eigenschaften")> _
            Public Property BlockRotationVariaStr() As String
                Get
                    Return pBlockRotationVariaStr
                End Get
                Set(ByVal value As String)
                    If value.Length > 0 Then
                        pBlockRotationVariaStr = value
                    Else
                        OOCConfigData.PropErr("Wert muss angegeben werden")
                    End If
                End Set
            End Property

            ''' <summary>
            ''' Chooses how BlockDistStr is read. The flag is stored on its own, with no consistency
            ''' check against the distance text.
            ''' </summary>
            <Browsable(False), _
             DisplayName("Block-Abstand ist absolut"), _
             DefaultValue(False), _
             Description("Gibt an, ob Distanz-Angabe absolut (m) angegeben ist, oder bei nein/false: plotbezogen (mm)"), _
             Category("Blockfüllung-Eigenschaften")> _
            Public Property BlockDistIsAbsolute() As Boolean
                Get
                    Return pBlockDistIsAbsolute
                End Get
                Set(ByVal value As Boolean)
                    pBlockDistIsAbsolute = value
                End Set
            End Property

            ''' <summary>
            ''' Unlike most string setters here, this one guards against Nothing and tests the
            ''' trimmed text, then stores the trimmed form. '  Weg 1 ' becomes 'Weg 1', while '   '
            ''' or Nothing are rejected and the old name remains.
            ''' </summary>
            <Browsable(False), _
             DisplayName("DGM-ZielName"), _
             DefaultValue(""), _
             Description("Name des abgeleiteten DGM's"), _
             Category("DGM-Einstellungen")> _
            Public Property DgmDestName() As String
                Get
                    Return pDgmDestName
                End Get
                Set(ByVal value As String)
                    If value IsNot Nothing AndAlso value.Trim().Length > 0 Then
                        pDgmDestName = value.Trim()
                    Else
                        OOCConfigData.PropErr("Dgm-Name muss zumindest ein Zeichen lang sein")
                    End If
                End Set
            End Property

            ''' <summary>
            ''' Stores the trimmed name without requiring content, so an empty or blank entry clears
            ''' the material name. A Nothing argument raises an exception at Trim.
            ''' </summary>
            <Browsable(False), _
             DisplayName("DGM-MaterialName"), _
             DefaultValue(""), _
             Description("Name des Materials, das dem abgeleiteten DGM zugewiesen werden soll" & vbCrLf & "Material muß in Zeichnung definiert sein"), _
             Category("DGM-Einstellungen")> _
            Public Property MaterialName() As String
                Get
                    Return pMaterialName
                End Get
                Set(ByVal value As String)
                    pMaterialName = value.Trim()
                End Set
            End Property

            ''' <summary>
            ''' Plain flag with no dependency checks against the other DGM settings.
            ''' </summary>
            <Browsable(False), _
             DisplayName("DGM-Explode"), _
             DefaultValue(False), _
             Description("Rechnet aus resultierendem Gelände 3DFaces"), _
             Category("DGM-Einstellungen")> _
            Public Property DgmExpToFaces() As Boolean
                Get
                    Return pDgmExpToFaces
                End Get
                Set(ByVal value As Boolean)
                    pDgmExpToFaces = value
                End Set
            End Property

            <Browsable(False), _
             DisplayName("DGM-RemoveInsideData"), _
             DefaultValue(False), _
             Description("Rechnet das abgeleitete Gelände auf Basis der übergebenen Grenzen und eliminiert innenliegende Höheninformationen" & vbCrLf & "Damit können Unebenheiten innerhalb der Grenzen weitestgehend vermieden werden, anwendbar z.B. bei Wegen"), _
             Category("DGM-Einstellungen")> _
            Public Property DgmRemoveInsideData() As Boolean
                Get
                    Return pDgmRemoveInsideData
                End Get
                Set(ByVal value As Boolean)
                    pDgmRemoveInsideData = value
                End Set
            End Property

            ''' <summary>
            ''' Side-face material name, stored as given: untrimmed, possibly empty, and with no
            ''' null check.
            ''' </summary>
            <Browsable(False), _
             DisplayName("DGM-Seite MaterialName"), _
             DefaultValue(""), _
             Description("Name des Materials der Seitenflächen des Verschneidungsobjekts (Böschung)"), _
             Category("DGM-Einstellungen")> _
            Public Property DgmGradingMaterialName() As String
                Get
                    Return pDgmGradingMaterialName
                End Get
                Set(ByVal value As String)
                    pDgmGradingMaterialName = value
                End Set
            End Property

            ''' <summary>
            ''' The check runs on the trimmed text, but the untrimmed value is stored. ' L1 ' passes
            ''' and is kept with its spaces, while '  ' is rejected. A Nothing argument fails at
            ''' Trim before PropErr can run.
            ''' </summary>
            <Browsable(False), _
             DisplayName("DGM-Seite LayerName"), _
             DefaultValue("0"), _
             Description("Name des Layers der Seitenflächen des Verschneidungsobjekts (Böschung)"), _
             Category("DGM-Einstellungen")> _
            Public Property DgmGradingLayerName() As String
                Get
                    Return pDgmGradingLayerName
                End Get
                Set(ByVal value As String)
                    If value.Trim().Length > 0 Then
                        pDgmGradingLayerName = value
                    Else
                        OOCConfigData.PropErr("Layer-Name muss zumindest ein Zeichen lang sein")
                    End If
                End Set
            End Property

            ''' <summary>
            ''' Slope kept as text. Only non-blank input is enforced, and no numeric parsing or
            ''' range check happens here, so '1:2' and 'abc' are both stored, untrimmed.
            ''' </summary>
            <Browsable(False), _
             DisplayName("DGM-Seite Neigung"), _
             DefaultValue(1.0), _
             Description("Neigung der Seitenflächen des Verschneidungsobjekts (Böschung)"), _
             Category("DGM-Einstellungen")> _
            Public Property DgmGradingNeigungStr() As String
                Get
                    Return pDgmGradingNeigungStr
                End Get
                Set(ByVal value As String)
                    If value.Trim().Length > 0 Then
                        pDgmGradingNeigungStr = value
                    Else
                        OOCConfigData.PropErr("Wert muss zumindest ein Zeichen lang sein")
                    End If
                End Set
            End Property

            ''' <summary>
            ''' Target height as text, with the same non-blank rule as DgmGradingNeigungStr. The
            ''' value is stored untrimmed.
            ''' </summary>
            <Browsable(False), _
             DisplayName("DGM-Zielhöhe"), _
             DefaultValue(1.0), _
             Description("Zielhöhe des Verschneidungobjekts"), _
             Category("DGM-Einstellungen")> _
            Public Property DgmGradingDestHeightStr() As String
                Get
                    Return pDgmGradingDestHeightStr
                End Get
                Set(ByVal value As String)
                    If value.Trim().Length > 0 Then
                        pDgmGradingDestHeightStr = value
                    Else
                        OOCConfigData.PropErr("Wert muss zumindest ein Zeichen lang sein")
                    End If
                End Set
            End Property

            ''' <summary>
            ''' Accepts any string. The three height modes named in Description are not checked
            ''' here, so a misspelt mode is stored as it is.
            ''' </summary>
            <Browsable(False), _
             DisplayName("DGM-Zielhöhenberechnung"), _
             DefaultValue("Absolut"), _
             Description("Zielhöhendefinitionstyp ('Absolut' oder 'relativ vom höchsten Punkt der Schnittlinie' oder 'relativ zum tiefsten Punkt der Schnittlinie')"), _
             Category("DGM-Einstellungen")> _
            Public Property DgmGradingDestHeightType() As String
                Get
                    Return pDgmGradingDestHeightType
                End Get
                Set(ByVal value As String)
                    pDgmGradingDestHeightType = value
                End Set
            End Property

            ''' <summary>
            ''' Grading method name stored as given, with no check against a list of known methods.
            ''' </summary>
            <Browsable(False), _
             DisplayName("DGM-Seite Verlaufsart"), _
             DefaultValue("Standard"), _
             Description("Berechnungsmethode für den Verlauf von Kante am Basisgelände zu Kante des neuen Zielgeländes"), _
             Category("DGM-Einstellungen")> _
            Public Property DgmGradingType() As String
                Get
                    Return pDgmGradingType
                End Get
                Set(ByVal value As String)
                    pDgmGradingType = value
                End Set
            End Property

            ''' <summary>
            ''' No validation at all. The text may be a number, a negative value or an attribute
            ''' name, and empty text is accepted.
            ''' </summary>
            <Browsable(False), _
             DisplayName("DGM-Anhebung"), _
             DefaultValue("0.0"), _
             Description("Gelaende wird um angegebenen Wert angehoben (bei negativem Wert abgesenkt), kann Attribut sein"), _
             Category("DGM-Einstellungen")> _
            Public Property DgmMoveUpStr() As String
                Get
                    Return pDgmMoveUpStr
                End Get
                Set(ByVal value As String)
                    pDgmMoveUpStr = value
                End Set
            End Property

            ''' <summary>
            ''' Default True means the sub-objects' colouring is used instead of the colour set on
            ''' this object.
            ''' </summary>
            <Browsable(False), _
             DisplayName("Fuellung von SubObjekten"), _
             DefaultValue(True), _
             Description("Wenn sich ein OoC-Objekt aus Unterobjekten (Mehrfachebenen) definiert, dann bestimmt dieser Schalter, ob die Farbgebung der Unterobjekte oder die hier eingestellte Farbe verwendet wird"), _
             Category("Schraffur")> _
            Public Property FillFromSubObjects() As Boolean
                Get
                    Return pFillFromSubObjects
                End Get
                Set(ByVal value As Boolean)
                    pFillFromSubObjects = value
                End Set
            End Property

            ''' <summary>
            ''' The empty category places this property outside any named group in a grid. The text
            ''' is stored untrimmed and unchecked.
            ''' </summary>
            <Browsable(False), _
             DisplayName("Skalierfaktor global"), _
             DefaultValue(""), _
             Description("globaler Skalierfaktor über alle Abstände und Skalierfaktoren"), _
             Category("")> _
            Public Property GlobalScaleAttribute_Multiplicator() As String
                Get
                    Return pGlobalScaleAttribute_Multiplicator
                End Get
                Set(ByVal value As String)
                    pGlobalScaleAttribute_Multiplicator = value
                End Set
            End Property

            ''' <summary>
            ''' Width multiplier formula, stored as given with no trimming or syntax check.
            ''' </summary>
            <Browsable(False), _
             DisplayName("Breite-Multiplikator"), _
             DefaultValue(""), _
             Description("Breite-Multiplikator: Formel (Mulitplikator für Breite)"), _
             Category("Band")> _
            Public Property WidthMultiplyFormula() As String
                Get
                    Return pWidthMultiplyFormula
                End Get
                Set(ByVal value As String)
                    pWidthMultiplyFormula = value
                End Set
            End Property

            ''' <summary>
            ''' Background block name for labels, stored unchanged, including empty text.
            ''' </summary>
            <Browsable(False), _
             DisplayName("Hintergrund-Blockname"), _
             DefaultValue(""), _
             Description("Blockname für Beschriftungshintergrundblock"), _
             Category("HintergrundBlock")> _
            Public Property BackGroundBlockName() As String
                Get
                    Return pBackGroundBlockName
                End Get
                Set(ByVal value As String)
                    pBackGroundBlockName = value
                End Set
            End Property

            ''' <summary>
            ''' Gap in plot millimetres between the background frame and the text. 0.0 is allowed
            ''' and negatives are rejected.
            ''' </summary>
            <Browsable(False), _
             DisplayName("Hintergrund-Abstand"), _
             DefaultValue(0.0), _
             Description("Abstand des Hintergrundblock-Rahmens zu Beschriftungstext (in Plot-mm)"), _
             Category("HintergrundBlock")> _
            Public Property BackGroundBlockDist() As Double
                Get
                    Return pBackGroundBlockDist
                End Get
                Set(ByVal value As Double)
                    If value >= 0.0 Then
                        pBackGroundBlockDist = value
                    Else
                        OOCConfigData.PropErr("Wert muss >= 0.0 sein")
                    End If
                End Set
            End Property

            ''' <summary>
            ''' This setter and the following multiplier and additive setters trim before storing,
            ''' so ' 2*x ' is kept as '2*x'. They do not reject empty text, and a Nothing argument
            ''' fails at Trim.
            ''' </summary>
            <Browsable(False), _
             DisplayName("SchraffurSkalierung-Multiplikator"), _
             DefaultValue(""), _
             Description("Multiplikator zu Schraffurskalierung (hier sind Formeln und Attribute zugelassen)"), _
             Category("Schraffur")> _
            Public Property HatchScaleMultiplierAtt() As String
                Get
                    Return pHatchScaleMultiplierAtt
                End Get
                Set(ByVal value As String)
                    pHatchScaleMultiplierAtt = value.Trim()
                End Set
            End Property

            ''' <summary>
            ''' Linetype scale multiplier, trimmed like the hatch multiplier and with no further
            ''' check.
            ''' </summary>
            <Browsable(False), _
             DisplayName("LinientypSkalierung-Multiplikator"), _
             DefaultValue(""), _
             Description("Multiplikator zu Linientypskalierung (hier sind Formeln und Attribute zugelassen)"), _
             Category("Blockeigenschaften")> _
            Public Property LTypeScaleMultiplierAtt() As String
                Get
                    Return pLTypeScaleMultiplierAtt
                End Get
                Set(ByVal value As String)
                    pLTypeScaleMultiplierAtt = value.Trim()
                End Set
            End Property

            ''' <summary>
            ''' Multiplier for the background frame gap. The text is trimmed and not otherwise
            ''' checked.
            ''' </summary>
            <Browsable(False), _
             DisplayName("Hintergrund-Abstand-Multiplikator"), _
             DefaultValue(""), _
             Description("Multiplikator zu Abstand des Hintergrundblock-Rahmens zu Beschriftungstext (hier sind Formeln und Attribute zugelassen)"), _
             Category("Symbol-Hintergrund")> _
            Public Property TxtBorderScaleMultiplierAtt() As String
                Get
                    Return pTxtBorderScaleMultiplierAtt
                End Get
                Set(ByVal value As String)
                    pTxtBorderScaleMultiplierAtt = value.Trim()
                End Set
            End Property

            ''' <summary>
            ''' Value added to the hatch angle. The text is trimmed, and empty text is accepted.
            ''' </summary>
            <Browsable(False), _
             DisplayName("SchraffurWinkel-Addierend"), _
             DefaultValue(""), _
             Description("Addierender Wert für Schraffurwinkel (hier sind Formeln und Attribute zugelassen)"), _
             Category("Schraffur")> _
            Public Property HatchAngleAdditiveAtt() As String
                Get
                    Return pHatchAngleAdditiveAtt
                End Get
                Set(ByVal value As String)
                    pHatchAngleAdditiveAtt = value.Trim()
                End Set
            End Property

            ''' <summary>
            ''' Carries only Browsable(False), with no display name, description or category, so any
            ''' property listing falls back to the member name. The setter trims like the
            ''' multipliers above.
            ''' </summary>
            <Browsable(False)> _
            Public Property SegHatchDistAMultiplierAtt() As String
                Get
                    Return pSegHatchDistAMultiplierAtt
                End Get
                Set(ByVal value As String)
                    pSegHatchDistAMultiplierAtt = value.Trim()
                End Set
            End Property

            ''' <summary>
            ''' Second hatch-distance multiplier, with the same trimming and no checks.
            ''' </summary>
            <Browsable(False)> _
            Public Property SegHatchDistBMultiplierAtt() As String
                Get
                    Return pSegHatchDistBMultiplierAtt
                End Get
                Set(ByVal value As String)
                    pSegHatchDistBMultiplierAtt = value.Trim()
                End Set
            End Property

            ''' <summary>
            ''' Follow-line distance multiplier A, trimmed on assignment.
            ''' </summary>
            <Browsable(False)> _
            Public Property FollowLineDistAMultiplierAtt() As String
                Get
                    Return pFollowLineDistAMultiplierAtt
                End Get
                Set(ByVal value As String)
                    pFollowLineDistAMultiplierAtt = value.Trim()
                End Set
            End Property

            ''' <summary>
            ''' Follow-line distance multiplier B, trimmed on assignment.
            ''' </summary>
            <Browsable(False)> _
            Public Property FollowLineDistBMultiplierAtt() As String
                Get
                    Return pFollowLineDistBMultiplierAtt
                End Get
                Set(ByVal value As String)
                    pFollowLineDistBMultiplierAtt = value.Trim()
                End Set
            End Property

            ''' <summary>
            ''' Additive block rotation text, trimmed on assignment and otherwise unchecked.
            ''' </summary>
            <Browsable(False)> _
            Public Property BlockRotAdditiveAtt() As String
                Get
                    Return pBlockRotAdditiveAtt
                End Get
                Set(ByVal value As String)
                    pBlockRotAdditiveAtt = value.Trim()
                End Set
            End Property

            ''' <summary>
            ''' Accepts exactly two forms: the single value 256, or the range 0 to 90. So 0, 45, 90
            ''' and 256 are stored, but 91 or 255 go to PropErr. The error text names 256 as the
            ''' by-layer setting.
            ''' </summary>
            <Browsable(False), _
             DisplayName("Transparenz"), _
             DefaultValue(CShort(256)), _
             Description("Transparenz des Elements (0-90, 256 / ab AutoCAD 2012)"), _
             Category("Elementeigenschaften")> _
            Public Property EntTransparency() As Short
                Get
                    Return pEntTransparency
                End Get
                Set(ByVal value As Short)
                    If value = 256 OrElse (value >= 0 AndAlso value <= 90) Then
                        pEntTransparency = value
                    Else
                        OOCConfigData.PropErr("Transparenzwert muss zwischen 0 (dicht) und 90 (transparent) oder = 256 (vonLayer) liegen")
                    End If
                End Set
            End Property

            ''' <summary>
            ''' Same rule as EntTransparency for the second element: 256, or 0 to 90.
            ''' </summary>
            <Browsable(False), _
             DisplayName("Transparenz2"), _
             DefaultValue(CShort(256)), _
             Description("Transparenz des Elements (0-90, 256 / ab AutoCAD 2012)"), _
             Category("Elementeigenschaften")> _
            Public Property EntTransparency2() As Short
                Get
                    Return pEntTransparency2
                End Get
                Set(ByVal value As Short)
                    If value = 256 OrElse (value >= 0 AndAlso value <= 90) Then
                        pEntTransparency2 = value
                    Else
                        OOCConfigData.PropErr("Transparenzwert2 muss zwischen 0 (dicht) und 90 (transparent) oder = 256 (vonLayer) liegen")
                    End If
                End Set
            End Property

            ''' <summary>
            ''' Same rule for the third element transparency.
            ''' </summary>
            <Browsable(False), _
             DisplayName("Transparenz3"), _
             DefaultValue(CShort(256)), _
             Description("Transparenz des Elements (0-90, 256 / ab AutoCAD 2012)"), _
             Category("Elementeigenschaften")> _
            Public Property EntTransparency3() As Short
                Get
                    Return pEntTransparency3
                End Get
                Set(ByVal value As Short)
                    If value = 256 OrElse (value >= 0 AndAlso value <= 90) Then
                        pEntTransparency3 = value
                    Else
                        OOCConfigData.PropErr("Transparenzwert3 muss zwischen 0 (dicht) und 90 (transparent) oder = 256 (vonLayer) liegen")
                    End If
                End Set
            End Property

            ''' <summary>
            ''' Same rule for the fourth element transparency.
            ''' </summary>
            <Browsable(False), _
             DisplayName("Transparenz4"), _
             DefaultValue(CShort(256)), _
             Description("Transparenz des Elements (0-90, 256 / ab AutoCAD 2012)"), _
             Category("Elementeigenschaften")> _
            Public Property EntTransparency4() As Short
                Get
                    Return pEntTransparency4
                End Get
                Set(ByVal value As Short)
                    If value = 256 OrElse (value >= 0 AndAlso value <= 90) Then
                        pEntTransparency4 = value
                    Else
                        OOCConfigData.PropErr("Transparenzwert4 muss zwischen 0 (dicht) und 90 (transparent) oder = 256 (vonLayer) liegen")
                    End If
                End Set
            End Property

            ''' <summary>
            ''' Layer transparency has no 256 case; only 0 to 90 is accepted. 256 is rejected here
            ''' even though the element transparency setters accept it.
            ''' </summary>
            <Browsable(False), _
             DisplayName("Layer Transparenz"), _
             DefaultValue(CShort(0)), _
             Description("Transparenz des Layers (0-90 / ab AutoCAD 2012)"), _
             Category("Elementeigenschaften")> _
            Public Property LayerTransparency() As Short
                Get
                    Return pLayerTransparency
                End Get
                Set(ByVal value As Short)
                    If value >= 0 AndAlso value <= 90 Then
                        pLayerTransparency = value
                    Else
                        OOCConfigData.PropErr("Layer-Transparenzwert muss zwischen 0 (dicht) und 90 (transparent) liegen")
                    End If
                End Set
            End Property

#Region "Listboxen für Konverter"

            ''' <summary>
            ''' Maps the three follow-line distance modes between integer ids and display texts for
            ''' a property-grid drop-down. _idValues and pArr are parallel arrays: the loops index
            ''' pArr with positions taken from the bounds of _idValues, so both arrays must keep the
            ''' same length and order.
            ''' </summary>
            Public Class FollowLineDistConverter
                Inherits StringConverter

                Private _idValues() As Integer = {0, 1, 2}
                Private pArr() As String = {"fixe Längen", "optimierte Längen", _
                                            "optimierte Längen plus Mittelpunkte kurzer Segmente"}

                ''' <summary>
                ''' Returning True makes a property grid offer the texts as a drop-down.
                ''' GetStandardValuesExclusive is not overridden, so the base answer False lets a
                ''' user type other text as well.
                ''' </summary>
                Public Overloads Overrides Function GetStandardValuesSupported(ByVal context As ITypeDescriptorContext) As Boolean
                    Return True
                End Function

                ''' <summary>
                ''' Returns the display texts, not the ids. The text a user picks is passed back
                ''' through ConvertFrom.
                ''' </summary>
                Public Overloads Overrides Function GetStandardValues(ByVal context As ITypeDescriptorContext) As TypeConverter.StandardValuesCollection
                    Return New TypeConverter.StandardValuesCollection(pArr)
                End Function

                ''' <summary>
                ''' Looks up the text by exact string comparison and returns the id at the same
                ''' position; for example, 'optimierte Längen' gives 1. Culture and context are
                ''' ignored.
                ''' </summary>
                Public Overloads Overrides Function ConvertFrom(ByVal context As System.ComponentModel.ITypeDescriptorContext, ByVal culture As System.Globalization.CultureInfo, ByVal value As Object) As Object
                    ' -1 is the result for unmatched text, including different spacing or a
                    ' Nothing value. The method returns -1 rather than throwing, so callers must
                    ' treat -1 as 'no valid mode'.
                    Dim retvalue As Integer = -1

                    For i As Integer = _idValues.GetLowerBound(0) To _idValues.GetUpperBound(0)
                        If pArr(i) = CStr(value) Then
                            retvalue = _idValues(i)
                            Exit For
                        End If
                    Next

                    Return retvalue
                End Function

                ''' <summary>
                ''' Matches by comparing the string form of each id with CStr(value), so both the
                ''' Integer 2 and the text '2' give 'optimierte Längen plus Mittelpunkte kurzer
                ''' Segmente'. The result is a String, whatever destinationType asks for.
                ''' </summary>
                Public Overloads Overrides Function ConvertTo(ByVal context As System.ComponentModel.ITypeDescriptorContext, ByVal culture As System.Globalization.CultureInfo, ByVal value As Object, ByVal destinationType As Type) As Object
                    Dim retvalue As String = ""
                    Dim found As Boolean = False

                    For i As Integer = _idValues.GetLowerBound(0) To _idValues.GetUpperBound(0)
                        If _idValues(i).ToString = CStr(value) Then
                            retvalue = pArr(i)
                            found = True
                            Exit For
                        End If
                    Next

                    ' Values outside the id list, such as 5, fall back to StringConverter's own
                    ' conversion. For a String destination this renders the value as '5', so the
                    ' grid still shows something.
                    If Not found Then retvalue = CStr(MyBase.ConvertTo(context, culture, value, destinationType))

                    Return retvalue
                End Function


            End Class

            Partial Public Class FollowLineTypeConverter
                Inherits StringConverter

            End Class

#End Region

#End Region


            ''' <summary>
            ''' Builds a new property set bound to OOCDrawFunc and its config data. It then copies
            ''' across only the values whose property names the destination draw-function type
            ''' exposes and this instance also has.
            ''' </summary>
            Public Function Clone(ByRef OOCDrawFunc As OOCObjectDrawFunc, ByVal DestDrawFuncTypeStr As String) As OOCObjectDrawFuncPropA

                ' Assigning to the function name sets the return value at the start, so the rest
                ' of the body fills in that same instance.
                Clone = New OOCObjectDrawFuncPropA(OOCDrawFunc.OOCConfigData, OOCDrawFunc)

                Dim GenericFunc As Object
                'neue eigene Eigenschaftstabelle anlegen
                GenericFunc = OOCConfigData.OOCObjectDrawFunc.getOOCDrawFuncPropsSubType(OOCDrawFunc, DestDrawFuncTypeStr)
                ' Descriptors are fetched once, before the loop. TypeDescriptor.GetProperties
                ' without an attribute filter includes the Browsable(False) properties, so the
                ' hidden settings are copied too.
                Dim FuncProps = TypeDescriptor.GetProperties(Me)
                Dim CloneProps = TypeDescriptor.GetProperties(Clone)

                ' Names that the destination template lists but this instance lacks are skipped.
                ' Those properties on the clone keep whatever values its constructor gave them.
                ' Example: a destination type without SymbVertexEnd_Scale leaves that value on the
                ' clone as the constructor set it.
                For Each tdProp As PropertyDescriptor In TypeDescriptor.GetProperties(GenericFunc)
                    Dim srcPd As PropertyDescriptor = FuncProps(tdProp.Name)
                    If srcPd IsNot Nothing Then
                        ' SetValue goes through the clone's property setter, so trimming and range
                        ' rules run again on each copied value. Any value a setter rejects ends at
                        ' PropErr.
                        CloneProps(tdProp.Name).SetValue(Clone, srcPd.GetValue(Me))
                    End If
                Next

                ' After copying, the clone's back-references are written directly to its fields.
                ' They point to the same OOCDrawFunc and config data that were passed to the
                ' constructor.
                Clone.pOOCConfigData = OOCDrawFunc.OOCConfigData
                Clone.pOOCObjectDrawFunc = OOCDrawFunc


            End Function


        End Class

    End Class


End Namespace
