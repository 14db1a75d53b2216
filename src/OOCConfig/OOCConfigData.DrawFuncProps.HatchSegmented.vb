' Wraps drawing and exchange settings so a PropertyGrid can show and edit them. Each property
' passes its read or write straight through to the OOCDrawFuncPropsA object from the base classes.
' None of these properties keeps a value of its own. The attributes only decide how the grid shows
' a property: whether it is visible, its label, its group, its help text and the default used for
' reset and bold display. They never set or check a value. The hatch class turns a
' System.Drawing.Color into a packed integer and back, with -1 meaning unset. The exchange classes
' form the chain OOCObjectExchangeFunc_Base, ImportBase, ImportGeom, and each constructor passes
' the draw function up that chain.
Imports System.Drawing
Imports System.ComponentModel
Imports System.Windows.Forms.Design
Imports System.ComponentModel.Design

Namespace OOCConfig


Partial Public Class OOCConfigData


#Region "class OOCObjectDrawFuncProps_SymbAtLine... -> class OOCObjectDrawFuncProps_PLineDissolved"

    Partial Public Class OOCObjectDrawFuncProps_SymbAtLineVertexDissolved
        Inherits OOCConfigData.OOCObjectDrawFuncProps_PLineDissolved

#Region "Symbol am Segment-Endpunkt"

        ''' <summary>
        ''' The value is passed through with no range check. The Double literal in DefaultValue
        ''' matches the Double property, so the grid's reset gives back 0.0 and only other values
        ''' show as changed.
        ''' </summary>
        <Browsable(True), _
       DisplayName("Filter Winkel"), _
       DefaultValue(0.0R), _
       Description("Mindestabweichung aus der Geraden zwischen letztem und aktuellem Segment, ab der das Symbol gezeichnet wird"), _
       Category("Segment-Endpunkt")> _
        Public Overloads Property SymbVertexEnd_SegMinAngle() As Double
            Get
                SymbVertexEnd_SegMinAngle = OOCDrawFuncPropsA.SymbVertexEnd_SegMinAngle
            End Get
            Set(ByVal Value As Double)
                OOCDrawFuncPropsA.SymbVertexEnd_SegMinAngle = Value
            End Set
        End Property

        ''' <summary>
        ''' The text is stored exactly as given and is empty by default. Nothing in this class reads
        ''' or parses it.
        ''' </summary>
        <Browsable(True), _
        DisplayName("Filter div."), _
        DefaultValue(""), _
        Description("zusätzliche Filterangabe als Zeichenkette (reserved for future use)"), _
        Category("Segment-Endpunkt")> _
         Public Overloads Property SymbVertexEnd_AddFilter() As String
            Get
                SymbVertexEnd_AddFilter = OOCDrawFuncPropsA.SymbVertexEnd_AddFilter
            End Get
            Set(ByVal Value As String)
                OOCDrawFuncPropsA.SymbVertexEnd_AddFilter = Value
            End Set
        End Property

        ''' <summary>
        ''' The grid shows and parses this Short through the TypeConverter declared on
        ''' OOCObjectDrawFuncPropA. The description lists codes 0 to 4: none, right, left, inward
        ''' into the area and outward from it. The setter lets any Short through without checking
        ''' that range.
        ''' </summary>
        <Browsable(True), _
         DisplayName("Symbol-Ausrichtung"), _
         DefaultValue(0), _
         Description("Winkelkorrektur der Blockeinfügung (0…keine Korrektur, 1…rechts, 2…links, 3…in Fläche nach innen gerichtet, 4…in Fläche nach aussen gerichtet)"), _
         Category("Segment-Endpunkt"), _
         TypeConverter(GetType(OOCObjectDrawFuncPropA.SymbAtVertexAlignmentTypeConverter))> _
        Public Overloads Property SymbVertexEnd_SymbAlignment() As Short
            Get
                SymbVertexEnd_SymbAlignment = OOCDrawFuncPropsA.SymbVertexEnd_SymbAlignment
            End Get
            Set(ByVal Value As Short)
                OOCDrawFuncPropsA.SymbVertexEnd_SymbAlignment = Value
            End Set
        End Property

#End Region

#Region "Polylinien Props"

        ''' <summary>
        ''' Browsable(False) hides this from the grid for this class, but code can still read and
        ''' write it. If the base class declares a property with the same name and type, Overloads
        ''' hides it by signature, so callers holding a base-typed reference reach the base member,
        ''' not this one.
        ''' </summary>
        <Browsable(False), _
  DisplayName("Breite"), _
  DefaultValue(0.0R), _
  Description("Polylinienbreite (mm)"), _
  Category("Polylinie")> _
        Public Overloads Property Width() As Double
            Get
                Width = OOCDrawFuncPropsA.Width
            End Get
            Set(ByVal lnewVal As Double)
                OOCDrawFuncPropsA.Width = lnewVal
            End Set
        End Property

        ''' <summary>
        ''' This is also hidden from the grid. The True default matters only to a designer's reset;
        ''' the actual value always comes from the backing object.
        ''' </summary>
        <Browsable(False), _
         DisplayName("Polyline_LTypGenerierung"), _
         DefaultValue(True), _
         Description("Polyline - Linientypen mit Endpunkten ausrichten oder konstanter Segmentierungsabstand lt. Definition"), _
         Category("Polylinie")> _
        Public Overloads Property PolyLineGen() As Boolean
            Get
                PolyLineGen = OOCDrawFuncPropsA.PolyLineGen
            End Get
            Set(ByVal lnewVal As Boolean)
                OOCDrawFuncPropsA.PolyLineGen = lnewVal
            End Set
        End Property

#End Region

    End Class

#End Region

#Region "class OOCObjectDrawFuncProps_HatchSegmented -> class OOCObjectDrawFuncProps_Base"

    ''' <summary>
    ''' Holds the settings for a segmented hatch: first the segment geometry, then two separate
    ''' hatches, each with an optional boundary polyline. In the colour and transparency members, no
    ''' suffix means hatch 1, suffix 2 means hatch 2, suffix 3 means hatch 1's boundary and suffix 4
    ''' means hatch 2's boundary.
    ''' </summary>
    Public Class OOCObjectDrawFuncProps_HatchSegmented
        Inherits OOCConfigData.OOCObjectDrawFuncProps_Base

#Region "Erzeugung Geometrie"

        ''' <summary>
        ''' DrawFunc is ByRef, so the base constructor could replace the caller's variable. This
        ''' constructor only hands it on.
        ''' </summary>
        Public Sub New(ByRef DrawFunc As OOCObjectDrawFunc)
            MyBase.New(DrawFunc)
        End Sub

        ''' <summary>
        ''' This chains to the base class's myFinalize. The exchange classes further down instead
        ''' call OOCDrawFuncPropsA.myFinalize directly.
        ''' </summary>
        Public Overloads Sub myFinalize()
            MyBase.myFinalize()
        End Sub

        ''' <summary>
        ''' This is the length of each hatch segment. It works together with the multiplier text
        ''' below, which this class stores but never evaluates.
        ''' </summary>
        <Browsable(True), _
DisplayName("Segmentabstand1"), _
DefaultValue(8), _
Description("Länge der einzelnen Schraffursegmente"), _
Category("Schraffur  Segmentierung")> _
        Public Property SegHatchDist() As Double
            Get
                SegHatchDist = OOCDrawFuncPropsA.SegHatchDist
            End Get
            Set(ByVal lnewVal As Double)
                OOCDrawFuncPropsA.SegHatchDist = lnewVal
            End Set
        End Property

        ''' <summary>
        ''' This is kept as text because the description allows formulas and attributes here. No
        ''' parsing or number check happens in this class.
        ''' </summary>
        <Browsable(True), _
DisplayName("Segmentabstand1-Multiplikator"), _
DefaultValue(8), _
Description("Multiplikator zu Segmentabstand (hier sind Formeln und Attribute zugelassen)"), _
Category("Schraffur  Segmentierung")> _
        Public Property SegHatchDistAMultiplierAtt() As String
            Get
                SegHatchDistAMultiplierAtt = OOCDrawFuncPropsA.SegHatchDistAMultiplierAtt
            End Get
            Set(ByVal lnewVal As String)
                OOCDrawFuncPropsA.SegHatchDistAMultiplierAtt = lnewVal
            End Set
        End Property

        ''' <summary>
        ''' The default is -1. According to the description, a theme id here makes the guide
        ''' polyline come from that theme, and SegHatchDist2 and SegAngle are then not used. This
        ''' setter does not clear or change those two.
        ''' </summary>
        <Browsable(True), _
DisplayName("BaseThemeID"), _
DefaultValue(-1), _
Description("ThemenID des Themas, aus welchem die Führungspolylinie ermittelt werden kann (in diesem Fall werden die Parameter 'Segmentabstand 2' und 'SegmentWinkel' nicht berücksichtig)"), _
Category("Schraffur  Segmentierung")> _
        Public Property SegBaseThemeID() As Integer
            Get
                SegBaseThemeID = OOCDrawFuncPropsA.SegBaseThemeID
            End Get
            Set(ByVal lnewVal As Integer)
                OOCDrawFuncPropsA.SegBaseThemeID = lnewVal
            End Set
        End Property

        ''' <summary>
        ''' This is the length of the odd-numbered segments. It only applies when the segments are
        ''' built from SegAngle, not from a guide line given by SegBaseThemeID.
        ''' </summary>
        <Browsable(True), _
DisplayName("Segmentabstand2"), _
DefaultValue(8), _
Description("Länge der ungeraden Schraffursegmente (gültig nur bei Schraffurerstellung über Winkel, nicht gültig bei Schraffurerstellung über Verlaufslinie/Angabe BasisThemeID)"), _
Category("Schraffur  Segmentierung")> _
        Public Property SegHatchDist2() As Double
            Get
                SegHatchDist2 = OOCDrawFuncPropsA.SegHatchDist2
            End Get
            Set(ByVal lnewVal As Double)
                OOCDrawFuncPropsA.SegHatchDist2 = lnewVal
            End Set
        End Property

        ''' <summary>
        ''' This is the text multiplier for SegHatchDist2, stored unparsed in the same way as the
        ''' multiplier for the first distance.
        ''' </summary>
        <Browsable(True), _
DisplayName("Segmentabstand2-Multiplikator"), _
DefaultValue(8), _
Description("Multiplikator zu Segmentabstand 2 (hier sind Formeln und Attribute zugelassen)"), _
Category("Schraffur  Segmentierung")> _
        Public Property SegHatchDistBMultiplierAtt() As String
            Get
                SegHatchDistBMultiplierAtt = OOCDrawFuncPropsA.SegHatchDistBMultiplierAtt
            End Get
            Set(ByVal lnewVal As String)
                OOCDrawFuncPropsA.SegHatchDistBMultiplierAtt = lnewVal
            End Set
        End Property

        ''' <summary>
        ''' This is a string so that an attribute reference written as &lt;&lt;...&gt;&gt; can stand
        ''' where a number would go. Both numeric and attribute forms are passed through unchanged.
        ''' </summary>
        <Browsable(True), _
DisplayName("SegmentWinkel"), _
DefaultValue(0), _
Description("Winkel der Schraffursegmente (gültig nur bei Schraffurerstellung über Winkel, nicht gültig bei Schraffurerstellung über Verlaufslinie/Angabe BasisThemeID), bei Angabe von OOCAttribut ist dieses in '<<....>>' anzugeben"), _
Category("Schraffur  Segmentierung")> _
        Public Property SegAngle() As String
            Get
                SegAngle = OOCDrawFuncPropsA.SegAngle
            End Get
            Set(ByVal lnewVal As String)
                OOCDrawFuncPropsA.SegAngle = lnewVal
            End Set
        End Property

        ''' <summary>
        ''' When true, the description says hatches are exploded after insertion, except when the
        ''' pattern is SOLID. This class stores the flag and does not look at HatchPatternName.
        ''' </summary>
        <Browsable(True), _
DisplayName("Ursprung"), _
DefaultValue(False), _
Description("Schraffuren nach Einfügung sprengen (nicht bei Schraffurmuster 'SOLID')"), _
Category("Schraffur  Segmentierung")> _
        Public Property EntExplode() As Boolean
            Get
                EntExplode = OOCDrawFuncPropsA.EntExplode
            End Get
            Set(ByVal lnewVal As Boolean)
                OOCDrawFuncPropsA.EntExplode = lnewVal
            End Set
        End Property

#End Region

#Region "Objektübergreifende Geometrie- und Layerdefinitionen"

        ''' <summary>
        ''' The read-only members in this region expose line settings to code. They are hidden from
        ''' the grid and have no setter, so they cannot be changed through this class.
        ''' </summary>
        <Browsable(False)> _
        Public ReadOnly Property EntLineType() As String
            Get
                EntLineType = OOCDrawFuncPropsA.EntLineType
            End Get
        End Property

        <Browsable(False)> _
        Public ReadOnly Property EntLineTypeScale() As Double
            Get
                EntLineTypeScale = OOCDrawFuncPropsA.EntLineTypeScale
            End Get
        End Property

        <Browsable(False)> _
        Public ReadOnly Property EntLineWeight() As Double
            Get
                EntLineWeight = OOCDrawFuncPropsA.EntLineWeight
            End Get
        End Property

        <Browsable(False)> _
        Public ReadOnly Property EntVisible() As Boolean
            Get
                EntVisible = OOCDrawFuncPropsA.EntVisible
            End Get
        End Property

        <Browsable(False)> _
        Public ReadOnly Property LTypeScaleMultiplierAtt() As String
            Get
                LTypeScaleMultiplierAtt = OOCDrawFuncPropsA.LTypeScaleMultiplierAtt
            End Get
        End Property

#End Region

#Region "Schraffur 1"

        ''' <summary>
        ''' This colour index works as a pair with EntTrueColor. A value of -1 hands the colour over
        ''' to the true colour, and 256 takes it from the layer. The setter enforces neither rule.
        ''' </summary>
        <Browsable(True), _
DisplayName("Farbe"), _
DefaultValue(CShort(-1)), _
Description("Farbe des Elements (AutoCAD-Farbindex, wenn -1 dann wird Truecolor, wenn 256 dann vonLayer übernommen)"), _
Category("Schraffur 1")> _
Public Overloads Property EntColor() As Short
            Get
                EntColor = OOCDrawFuncPropsA.EntColor
            End Get
            Set(ByVal lnewVal As Short)
                OOCDrawFuncPropsA.EntColor = lnewVal
            End Set
        End Property

        <Browsable(True), _
DisplayName("Farbe_24"), _
DefaultValue(-1), _
Description("Farbe des Elements (TrueColor, wenn -1 dann wird Layereinstellung übernommen)"), _
Category("Schraffur 1")> _
Public Overloads Property EntTrueColor() As Color
            Get
                ' IIf is an ordinary function, so Color.FromArgb over the three stored parts runs
                ' on every read, even when the packed value is -1. For -1 the Nothing branch is
                ' chosen, and Nothing converted to Color is Color.Empty. The setter turns
                ' Color.Empty back into -1, so an unset colour survives a trip through the grid.
                ' Any other value gives an opaque colour built from EntTrueColorR, G and B.
                EntTrueColor = IIf(OOCDrawFuncPropsA.EntTrueColor <> -1, Color.FromArgb(255, OOCDrawFuncPropsA.EntTrueColorR, OOCDrawFuncPropsA.EntTrueColorG, OOCDrawFuncPropsA.EntTrueColorB), Nothing)
            End Get
            Set(ByVal lnewVal As Color)
                ' Packs the colour into one integer as R*65536 + G*256 + B, and alpha is dropped.
                ' Example: (255, 128, 0) gives 16711680 + 32768 + 0 = 16744448. Byte times an
                ' Integer literal widens to Integer, so the largest result, 16777215, does not
                ' overflow. Color.Empty stores -1, so the layer setting is taken again.
                OOCDrawFuncPropsA.EntTrueColor = IIf(lnewVal.IsEmpty, -1, lnewVal.R * 256 * 256 + lnewVal.G * 256 + lnewVal.B)
            End Set
        End Property

        ''' <summary>
        ''' The description gives 0 to 90, with 256 meaning the value comes from the layer. The
        ''' value is stored without any check.
        ''' </summary>
        <Browsable(True), _
        DisplayName("Farbtransparenz"), _
        DefaultValue(CShort(256)), _
        Description("Farbtransparenz des Elements (0-90, wenn 256 dann vonLayer übernommen)"), _
        Category("Schraffur 1")> _
        Public Overloads Property EntTransparency() As Short
            Get
                EntTransparency = OOCDrawFuncPropsA.EntTransparency
            End Get
            Set(ByVal lnewVal As Short)
                OOCDrawFuncPropsA.EntTransparency = lnewVal
            End Set
        End Property

        ''' <summary>
        ''' This is the angle of the pattern inside the segments. It is separate from SegAngle,
        ''' which sets the angle of the segments themselves.
        ''' </summary>
        <Browsable(True), _
DisplayName("SchraffurWinkel"), _
DefaultValue(0.0R), _
Description("Winkel der Schraffur"), _
Category("Schraffur 1")> _
        Public Overloads Property HatchPatternAngle() As Double
            Get
                HatchPatternAngle = OOCDrawFuncPropsA.HatchPatternAngle
            End Get
            Set(ByVal lnewVal As Double)
                OOCDrawFuncPropsA.HatchPatternAngle = lnewVal
            End Set
        End Property

        ''' <summary>
        ''' The description says the pattern name must exist in the drawing or in the AutoCAD
        ''' defaults, but nothing here checks that. SOLID is also the pattern for which EntExplode
        ''' does not apply.
        ''' </summary>
        <Browsable(True), _
DisplayName("SchraffurMuster"), _
DefaultValue("SOLID"), _
Description("Name des Schraffurmusters (muss in der Zeichnung oder in AutoCAD-Vorgabe enthalten sein)"), _
Category("Schraffur 1")> _
        Public Overloads Property HatchPatternName() As String
            Get
                HatchPatternName = OOCDrawFuncPropsA.HatchPatternName
            End Get
            Set(ByVal lnewVal As String)
                OOCDrawFuncPropsA.HatchPatternName = lnewVal
            End Set
        End Property

        ''' <summary>
        ''' The default is 1.0. The value is passed through unchanged, so zero or negative scales
        ''' reach the backing object.
        ''' </summary>
        <Browsable(True), _
DisplayName("SchraffurSkalierung"), _
DefaultValue(1.0R), _
Description("Skalierung der Schraffur"), _
Category("Schraffur 1")> _
        Public Overloads Property HatchPatternScale() As Double
            Get
                HatchPatternScale = OOCDrawFuncPropsA.HatchPatternScale
            End Get
            Set(ByVal lnewVal As Double)
                OOCDrawFuncPropsA.HatchPatternScale = lnewVal
            End Set
        End Property

#End Region

#Region "Schraffur 1 (Umgrenzung)"

        ''' <summary>
        ''' Turns the boundary polyline of hatch 1 on or off. The width, colour and transparency
        ''' below belong to the same boundary; its colour and transparency use suffix 3, not 1.
        ''' </summary>
        <Browsable(True), _
    DisplayName("PLineDraw"), _
    DefaultValue(False), _
    Description("Polyline 1 (Umgrenzung von Schraffur 1) zeichnen"), _
    Category("Schraffur 1 (Umgrenzung)")> _
        Public Overloads Property PLineDraw1() As Boolean
            Get
                PLineDraw1 = OOCDrawFuncPropsA.PLineDraw1
            End Get
            Set(ByVal lnewVal As Boolean)
                OOCDrawFuncPropsA.PLineDraw1 = lnewVal
            End Set
        End Property

        ''' <summary>
        ''' The width is in mm according to the description. Its DisplayName repeats the one in the
        ''' polyline region, which works because the grid shows it under a different category.
        ''' </summary>
        <Browsable(True), _
        DisplayName("Breite"), _
        DefaultValue(0.0R), _
        Description("Polylinienbreite (mm)"), _
        Category("Schraffur 1 (Umgrenzung)")> _
        Public Overloads Property PLineWidth1() As Double
            Get
                PLineWidth1 = OOCDrawFuncPropsA.PLineWidth1
            End Get
            Set(ByVal lnewVal As Double)
                OOCDrawFuncPropsA.PLineWidth1 = lnewVal
            End Set
        End Property

        <Browsable(True), _
DisplayName("Farbe"), _
DefaultValue(CShort(-1)), _
Description("Farbe des Elements (AutoCAD-Farbindex, wenn -1 dann wird Truecolor, wenn 256 dann vonLayer übernommen)"), _
Category("Schraffur 1 (Umgrenzung)")> _
Public Overloads Property EntColor3() As Short
            Get
                EntColor3 = OOCDrawFuncPropsA.EntColor3
            End Get
            Set(ByVal lnewVal As Short)
                OOCDrawFuncPropsA.EntColor3 = lnewVal
            End Set
        End Property

        <Browsable(True), _
DisplayName("Farbe_24"), _
DefaultValue(-1), _
Description("Farbe des Elements (TrueColor, wenn -1 dann wird Layereinstellung übernommen)"), _
Category("Schraffur 1 (Umgrenzung)")> _
Public Overloads Property EntTrueColor3() As Color
            Get
                ' This reads the same way as EntTrueColor but uses the EntTrueColor3 R, G and B
                ' parts. A stored -1 again returns Color.Empty.
                EntTrueColor3 = IIf(OOCDrawFuncPropsA.EntTrueColor3 <> -1, Color.FromArgb(255, OOCDrawFuncPropsA.EntTrueColor3R, OOCDrawFuncPropsA.EntTrueColor3G, OOCDrawFuncPropsA.EntTrueColor3B), Nothing)
            End Get
            Set(ByVal lnewVal As Color)
                ' Same packing as EntTrueColor: R*65536 + G*256 + B, alpha dropped, Empty gives -1.
                OOCDrawFuncPropsA.EntTrueColor3 = IIf(lnewVal.IsEmpty, -1, lnewVal.R * 256 * 256 + lnewVal.G * 256 + lnewVal.B)
            End Set
        End Property

        <Browsable(True), _
        DisplayName("Farbtransparenz"), _
        DefaultValue(CShort(256)), _
        Description("Farbtransparenz des Elements (0-90, wenn 256 dann vonLayer übernommen)"), _
        Category("Schraffur 1 (Umgrenzung)")> _
        Public Overloads Property EntTransparency3() As Short
            Get
                EntTransparency3 = OOCDrawFuncPropsA.EntTransparency3
            End Get
            Set(ByVal lnewVal As Short)
                OOCDrawFuncPropsA.EntTransparency3 = lnewVal
            End Set
        End Property

#End Region

#Region "Schraffur 1"

        ''' <summary>
        ''' This sits in a second region but uses the same Category text, Schraffur 1, so the grid
        ''' lists it with the pattern settings above. Regions do not affect the grid; only Category
        ''' does, and any difference in that text would open a separate group.
        ''' </summary>
        <Browsable(True), _
DisplayName("SchraffurZeichnen"), _
DefaultValue(False), _
Description("Schraffur 1 ein/aus"), _
Category("Schraffur 1")> _
        Public Property SegHatchVisible1() As Boolean
            Get
                SegHatchVisible1 = OOCDrawFuncPropsA.SegHatchVisible1
            End Get
            Set(ByVal lnewVal As Boolean)
                OOCDrawFuncPropsA.SegHatchVisible1 = lnewVal
            End Set
        End Property

#End Region

#Region "Schraffur 2"

        ''' <summary>
        ''' Hatch 2 repeats hatch 1's members with suffix 2 and its own backing values. Editing one
        ''' hatch therefore never touches the other.
        ''' </summary>
        <Browsable(True), _
DisplayName("Farbe"), _
DefaultValue(CShort(-1)), _
Description("Farbe des Elements (AutoCAD-Farbindex, wenn -1 dann wird Truecolor, wenn 256 dann vonLayer übernommen)"), _
Category("Schraffur 2")> _
Public Overloads Property EntColor2() As Short
            Get
                EntColor2 = OOCDrawFuncPropsA.EntColor2
            End Get
            Set(ByVal lnewVal As Short)
                OOCDrawFuncPropsA.EntColor2 = lnewVal
            End Set
        End Property

        <Browsable(True), _
DisplayName("Farbe_24"), _
DefaultValue(-1), _
Description("Farbe des Elements (TrueColor, wenn -1 dann wird Layereinstellung übernommen)"), _
Category("Schraffur 2")> _
Public Overloads Property EntTrueColor2() As Color
            Get
                ' This reads like EntTrueColor but uses the EntTrueColor2 parts, and a stored -1
                ' gives Color.Empty.
                EntTrueColor2 = IIf(OOCDrawFuncPropsA.EntTrueColor2 <> -1, Color.FromArgb(255, OOCDrawFuncPropsA.EntTrueColor2R, OOCDrawFuncPropsA.EntTrueColor2G, OOCDrawFuncPropsA.EntTrueColor2B), Nothing)
            End Get
            Set(ByVal lnewVal As Color)
                ' Same packing as EntTrueColor: R*65536 + G*256 + B, alpha dropped, Empty gives -1.
                OOCDrawFuncPropsA.EntTrueColor2 = IIf(lnewVal.IsEmpty, -1, lnewVal.R * 256 * 256 + lnewVal.G * 256 + lnewVal.B)
            End Set
        End Property

        <Browsable(True), _
        DisplayName("Farbtransparenz"), _
        DefaultValue(CShort(256)), _
        Description("Farbtransparenz des Elements (0-90, wenn 256 dann vonLayer übernommen)"), _
        Category("Schraffur 2")> _
        Public Overloads Property EntTransparency2() As Short
            Get
                EntTransparency2 = OOCDrawFuncPropsA.EntTransparency2
            End Get
            Set(ByVal lnewVal As Short)
                OOCDrawFuncPropsA.EntTransparency2 = lnewVal
            End Set
        End Property

        <Browsable(True), _
DisplayName("SchraffurWinkel"), _
DefaultValue(0.0R), _
Description("Winkel der Schraffur"), _
Category("Schraffur 2")> _
        Public Overloads Property HatchPatternAngle2() As Double
            Get
                HatchPatternAngle2 = OOCDrawFuncPropsA.HatchPatternAngle2
            End Get
            Set(ByVal lnewVal As Double)
                OOCDrawFuncPropsA.HatchPatternAngle2 = lnewVal
            End Set
        End Property

        <Browsable(True), _
DisplayName("SchraffurMuster"), _
DefaultValue("SOLID"), _
Description("Name des Schraffurmusters (muss in der Zeichnung oder in AutoCAD-Vorgabe enthalten sein)"), _
Category("Schraffur 2")> _
        Public Overloads Property HatchPatternName2() As String
            Get
                HatchPatternName2 = OOCDrawFuncPropsA.HatchPatternName2
            End Get
            Set(ByVal lnewVal As String)
                OOCDrawFuncPropsA.HatchPatternName2 = lnewVal
            End Set
        End Property

        <Browsable(True), _
DisplayName("SchraffurSkalierung"), _
DefaultValue(1.0R), _
Description("Skalierung der Schraffur"), _
Category("Schraffur 2")> _
        Public Overloads Property HatchPatternScale2() As Double
            Get
                HatchPatternScale2 = OOCDrawFuncPropsA.HatchPatternScale2
            End Get
            Set(ByVal lnewVal As Double)
                OOCDrawFuncPropsA.HatchPatternScale2 = lnewVal
            End Set
        End Property

#End Region

#Region "Schraffur 2 (Umgrenzung)"

        ''' <summary>
        ''' Turns the boundary polyline of hatch 2 on or off. Its colour and transparency below use
        ''' suffix 4.
        ''' </summary>
        <Browsable(True), _
    DisplayName("PLineDraw"), _
    DefaultValue(False), _
    Description("Polyline 2 (Umgrenzung von Schraffur 2) zeichnen"), _
    Category("Schraffur 2 (Umgrenzung)")> _
        Public Overloads Property PLineDraw2() As Boolean
            Get
                PLineDraw2 = OOCDrawFuncPropsA.PLineDraw2
            End Get
            Set(ByVal lnewVal As Boolean)
                OOCDrawFuncPropsA.PLineDraw2 = lnewVal
            End Set
        End Property

        <Browsable(True), _
        DisplayName("Breite"), _
        DefaultValue(0.0R), _
        Description("Polylinienbreite (mm)"), _
        Category("Schraffur 2 (Umgrenzung)")> _
        Public Overloads Property PLineWidth2() As Double
            Get
                PLineWidth2 = OOCDrawFuncPropsA.PLineWidth2
            End Get
            Set(ByVal lnewVal As Double)
                OOCDrawFuncPropsA.PLineWidth2 = lnewVal
            End Set
        End Property

        <Browsable(True), _
DisplayName("Farbe"), _
DefaultValue(CShort(-1)), _
Description("Farbe des Elements (AutoCAD-Farbindex, wenn -1 dann wird Truecolor, wenn 256 dann vonLayer übernommen)"), _
Category("Schraffur 2 (Umgrenzung)")> _
Public Overloads Property EntColor4() As Short
            Get
                EntColor4 = OOCDrawFuncPropsA.EntColor4
            End Get
            Set(ByVal lnewVal As Short)
                OOCDrawFuncPropsA.EntColor4 = lnewVal
            End Set
        End Property

        <Browsable(True), _
DisplayName("Farbe_24"), _
DefaultValue(-1), _
Description("Farbe des Elements (TrueColor, wenn -1 dann wird Layereinstellung übernommen)"), _
Category("Schraffur 2 (Umgrenzung)")> _
Public Overloads Property EntTrueColor4() As Color
            Get
                ' This reads like EntTrueColor but uses the EntTrueColor4 parts, and a stored -1
                ' gives Color.Empty.
                EntTrueColor4 = IIf(OOCDrawFuncPropsA.EntTrueColor4 <> -1, Color.FromArgb(255, OOCDrawFuncPropsA.EntTrueColor4R, OOCDrawFuncPropsA.EntTrueColor4G, OOCDrawFuncPropsA.EntTrueColor4B), Nothing)
            End Get
            Set(ByVal lnewVal As Color)
                ' Same packing as EntTrueColor: R*65536 + G*256 + B, alpha dropped, Empty gives -1.
                OOCDrawFuncPropsA.EntTrueColor4 = IIf(lnewVal.IsEmpty, -1, lnewVal.R * 256 * 256 + lnewVal.G * 256 + lnewVal.B)
            End Set
        End Property

        <Browsable(True), _
        DisplayName("Farbtransparenz"), _
        DefaultValue(CShort(256)), _
        Description("Farbe des Elements (0-90, wenn 256 dann vonLayer übernommen)"), _
        Category("Schraffur 2 (Umgrenzung)")> _
        Public Overloads Property EntTransparency4() As Short
            Get
                EntTransparency4 = OOCDrawFuncPropsA.EntTransparency4
            End Get
            Set(ByVal lnewVal As Short)
                OOCDrawFuncPropsA.EntTransparency4 = lnewVal
            End Set
        End Property

#End Region

#Region "Schraffur 2"
        ''' <summary>
        ''' The default is False, the same as SegHatchVisible1, so neither hatch is marked as drawn
        ''' until one of them is switched on.
        ''' </summary>
        <Browsable(True), _
DisplayName("SchraffurZeichnen"), _
DefaultValue(False), _
Description("Schraffur 2 ein/aus"), _
Category("Schraffur 2")> _
        Public Property SegHatchVisible2() As Boolean
            Get
                SegHatchVisible2 = OOCDrawFuncPropsA.SegHatchVisible2
            End Get
            Set(ByVal lnewVal As Boolean)
                OOCDrawFuncPropsA.SegHatchVisible2 = lnewVal
            End Set
        End Property
#End Region

    End Class

#End Region

#Region "class OOCObjectExchangeFunc... -> OOCObjectDrawFuncProps_Base0"
    ''' <summary>
    ''' This is the base of the exchange classes. It derives from OOCObjectDrawFuncProps_Base0, not
    ''' from the _Base used by the hatch class, and adds only the import flag and a myFinalize.
    ''' </summary>
    Public Class OOCObjectExchangeFunc_Base
        Inherits OOCConfigData.OOCObjectDrawFuncProps_Base0

        Public Sub New(ByRef DrawFunc As OOCObjectDrawFunc)
            MyBase.New(DrawFunc)
            ' The flag is set after the base constructor returns, so while that constructor runs,
            ' the flag still has its earlier value. ImportBase and ImportGeom are constructed
            ' through here, so they also end up with True.
            IsForImport = True
        End Sub

        Public Overloads Sub myFinalize()
            ' This finalizes the backing object directly and does not call any base-class
            ' myFinalize.
            OOCDrawFuncPropsA.myFinalize()
        End Sub

    End Class
#End Region

#Region "class OOCObjectExchangeFunc... -> class OOCObjectDrawFuncProps_Base"
    ''' <summary>
    ''' Adds the shape-file exchange settings: a file name, an import filter, import value formulas,
    ''' export formulas and an export filter. All formulas are plain strings stored without parsing,
    ''' and each one is empty by default.
    ''' </summary>
    Public Class OOCObjectExchangeFunc_ImportBase
        Inherits OOCConfigData.OOCObjectExchangeFunc_Base

#Region "Erzeugung Geometrie"

        Public Sub New(ByRef DrawFunc As OOCObjectDrawFunc)
            MyBase.New(DrawFunc)
        End Sub

        Public Overloads Sub myFinalize()
            ' This repeats the body of OOCObjectExchangeFunc_Base.myFinalize instead of calling
            ' it. Both reach the same OOCDrawFuncPropsA.myFinalize, so a change to one must be
            ' copied to the other.
            OOCDrawFuncPropsA.myFinalize()
        End Sub

#Region "Exchange Filenames"
        ''' <summary>
        ''' This is the name of the shape file that holds the element. It is stored as given, with
        ''' no check that the file exists.
        ''' </summary>
        <Browsable(True), _
 DisplayName("ShpExchange_ShapeFileName"), _
 DefaultValue(""), _
 Description("Name des ShapeFiles, in welchem Element enthalten ist"), _
 Category("DateiName (ShapeName)")> _
        Public Overloads Property ShpExchange_ShapeFileName() As String
            Get
                ShpExchange_ShapeFileName = OOCDrawFuncPropsA.ShpExchange_ShapeFileName
            End Get
            Set(ByVal lnewVal As String)
                OOCDrawFuncPropsA.ShpExchange_ShapeFileName = lnewVal
            End Set
        End Property
#End Region

#Region "Import Root"
        ''' <summary>
        ''' The description calls this a formula that decides whether an imported element belongs to
        ''' this object. An empty string is stored as is.
        ''' </summary>
        <Browsable(True), _
DisplayName("ShpIn_ObjectIdEval"), _
DefaultValue(""), _
Description("Formel, nach der ausgewertet wird, ob das Element diesem OoCObject zuzuordnen ist"), _
Category("Import-Filter")> _
        Public Overloads Property ShpIn_ObjectIdEval() As String
            Get
                ShpIn_ObjectIdEval = OOCDrawFuncPropsA.ShpIn_ObjectIdEval
            End Get
            Set(ByVal lnewVal As String)
                OOCDrawFuncPropsA.ShpIn_ObjectIdEval = lnewVal
            End Set
        End Property

        ''' <summary>
        ''' This is a rotation formula for the import direction, which the category names as
        ''' database fields to object attributes.
        ''' </summary>
        <Browsable(True), _
 DisplayName("ShpIn_RotationEval"), _
 DefaultValue(""), _
 Description("definiert die Drehung (Formeln)"), _
Category("Import-Values (DBFields ==> OOCAttr.)")> _
        Public Overloads Property ShpIn_RotationEval() As String
            Get
                ShpIn_RotationEval = OOCDrawFuncPropsA.ShpIn_RotationEval
            End Get
            Set(ByVal lnewVal As String)
                OOCDrawFuncPropsA.ShpIn_RotationEval = lnewVal
            End Set
        End Property

        ''' <summary>
        ''' This works as a pair with ShpIn_DispAbsYEval. Both give position formulas for a label
        ''' that is drawn away from its GIS or annotation point.
        ''' </summary>
        <Browsable(True), _
 DisplayName("ShpIn_DispAbsXEval"), _
 DefaultValue(""), _
 Description("Formel für Position eines Beschriftungsobjekts (GISNode oder Annotaiton), wenn die Darstellung der Beschriftung nicht dem GIS-/Annotation-Punkt entspricht"), _
Category("Import-Values (DBFields ==> OOCAttr.)")> _
Public Overloads Property ShpIn_DispAbsXEval() As String
            Get
                ShpIn_DispAbsXEval = OOCDrawFuncPropsA.ShpIn_DispAbsXEval
            End Get
            Set(ByVal lnewVal As String)
                OOCDrawFuncPropsA.ShpIn_DispAbsXEval = lnewVal
            End Set
        End Property

        ''' <summary>
        ''' This is the Y part of the pair started by ShpIn_DispAbsXEval. It is stored separately,
        ''' so one part can be set without the other.
        ''' </summary>
        <Browsable(True), _
 DisplayName("ShpIn_DispAbsYEval"), _
 DefaultValue(""), _
 Description("Formel für Position eines Beschriftungsobjekts (GISNode oder Annotaiton), wenn die Darstellung der Beschriftung nicht dem GIS-/Annotation-Punkt entspricht"), _
Category("Import-Values (DBFields ==> OOCAttr.)")> _
Public Overloads Property ShpIn_DispAbsYEval() As String
            Get
                ShpIn_DispAbsYEval = OOCDrawFuncPropsA.ShpIn_DispAbsYEval
            End Get
            Set(ByVal lnewVal As String)
                OOCDrawFuncPropsA.ShpIn_DispAbsYEval = lnewVal
            End Set
        End Property

        ''' <summary>
        ''' This is hidden from the grid. When true, the X and Y formulas give the absolute position
        ''' of the annotation point instead of an offset from it.
        ''' </summary>
        <Browsable(False), _
 DisplayName("ShpIn_DispAbs_AsAnnoPosition"), _
 DefaultValue(False), _
 Description("Ob die Angaben ShpIn_DispAbsX und ShpIn_DispAbsY kein Versatz der Darstellung in Bezug aus Annotationpunkt sind, sondern dessen Absolutposition (BPL-NOE Uebernahme von PKV)"), _
Category("Import-Values (DBFields ==> OOCAttr.)")> _
Public Overloads Property ShpIn_DispAbs_AsAnnoPosition() As Boolean
            Get
                ShpIn_DispAbs_AsAnnoPosition = OOCDrawFuncPropsA.ShpIn_DispAbs_AsAnnoPosition
            End Get
            Set(ByVal lnewVal As Boolean)
                OOCDrawFuncPropsA.ShpIn_DispAbs_AsAnnoPosition = lnewVal
            End Set
        End Property
#End Region

#Region "Export Root"
        ''' <summary>
        ''' This is the export direction: it maps object attributes into shape database fields, the
        ''' reverse of the import value formulas.
        ''' </summary>
        <Browsable(True), _
DisplayName("ShpOut_AttributesEval"), _
DefaultValue(""), _
Description("definiert die Zuordnung der OOCAttributes in Shape-DBFelder (Formeln)"), _
Category("Export-Values (OOCAttr. ==> DBFields)")> _
        Public Overloads Property ShpOut_AttributesEval() As String
            Get
                ShpOut_AttributesEval = OOCDrawFuncPropsA.ShpOut_AttributesEval
            End Get
            Set(ByVal lnewVal As String)
                OOCDrawFuncPropsA.ShpOut_AttributesEval = lnewVal
            End Set
        End Property

        ''' <summary>
        ''' The grid labels this ExportFilterEval, while code and the backing member use
        ''' DrawFilterEval. Its formula decides from attribute values whether the export runs at
        ''' all.
        ''' </summary>
        <Browsable(True), _
DisplayName("ExportFilterEval"), _
DefaultValue(""), _
Description("Formel, die bestimmt, ob Exportfunktion auf Basis von Attributswerten ueberhaupt durchgeführt werden soll"), _
Category("Export-Filter")> _
Public Overloads Property DrawFilterEval() As String
            Get
                DrawFilterEval = OOCDrawFuncPropsA.DrawFilterEval
            End Get
            Set(ByVal lnewVal As String)
                OOCDrawFuncPropsA.DrawFilterEval = lnewVal
            End Set
        End Property
#End Region

#End Region

    End Class
#End Region

#Region "class OOCObjectExchangeFunc... -> class OOCObjectDrawFuncProps_PLine"
    Partial Public Class OOCObjectExchangeFunc_ImportGeom
        Inherits OOCConfigData.OOCObjectExchangeFunc_ImportBase

#Region "Erzeugung Geometrie"

        ''' <summary>
        ''' This passes up to ImportBase and then to OOCObjectExchangeFunc_Base, which sets
        ''' IsForImport to True.
        ''' </summary>
        Public Sub New(ByRef DrawFunc As OOCObjectDrawFunc)
            MyBase.New(DrawFunc)
        End Sub

        Public Overloads Sub myFinalize()
            ' This is a third copy of the direct OOCDrawFuncPropsA.myFinalize call, kept apart
            ' from the two above it.
            OOCDrawFuncPropsA.myFinalize()
        End Sub

#End Region
    End Class
#End Region

End Class

End Namespace
