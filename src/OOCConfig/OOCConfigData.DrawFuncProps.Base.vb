' Exposes a set of drawing settings as typed properties for a property-grid editor, using
' System.ComponentModel attributes for display names, categories, help text, default values and
' value converters. Each property forwards its get and set to a member on the object held in
' OOCDrawFuncPropsA, so the properties keep no value of their own and always reflect that object.
' The base class groups element and layer settings, and block-reference, 3D-extrusion,
' terrain-split, terrain-grading and polyline variants inherit it and add their own groups; the
' grading variant builds on the split variant. Every constructor shown passes the drawing function
' on to its base constructor, the 3D variants then set the inherited Is3D flag, and each variant's
' myFinalize either chains to its base or finalizes OOCDrawFuncPropsA directly. Only a few setters
' change or check input: two trim strings, the true-colour setter packs RGB into one integer, and
' one setter enforces a 0 to 3 range.
Namespace OOCConfig
Partial Public Class OOCConfigData
    Partial Public Class OOCObjectDrawFuncProps_Base
        Inherits OOCObjectDrawFuncProps_Base0

#Region "Eigenschaften"
        ''' <summary>
        ''' Entity-level linetype scale; per its Description 0.0 means the drawing's current setting
        ''' applies. As with every property here, DefaultValue is what a property grid compares
        ''' against to show a value as changed and to restore on reset, so it should equal the value
        ''' the stored member starts with.
        ''' </summary>
        <System.ComponentModel.Browsable(True), _
        System.ComponentModel.DisplayName("LinienTypSkalierung"), _
        System.ComponentModel.DefaultValue(0.0), _
        System.ComponentModel.Description("Linientyp-Skalierung des Elements (elementbezogen, nicht die globale LTSCALE-Eigenschaft, wenn 0.0 dann wird aktuelle Zeichnungseinstellung übernommen)"), _
        System.ComponentModel.Category("allgemein Element")> _
        Public Property EntLineTypeScale() As Double
            Get
                ' VB returns a property value by assigning to the property name; the value is read
                ' from OOCDrawFuncPropsA on every call, with nothing cached here, so changes made
                ' to that object elsewhere show up on the next read.
                EntLineTypeScale = OOCDrawFuncPropsA.EntLineTypeScale
            End Get
            Set(ByVal Value As Double)
                ' Stored without range checks, so a negative or very large scale passes through
                ' unchanged.
                OOCDrawFuncPropsA.EntLineTypeScale = Value
            End Set
        End Property

        ''' <summary>
        ''' Multiplier kept as text so it can hold a number, a formula or an attribute reference;
        ''' this class stores the text and does not evaluate it.
        ''' </summary>
        <System.ComponentModel.Browsable(True), _
        System.ComponentModel.DisplayName("LinienTypSkalierung-Multiplikator"), _
        System.ComponentModel.DefaultValue(""), _
        System.ComponentModel.Description("Multiplikator zu Linientypskalierung (hier sind Formeln und Attribute zugelassen)"), _
        System.ComponentModel.Category("allgemein Element")> _
        Public Property LTypeScaleMultiplierAtt() As String
            Get
                LTypeScaleMultiplierAtt = OOCDrawFuncPropsA.LTypeScaleMultiplierAtt
            End Get
            Set(ByVal Value As String)
                ' Leading and trailing white space is removed before storing, so ' abc ' is saved
                ' as 'abc' and later reads return the trimmed text. Value must not be Nothing,
                ' because Trim is called on it as an instance method.
                OOCDrawFuncPropsA.LTypeScaleMultiplierAtt = Value.Trim
            End Set
        End Property

        ''' <summary>
        ''' Entity line weight in millimetres; per its Description -1 means the layer's weight is
        ''' used. It uses a different TypeConverter from LayerLineWeight, so the grid offers a
        ''' different value list here than for the layer weight.
        ''' </summary>
        <System.ComponentModel.Browsable(True), _
        System.ComponentModel.DisplayName("Linienstärke"), _
        System.ComponentModel.DefaultValue(-1.0), _
        System.ComponentModel.Description("LinienStärke des Elements (mm, elementbezogen, nicht layerbezogen, wenn -1 dann wird Layereinstellung übernommen)"), _
        System.ComponentModel.Category("allgemein Element"), _
        System.ComponentModel.TypeConverter(GetType(TypeConv_LineWeightListWithSpecialCodes))> _
        Public Property EntLineWeight() As Double
            Get
                EntLineWeight = OOCDrawFuncPropsA.EntLineWeight
            End Get
            Set(ByVal Value As Double)
                ' No check is made that the number is one of the converter's listed values; any
                ' Double set from code is stored as is.
                OOCDrawFuncPropsA.EntLineWeight = Value
            End Set
        End Property

        ''' <summary>
        ''' Browsable(False) keeps this out of the grid, but code can still read and write it; the
        ''' remaining attributes only take effect if it is made browsable again.
        ''' </summary>
        <System.ComponentModel.Browsable(False), _
        System.ComponentModel.DisplayName("sichtbar"), _
        System.ComponentModel.DefaultValue(True), _
        System.ComponentModel.Description("Sichtbarkeit des Elements"), _
        System.ComponentModel.Category("allgemein Element")> _
        Public Property EntVisible() As Boolean
            Get
                EntVisible = OOCDrawFuncPropsA.EntVisible
            End Get
            Set(ByVal Value As Boolean)
                OOCDrawFuncPropsA.EntVisible = Value
            End Set
        End Property

        ''' <summary>
        ''' CShort(7) makes the default an Int16 like the property. DefaultValueAttribute compares
        ''' with Object.Equals, and a boxed Integer 7 never equals a boxed Short 7, so an Integer
        ''' default would make the grid treat every value as changed.
        ''' </summary>
        <System.ComponentModel.Browsable(True), _
        System.ComponentModel.DisplayName("Farbe"), _
        System.ComponentModel.DefaultValue(CShort(7)), _
        System.ComponentModel.Description("Farbe des Layers (AutoCAD-Farbindex, wenn -1, dann wird Truecolor übernommen)"), _
        System.ComponentModel.Category("allgemein Layer")> _
        Public Property LayerColor() As Int16
            Get
                LayerColor = OOCDrawFuncPropsA.LayerColor
            End Get
            Set(ByVal Value As Int16)
                ' The Description ties this index to LayerTrueColor, with -1 deferring to the true
                ' colour, but this setter does not touch LayerTrueColor; keeping the two
                ' consistent falls to the caller.
                OOCDrawFuncPropsA.LayerColor = Value
            End Set
        End Property

        ''' <summary>
        ''' Converts between the grid's System.Drawing.Color and the packed integer held in
        ''' OOCDrawFuncPropsA, where -1 means no true colour is set.
        ''' </summary>
        <System.ComponentModel.Browsable(True), _
        System.ComponentModel.DisplayName("Farbe_24"), _
        System.ComponentModel.DefaultValue(-1), _
        System.ComponentModel.Description("Farbe des Layers (TrueColor)"), _
        System.ComponentModel.Category("allgemein Layer")> _
        Public Property LayerTrueColor() As System.Drawing.Color
            Get
                ' IIf is an ordinary function and evaluates both branches, so Color.FromArgb runs
                ' even when the packed value is -1; LayerTrueColorR, G and B must then still lie
                ' in 0 to 255, or FromArgb throws. On -1 the chosen Nothing converts to an empty
                ' Color; otherwise the colour is opaque, e.g. R=10, G=20, B=30 gives alpha 255
                ' with those channels.
                LayerTrueColor = CType(IIf(Not (OOCDrawFuncPropsA.LayerTrueColor = -1), System.Drawing.Color.FromArgb(255, OOCDrawFuncPropsA.LayerTrueColorR, OOCDrawFuncPropsA.LayerTrueColorG, OOCDrawFuncPropsA.LayerTrueColorB), Nothing), System.Drawing.Color)
            End Get
            Set(ByVal Value As System.Drawing.Color)
                ' This packs the colour into one integer as R*65536 + G*256 + B, and alpha is
                ' dropped. For example, (R=255, G=128, B=0) gives 16711680 + 32768 + 0 = 16744448,
                ' and the largest possible result is 16777215, which fits an Int32. An empty
                ' colour stores -1, so the layer has no true colour. Only this packed value is written
                ' here; the separate R, G and B fields the getter reads are not set by this line.
                OOCDrawFuncPropsA.LayerTrueColor = IIf(Value.IsEmpty, -1, Value.R * 256 * 256 + Value.G * 256 + Value.B)
            End Set
        End Property

        ''' <summary>
        ''' Int16 layer transparency; the Description gives a range of 0 to 90, and the setter
        ''' stores any Int16 without checking that range. CShort(0) keeps the default's type equal
        ''' to the property's.
        ''' </summary>
        <System.ComponentModel.Browsable(True), _
        System.ComponentModel.DisplayName("Transparenz"), _
        System.ComponentModel.DefaultValue(CShort(0)), _
        System.ComponentModel.Description("Transparenz des Layers (0-90 / ab AutoCAD 2012)"), _
        System.ComponentModel.Category("allgemein Layer")> _
        Public Property LayerTransparency() As Int16
            Get
                LayerTransparency = OOCDrawFuncPropsA.LayerTransparency
            End Get
            Set(ByVal Value As Int16)
                OOCDrawFuncPropsA.LayerTransparency = Value
            End Set
        End Property

        ''' <summary>
        ''' Linetype name stored exactly as given; per its Description the name must already exist
        ''' in the drawing, which this setter does not verify.
        ''' </summary>
        <System.ComponentModel.Browsable(True), _
        System.ComponentModel.DisplayName("LinenTyp"), _
        System.ComponentModel.DefaultValue("Continuous"), _
        System.ComponentModel.Description("Linientyp-Name des Elements (muss in Zeichnung vorhanden sein)"), _
        System.ComponentModel.Category("allgemein Layer")> _
        Public Property LayerLineType() As String
            Get
                LayerLineType = OOCDrawFuncPropsA.LayerLineType
            End Get
            Set(ByVal Value As String)
                OOCDrawFuncPropsA.LayerLineType = Value
            End Set
        End Property

        ''' <summary>
        ''' Layer-level line weight in millimetres, edited through TypeConv_LineWeightList; unlike
        ''' EntLineWeight, its Description gives no -1 meaning.
        ''' </summary>
        <System.ComponentModel.Browsable(True), _
        System.ComponentModel.DisplayName("Linenstärke"), _
        System.ComponentModel.DefaultValue(0.18), _
        System.ComponentModel.Description("LinienStärke des Elements (mm, layerbezogen)"), _
        System.ComponentModel.Category("allgemein Layer"), _
        System.ComponentModel.TypeConverter(GetType(TypeConv_LineWeightList))> _
        Public Property LayerLineWeight() As Double
            Get
                LayerLineWeight = OOCDrawFuncPropsA.LayerLineWeight
            End Get
            Set(ByVal Value As Double)
                OOCDrawFuncPropsA.LayerLineWeight = Value
            End Set
        End Property

        ''' <summary>
        ''' Layer name stored untrimmed, so surrounding spaces become part of the name, unlike the
        ''' trimmed LTypeScaleMultiplierAtt.
        ''' </summary>
        <System.ComponentModel.Browsable(True), _
        System.ComponentModel.DisplayName("Name"), _
        System.ComponentModel.DefaultValue(""), _
        System.ComponentModel.Description("Name des Layers"), _
        System.ComponentModel.Category("allgemein Layer")> _
        Public Property LayerName() As String
            Get
                LayerName = OOCDrawFuncPropsA.LayerName
            End Get
            Set(ByVal Value As String)
                OOCDrawFuncPropsA.LayerName = Value
            End Set
        End Property

        ''' <summary>
        ''' Plot flag of the layer, passed straight through to OOCDrawFuncPropsA.
        ''' </summary>
        <System.ComponentModel.Browsable(True), _
        System.ComponentModel.DisplayName("plotbar"), _
        System.ComponentModel.DefaultValue(True), _
        System.ComponentModel.Description("Plotbarkeit des Layers"), _
        System.ComponentModel.Category("allgemein Layer")> _
        Public Property LayerPlotable() As Boolean
            Get
                LayerPlotable = OOCDrawFuncPropsA.LayerPlotable
            End Get
            Set(ByVal Value As Boolean)
                OOCDrawFuncPropsA.LayerPlotable = Value
            End Set
        End Property

        ''' <summary>
        ''' Draw order applied while the element is created, edited as an Integer through
        ''' DispOrderConverter nested in OOCObjectDrawFuncPropA. DrawOrderFinal below is a separate
        ''' Int16 that its Description ties to the restore-draw-order command.
        ''' </summary>
        <System.ComponentModel.Browsable(True), _
        System.ComponentModel.DisplayName("Anzeigenreihenfolge (bei Erstellung)"), _
        System.ComponentModel.DefaultValue(0), _
        System.ComponentModel.Description("Anzeigenreihenfolge des Elements während Erstellung"), _
        System.ComponentModel.Category("allgemein Element"), _
        System.ComponentModel.TypeConverter(GetType(OOCObjectDrawFuncPropA.DispOrderConverter))> _
        Public Property DispOrder() As Integer
            Get
                DispOrder = OOCDrawFuncPropsA.DispOrder
            End Get
            Set(ByVal Value As Integer)
                OOCDrawFuncPropsA.DispOrder = Value
            End Set
        End Property

        ''' <summary>
        ''' Int16 with a CShort(0) default, so the grid's default comparison works; it is stored
        ''' apart from DispOrder, and changing one leaves the other as it was.
        ''' </summary>
        <System.ComponentModel.Browsable(True), _
        System.ComponentModel.DisplayName("Anzeigenreihenfolge (bei ...herstellen)"), _
        System.ComponentModel.DefaultValue(CShort(0)), _
        System.ComponentModel.Description("Anzeigenreihenfolge des Elements bei 'Darstellungsreihenfolge herstellen'"), _
        System.ComponentModel.Category("allgemein Element")> _
        Public Property DrawOrderFinal() As Int16
            Get
                DrawOrderFinal = OOCDrawFuncPropsA.DrawOrderFinal
            End Get
            Set(ByVal Value As Int16)
                OOCDrawFuncPropsA.DrawOrderFinal = Value
            End Set
        End Property

        ''' <summary>
        ''' Name of a built-in function to trigger, per its Description; it is hidden from the grid
        ''' and filed under the OOC-internal category, so only code sets it.
        ''' </summary>
        <System.ComponentModel.Browsable(False), _
        System.ComponentModel.DisplayName("DispRepPreFunc"), _
        System.ComponentModel.DefaultValue(""), _
        System.ComponentModel.Description("Name einer eingebauten OOCFunktion, die ausgelöst werden soll (z.b. Update einer Topologie, Neugenerieren einer DispRep einer anderen Topologie)"), _
        System.ComponentModel.Category("OOC-internal")> _
        Public Property DispRepPreFunc() As String
            Get
                DispRepPreFunc = OOCDrawFuncPropsA.DispRepPreFunc
            End Get
            Set(ByVal Value As String)
                OOCDrawFuncPropsA.DispRepPreFunc = Value
            End Set
        End Property

        ''' <summary>
        ''' Formula text that, per its Description, decides from attribute values whether the draw
        ''' function runs at all; this property stores it verbatim and neither parses nor checks it.
        ''' </summary>
        <System.ComponentModel.Browsable(True), _
        System.ComponentModel.DisplayName("DrawFilterEval"), _
        System.ComponentModel.DefaultValue(""), _
        System.ComponentModel.Description("Formel, die bestimmt, ob Zeichnungsfunktion auf Basis von Attributswerten ueberhaupt durchgeführt werden soll"), _
        System.ComponentModel.Category("Darstellungsfilter")> _
        Public Property DrawFilterEval() As String
            Get
                DrawFilterEval = OOCDrawFuncPropsA.DrawFilterEval
            End Get
            Set(ByVal Value As String)
                OOCDrawFuncPropsA.DrawFilterEval = Value
            End Set
        End Property
#End Region

    End Class

    ''' <summary>
    ''' Adds block-insertion settings to the base element and layer settings: block name, scale and
    ''' scale formula, rotation, attribute filling, explode and text readability.
    ''' </summary>
    Public Class OOCObjectDrawFuncProps_BlockRefBase
        Inherits OOCObjectDrawFuncProps_Base

        ''' <summary>
        ''' ByRef hands the caller's variable straight to the base constructor; the drawing function
        ''' is only forwarded here, and unlike the 3D variants this constructor leaves Is3D as the
        ''' base sets it.
        ''' </summary>
        Public Sub New(ByRef DrawFunc As OOCObjectDrawFunc)
            MyBase.New(DrawFunc)
        End Sub

        ''' <summary>
        ''' Overloads with the same signature shadows the inherited myFinalize instead of overriding
        ''' it, so which version runs depends on the declared type of the reference used; this one
        ''' only chains to the base.
        ''' </summary>
        Overloads Sub myFinalize()
            MyBase.myFinalize()
        End Sub

#Region "Eigenschaften"
        ''' <summary>
        ''' Attribute fill specification, filled from fixed values or OOC variables per its
        ''' Description; it is kept as raw text and this class does not parse it.
        ''' </summary>
        <System.ComponentModel.Browsable(True), _
        System.ComponentModel.DisplayName("AttributWerte"), _
        System.ComponentModel.DefaultValue(""), _
        System.ComponentModel.Description("Ausfüllen der Attribute aus fixen Werten oder aus OOC-Variablen (Syntax folgt)"), _
        System.ComponentModel.Category("Blockeigenschaften")> _
        Public Property AttFill() As String
            Get
                AttFill = OOCDrawFuncPropsA.AttFill
            End Get
            Set(ByVal Value As String)
                OOCDrawFuncPropsA.AttFill = Value
            End Set
        End Property

        ''' <summary>
        ''' Per its Description the text may append '|||' and a dynamic-block property assignment
        ''' after the block name, as in ANNO.DWG|||Sichtbarkeit:='&lt;&lt;Signatur&gt;&gt;'; the
        ''' setter stores the whole string without splitting it.
        ''' </summary>
        <System.ComponentModel.Browsable(True), _
       System.ComponentModel.DisplayName("BlockName"), _
       System.ComponentModel.DefaultValue(""), _
       System.ComponentModel.Description("Blockname (incl. relativem Pfad von Supportverzeichnissen), wenn dieser Block Eigenschaften eines dynamischen Blocks hat, dann kann nach den Trennzeichen '|||'ein dyn.Blockeigenschaftsname und ein fixer Wert oder ein Attributswert angegeben werden, welches die Eigenschaft definiert (z.b. ANNO.DWG|||Sichtbarkeit:='<<Signatur>>')"), _
       System.ComponentModel.Category("Blockeigenschaften")> _
       Public Property BlockName() As String
            Get
                BlockName = OOCDrawFuncPropsA.BlockName
            End Get
            Set(ByVal Value As String)
                OOCDrawFuncPropsA.BlockName = Value
            End Set
        End Property

        ''' <summary>
        ''' Default 1.0; per its Description a negative value selects scale-independent sizing, and
        ''' because the setter stores the number unchanged the sign is preserved.
        ''' </summary>
        <System.ComponentModel.Browsable(True), _
        System.ComponentModel.DisplayName("BlockSkalierung"), _
        System.ComponentModel.DefaultValue(1.0), _
        System.ComponentModel.Description("Blockskalierung (negativer Wert bedeutet maßstabsunabhängige Skalierung)"), _
        System.ComponentModel.Category("Blockeigenschaften")> _
        Public Property BlockScale() As Double
            Get
                BlockScale = OOCDrawFuncPropsA.BlockScale
            End Get
            Set(ByVal Value As Double)
                OOCDrawFuncPropsA.BlockScale = Value
            End Set
        End Property

        ''' <summary>
        ''' Formula text that its Description treats as a multiplier on BlockScale; the two are
        ''' stored in separate members and nothing here combines them.
        ''' </summary>
        <System.ComponentModel.Browsable(True), _
        System.ComponentModel.DisplayName("BlockSkalierung-Formel"), _
        System.ComponentModel.DefaultValue(""), _
        System.ComponentModel.Description("Blockskalierung-Ergänzung: Formel (Mulitplikator für BlockSkalierung)"), _
        System.ComponentModel.Category("Blockeigenschaften")> _
        Public Property BlockScaleAddFormula() As String
            Get
                BlockScaleAddFormula = OOCDrawFuncPropsA.BlockScaleAddFormula
            End Get
            Set(ByVal Value As String)
                OOCDrawFuncPropsA.BlockScaleAddFormula = Value
            End Set
        End Property

        ''' <summary>
        ''' Small Int16 code shown through BlockScaleAddAttScaleTypeConverter; its setter is the
        ''' only one in these classes that rejects input.
        ''' </summary>
        <System.ComponentModel.Browsable(True), _
       System.ComponentModel.DisplayName("BlockSkalierung-Formel-Attributsverhalten"), _
       System.ComponentModel.DefaultValue(0), _
       System.ComponentModel.Description("Blockskalierung-Ergänzung: Attributsskalierverhalten"), _
       System.ComponentModel.Category("Blockeigenschaften"), _
       System.ComponentModel.TypeConverter(GetType(OOCObjectDrawFuncPropA.BlockScaleAddAttScaleTypeConverter))> _
       Public Property BlockScaleAddAttScaleType() As Int16
            Get
                BlockScaleAddAttScaleType = OOCDrawFuncPropsA.BlockScaleAddAttScaleType
            End Get
            Set(ByVal Value As Int16)
                ' Accepts 0 through 3 inclusive: 2 is stored, while 4 or -1 takes the Else branch,
                ' the assignment is skipped and the previous value stays.
                If Value >= 0 AndAlso Value <= 3 Then
                    OOCDrawFuncPropsA.BlockScaleAddAttScaleType = Value
                Else
                    ' Whether the user sees an error depends on what PropErr does with this German
                    ' message; this branch itself writes nothing to OOCDrawFuncPropsA.
                    PropErr("BlockSkalierung-Attributsverhalten muss >= 0 und <= 3 sein")
                End If
            End Set
        End Property

        ''' <summary>
        ''' Flag to explode the element after insertion; per its Description attributes then become
        ''' text, and only blocks or hatches are affected.
        ''' </summary>
        <System.ComponentModel.Browsable(True), _
        System.ComponentModel.DisplayName("Ursprung"), _
        System.ComponentModel.DefaultValue(False), _
        System.ComponentModel.Description("Element nach Einfügung sprengen (aus Attributen wird Text, derzeit nur Block oder Hatch)"), _
        System.ComponentModel.Category("Blockeigenschaften")> _
        Public Property EntExplode() As Boolean
            Get
                EntExplode = OOCDrawFuncPropsA.EntExplode
            End Get
            Set(ByVal Value As Boolean)
                OOCDrawFuncPropsA.EntExplode = Value
            End Set
        End Property

        ''' <summary>
        ''' The only property here without a Description attribute, so the grid shows no help text
        ''' for it; the value is stored as a plain Double with no unit conversion.
        ''' </summary>
        <System.ComponentModel.Browsable(True), _
        System.ComponentModel.DisplayName("Drehung"), _
        System.ComponentModel.DefaultValue(0.0), _
        System.ComponentModel.Category("Blockeigenschaften")> _
        Public Property Rotation() As Double
            Get
                Rotation = OOCDrawFuncPropsA.Rotation
            End Get
            Set(ByVal Value As Double)
                OOCDrawFuncPropsA.Rotation = Value
            End Set
        End Property

        ''' <summary>
        ''' Text added to Rotation, 90-degree based per its Description and allowed to hold formulas
        ''' or attributes; it is stored apart from Rotation and, unlike LTypeScaleMultiplierAtt, is
        ''' not trimmed.
        ''' </summary>
        <System.ComponentModel.Browsable(True), _
       System.ComponentModel.DisplayName("Drehung-Addierend"), _
       System.ComponentModel.DefaultValue(""), _
       System.ComponentModel.Description("Addierender Wert für Drehung, 90°-basierend (hier sind Formeln und Attribute zugelassen)"), _
       System.ComponentModel.Category("Blockeigenschaften")> _
       Public Property BlockRotAdditiveAtt() As String
            Get
                BlockRotAdditiveAtt = OOCDrawFuncPropsA.BlockRotAdditiveAtt
            End Get
            Set(ByVal Value As String)
                OOCDrawFuncPropsA.BlockRotAdditiveAtt = Value
            End Set
        End Property

        ''' <summary>
        ''' Integer code for whether and how texts and attributes are turned to read upright, shown
        ''' through AttributLesbarTypeConverter; the setter accepts any Integer.
        ''' </summary>
        <System.ComponentModel.Browsable(True), _
       System.ComponentModel.DisplayName("TextLesbar"), _
       System.ComponentModel.DefaultValue(0), _
       System.ComponentModel.Description("bestimmt, ob und wie Texte/Attribute in planlesbare Richtung gedreht werden sollen"), _
       System.ComponentModel.Category("Texteigenschaften"), _
       System.ComponentModel.TypeConverter(GetType(OOCObjectDrawFuncPropA.AttributLesbarTypeConverter))> _
        Public Property TextLesbar() As Integer
            Get
                TextLesbar = OOCDrawFuncPropsA.TextLesbar
            End Get
            Set(ByVal Value As Integer)
                OOCDrawFuncPropsA.TextLesbar = Value
            End Set
        End Property
#End Region
    End Class

    ''' <summary>
    ''' Settings for extruding elements into 3D: material, base-height type and addition, extrusion
    ''' height, a target-edge theme, an offset and neighbour exclusions.
    ''' </summary>
    Public Class OOCObjectDrawFuncProps_3DExtrude
        Inherits OOCObjectDrawFuncProps_Base
        Public Sub New(ByRef DrawFunc As OOCObjectDrawFunc)
            MyBase.New(DrawFunc)
            ' Is3D is set only after the base constructor returns, so anything the base
            ' constructor does still sees the flag's earlier value.
            Is3D = True
        End Sub

        Overloads Sub myFinalize()
            ' Finalizes OOCDrawFuncPropsA directly instead of calling MyBase.myFinalize as
            ' OOCObjectDrawFuncProps_BlockRefBase does, so only that object's finalization runs
            ' for this type.
            OOCDrawFuncPropsA.myFinalize()
        End Sub

#Region "Eigenschaften"
        ''' <summary>
        ''' Writes the same MaterialName member that OOCObjectDrawFuncProps_DgmSplit exposes, only
        ''' under a different category and display name.
        ''' </summary>
        <System.ComponentModel.Browsable(True), _
        System.ComponentModel.DisplayName("MaterialName"), _
        System.ComponentModel.DefaultValue(""), _
        System.ComponentModel.Description("Name des Materials, das den Extrusionselementen zugewiesen werden soll" & vbNewLine & _
                                        "Material muß in Zeichnung definiert sein oder es wird mit Standardwerten erzeugt"), _
        System.ComponentModel.Category("Extrusion")> _
        Public Property MaterialName() As String
            Get
                MaterialName = OOCDrawFuncPropsA.MaterialName
            End Get
            Set(ByVal Value As String)
                OOCDrawFuncPropsA.MaterialName = Value
            End Set
        End Property

        ''' <summary>
        ''' Int16 code for the base height relative to terrain, edited through
        ''' ThreeDBaseHeightTypeConverter; the setter stores any Int16.
        ''' </summary>
        <System.ComponentModel.Browsable(True), _
        System.ComponentModel.DisplayName("Basishöhentyp"), _
        System.ComponentModel.DefaultValue(0), _
        System.ComponentModel.Description("Definition, auf welcher Basishöhe in Bezug auf Gelände das Element gebaut werden soll"), _
        System.ComponentModel.Category("Extrusion"), _
        System.ComponentModel.TypeConverter(GetType(OOCObjectDrawFuncPropA.ThreeDBaseHeightTypeConverter))> _
        Public Property ThreeDBaseHeightType() As Int16
            Get
                ThreeDBaseHeightType = OOCDrawFuncPropsA.ThreeDBaseHeightType
            End Get
            Set(ByVal Value As Int16)
                OOCDrawFuncPropsA.ThreeDBaseHeightType = Value
            End Set
        End Property

        ''' <summary>
        ''' Kept as a string so a plain number or a formula with an OOC attribute fits the same
        ''' field; the default is the string '0' to match the property's type.
        ''' </summary>
        <System.ComponentModel.Browsable(True), _
        System.ComponentModel.DisplayName("Basishöhe Addition"), _
        System.ComponentModel.DefaultValue("0"), _
        System.ComponentModel.Description("Erhöhung der Basishöhe um diesen Wert (oder einer Formel mit OOC-Attribut)"), _
        System.ComponentModel.Category("Extrusion")> _
        Public Property ThreeDBaseHeightAddValueStr() As String
            Get
                ThreeDBaseHeightAddValueStr = OOCDrawFuncPropsA.ThreeDBaseHeightAddValueStr
            End Get
            Set(ByVal Value As String)
                OOCDrawFuncPropsA.ThreeDBaseHeightAddValueStr = Value
            End Set
        End Property

        ''' <summary>
        ''' Extrusion height as text, either a number or a formula with an OOC attribute; it is
        ''' stored untrimmed and unparsed.
        ''' </summary>
        <System.ComponentModel.Browsable(True), _
        System.ComponentModel.DisplayName("Extrusionshöhe"), _
        System.ComponentModel.DefaultValue("0"), _
        System.ComponentModel.Description("Höhe der Extrusion (oder Formel mit OOC-Attribut)"), _
        System.ComponentModel.Category("Extrusion")> _
        Public Property ThreeDExtrusionHeightStr() As String
            Get
                ThreeDExtrusionHeightStr = OOCDrawFuncPropsA.ThreeDExtrusionHeightStr
            End Get
            Set(ByVal Value As String)
                OOCDrawFuncPropsA.ThreeDExtrusionHeightStr = Value
            End Set
        End Property

        ''' <summary>
        ''' Int32 theme ID that, per its Description, sets the direction of area extrusion, for
        ''' example towards ridge lines; the default is 0.
        ''' </summary>
        <System.ComponentModel.Browsable(True), _
        System.ComponentModel.DisplayName("Extrusionsziel-OOCThema"), _
        System.ComponentModel.DefaultValue(0), _
        System.ComponentModel.Description("Bei Flächenextrusion kann hier ein OoC-Theme angegeben werden, in welche Richtung die Extrusion stattfindet." & vbNewLine & _
                                            "Beispiel: die Extrusion einer Gebaeudeoberkante zu Firstlinien"), _
        System.ComponentModel.Category("Extrusion-Zielkante")> _
        Public Property SegBaseThemeID() As Int32
            Get
                SegBaseThemeID = OOCDrawFuncPropsA.SegBaseThemeID
            End Get
            Set(ByVal Value As Int32)
                OOCDrawFuncPropsA.SegBaseThemeID = Value
            End Set
        End Property

        ''' <summary>
        ''' Signed offset in metres per its Description: for areas positive moves outward and
        ''' negative inward; for lines positive goes right of the guide polyline's direction. It
        ''' writes the same OffsetDist member as the polyline variant, whose Description gives
        ''' different units.
        ''' </summary>
        <System.ComponentModel.Browsable(True), _
        System.ComponentModel.DisplayName("VersatzAbstand"), _
        System.ComponentModel.DefaultValue(0.0), _
        System.ComponentModel.Description("Versatz in Bezug auf OOC-Element (Einheiten in m)" & vbNewLine & _
                                            "FlächenTyp: positiver Wert ... nach aussen, negativer Wert ... nach innen" & vbNewLine & _
                                            "LinienTyp: positiver Wert ... nach rechts, negativer Wert ... nach links (in Bezug zu Zeichnungsrichtung der Führungspolylinie"), _
        System.ComponentModel.Category("Extrusion-Basiskante")> _
        Public Property OffsetDist() As Double
            Get
                OffsetDist = OOCDrawFuncPropsA.OffsetDist
            End Get
            Set(ByVal Value As Double)
                OOCDrawFuncPropsA.OffsetDist = Value
            End Set
        End Property

        ''' <summary>
        ''' Semicolon-separated neighbour object IDs, each optionally followed by '@' and a theme ID
        ''' per its Description, e.g. '12;15@3'; borders to these neighbours get no display.
        ''' </summary>
        <System.ComponentModel.Browsable(True), _
        System.ComponentModel.DisplayName("OOCObjIDs Nachbarn f. Darstellung auslassen"), _
        System.ComponentModel.DefaultValue(""), _
        System.ComponentModel.Description("OOCObjectIDs (mit ';' getrennt) von möglichen Nachbarn, wo an der Grenze zu diesen keine Darstellung erzeugt werden soll" & vbNewLine & _
                                          "20080524 hinzugefügt: wenn Grenzen (Flächen oder Linien) eines anderen Themas mitgerechnet werden sollen, dann erfolgt Angabe: OOCObjectID @ OOCThemeID (ohne Leerschritte)"), _
        System.ComponentModel.Category("Nachbarbezogene Darstellung")> _
        Public Property OOCObjIDsNeighboursNoDispRep() As String
            Get
                OOCObjIDsNeighboursNoDispRep = OOCDrawFuncPropsA.OOCObjIDsNeighboursNoDispRep
            End Get
            Set(ByVal Value As String)
                ' Only the ends of the whole string are trimmed, so ' 12;15 ' becomes '12;15'
                ' while spaces inside the list remain; Value must not be Nothing because Trim is
                ' called on it.
                OOCDrawFuncPropsA.OOCObjIDsNeighboursNoDispRep = Value.Trim
            End Set
        End Property
#End Region

    End Class

    ''' <summary>
    ''' Settings for deriving a named terrain model from the base terrain: target name, material,
    ''' conversion to faces, removal of inside height data and a vertical shift.
    ''' </summary>
    Public Class OOCObjectDrawFuncProps_DgmSplit
        Inherits OOCObjectDrawFuncProps_Base
        Public Sub New(ByRef DrawFunc As OOCObjectDrawFunc)
            MyBase.New(DrawFunc)
            ' As in the extrusion variant, Is3D is set after the base constructor has run;
            ' OOCObjectDrawFuncProps_DgmGrading inherits this through its own constructor.
            Is3D = True
        End Sub

        Overloads Sub myFinalize()
            ' Finalizes OOCDrawFuncPropsA directly, bypassing MyBase.myFinalize;
            ' OOCObjectDrawFuncProps_DgmGrading reaches this same call through its chain.
            OOCDrawFuncPropsA.myFinalize()
        End Sub

#Region "Eigenschaften"
        ''' <summary>
        ''' Name given to the derived terrain model, stored as entered.
        ''' </summary>
        <System.ComponentModel.Browsable(True), _
        System.ComponentModel.DisplayName("DGM-ZielName"), _
        System.ComponentModel.DefaultValue(""), _
        System.ComponentModel.Description("Name des abgeleiteten DGM's"), _
        System.ComponentModel.Category("DGM-Einstellungen")> _
        Public Property DgmDestName() As String
            Get
                DgmDestName = OOCDrawFuncPropsA.DgmDestName
            End Get
            Set(ByVal Value As String)
                OOCDrawFuncPropsA.DgmDestName = Value
            End Set
        End Property

        ''' <summary>
        ''' Shares the MaterialName member with the extrusion variant, so switching a drawing
        ''' function between these types keeps the same material text.
        ''' </summary>
        <System.ComponentModel.Browsable(True), _
        System.ComponentModel.DisplayName("DGM-MaterialName"), _
        System.ComponentModel.DefaultValue(""), _
        System.ComponentModel.Description("Name des Materials, das dem abgeleiteten DGM zugewiesen werden soll" & vbNewLine & _
                                        "Material muß in Zeichnung definiert sein oder es wird mit Standardwerten erzeugt"), _
        System.ComponentModel.Category("DGM-Einstellungen")> _
        Public Property MaterialName() As String
            Get
                MaterialName = OOCDrawFuncPropsA.MaterialName
            End Get
            Set(ByVal Value As String)
                OOCDrawFuncPropsA.MaterialName = Value
            End Set
        End Property

        ''' <summary>
        ''' When set, per its Description the resulting terrain is converted into 3D faces; the
        ''' setter only stores the flag.
        ''' </summary>
        <System.ComponentModel.Browsable(True), _
        System.ComponentModel.DisplayName("DGM-Explode"), _
        System.ComponentModel.DefaultValue(False), _
        System.ComponentModel.Description("Rechnet aus resultierendem Gelände 3DFaces"), _
        System.ComponentModel.Category("DGM-Einstellungen")> _
        Public Property DgmExpToFaces() As Boolean
            Get
                DgmExpToFaces = OOCDrawFuncPropsA.DgmExpToFaces
            End Get
            Set(ByVal Value As Boolean)
                OOCDrawFuncPropsA.DgmExpToFaces = Value
            End Set
        End Property

        ''' <summary>
        ''' Per its Description, rebuilds the derived terrain from the given boundaries and drops
        ''' interior height data to avoid bumps, e.g. on paths; OOCObjectDrawFuncProps_DgmGrading
        ''' redeclares it hidden.
        ''' </summary>
        <System.ComponentModel.Browsable(True), _
       System.ComponentModel.DisplayName("DGM-RemoveInsideData"), _
       System.ComponentModel.DefaultValue(False), _
       System.ComponentModel.Description("Rechnet das abgeleitete Gelände auf Basis der übergebenen Grenzen und eliminiert innenliegende Höheninformationen" & vbNewLine & _
                                         "Damit können Unebenheiten innerhalb der Grenzen weitestgehend vermieden werden, anwendbar z.B. bei Wegen"), _
       System.ComponentModel.Category("DGM-Einstellungen")> _
        Public Property DgmRemoveInsideData() As Boolean
            Get
                DgmRemoveInsideData = OOCDrawFuncPropsA.DgmRemoveInsideData
            End Get
            Set(ByVal Value As Boolean)
                OOCDrawFuncPropsA.DgmRemoveInsideData = Value
            End Set
        End Property

        ''' <summary>
        ''' Vertical shift kept as text so it can be an attribute; per its Description a negative
        ''' value lowers the terrain. The default is the string '0.0'.
        ''' </summary>
        <System.ComponentModel.Browsable(True), _
        System.ComponentModel.DisplayName("DGM-Anhebung"), _
        System.ComponentModel.DefaultValue("0.0"), _
        System.ComponentModel.Description("Gelaende wird um angegebenen Wert angehoben (bei negativem Wert abgesenkt), kann Attribut sein"), _
        System.ComponentModel.Category("DGM-Einstellungen")> _
        Public Property DgmMoveUpStr() As String
            Get
                DgmMoveUpStr = OOCDrawFuncPropsA.DgmMoveUpStr
            End Get
            Set(ByVal Value As String)
                OOCDrawFuncPropsA.DgmMoveUpStr = Value
            End Set
        End Property
#End Region

    End Class

    ''' <summary>
    ''' Extends the split settings with slope-side settings: side material and layer, slope, target
    ''' height and its type, and the side progression method.
    ''' </summary>
    Public Class OOCObjectDrawFuncProps_DgmGrading
        Inherits OOCObjectDrawFuncProps_DgmSplit
        Public Sub New(ByRef DrawFunc As OOCObjectDrawFunc)
            ' Goes through the DgmSplit constructor, so Is3D ends up True even though nothing here
            ' sets it.
            MyBase.New(DrawFunc)
        End Sub

        Overloads Sub myFinalize()
            ' Chains to the DgmSplit myFinalize, which finalizes OOCDrawFuncPropsA.
            MyBase.myFinalize()
        End Sub

#Region "Eigenschaften"
        ''' <summary>
        ''' Redeclared only to attach Browsable(False) and hide the inherited option in the grid for
        ''' grading; it still reads and writes the same DgmRemoveInsideData member, so a value set
        ''' earlier through the split type stays stored.
        ''' </summary>
        <System.ComponentModel.Browsable(False), _
       System.ComponentModel.DisplayName("DGM-RemoveInsideData"), _
       System.ComponentModel.DefaultValue(False), _
       System.ComponentModel.Description("Rechnet das abgeleitete Gelände auf Basis der übergebenen Grenzen und eliminiert innenliegende Höheninformationen" & vbNewLine & _
                                         "Damit können Unebenheiten innerhalb der Grenzen weitestgehend vermieden werden, anwendbar z.B. bei Wegen"), _
       System.ComponentModel.Category("DGM-Einstellungen")> _
        Public Overloads Property DgmRemoveInsideData() As Boolean
            Get
                DgmRemoveInsideData = OOCDrawFuncPropsA.DgmRemoveInsideData
            End Get
            Set(ByVal Value As Boolean)
                OOCDrawFuncPropsA.DgmRemoveInsideData = Value
            End Set
        End Property

        ''' <summary>
        ''' Material name for the slope side faces, stored apart from the MaterialName used for the
        ''' derived terrain.
        ''' </summary>
        <System.ComponentModel.Browsable(True), _
       System.ComponentModel.DisplayName("DGM-Seite MaterialName"), _
       System.ComponentModel.DefaultValue(""), _
       System.ComponentModel.Description("Name des Materials der Seitenflächen des Verschneidungsobjekts (Böschung)"), _
       System.ComponentModel.Category("DGM-Einstellungen")> _
        Public Property DgmGradingMaterialName() As String
            Get
                DgmGradingMaterialName = OOCDrawFuncPropsA.DgmGradingMaterialName
            End Get
            Set(ByVal Value As String)
                OOCDrawFuncPropsA.DgmGradingMaterialName = Value
            End Set
        End Property

        ''' <summary>
        ''' Layer name for the slope side faces; the default is the string '0', matching the
        ''' property's type.
        ''' </summary>
        <System.ComponentModel.Browsable(True), _
       System.ComponentModel.DisplayName("DGM-Seite LayerName"), _
       System.ComponentModel.DefaultValue("0"), _
       System.ComponentModel.Description("Name des Layers der Seitenflächen des Verschneidungsobjekts (Böschung)"), _
       System.ComponentModel.Category("DGM-Einstellungen")> _
        Public Property DgmGradingLayerName() As String
            Get
                DgmGradingLayerName = OOCDrawFuncPropsA.DgmGradingLayerName
            End Get
            Set(ByVal Value As String)
                OOCDrawFuncPropsA.DgmGradingLayerName = Value
            End Set
        End Property

        ''' <summary>
        ''' Slope kept as text; per its Description it is an average slope measured from the mean
        ''' height of the section line on the base terrain.
        ''' </summary>
        <System.ComponentModel.Browsable(True), _
       System.ComponentModel.DisplayName("DGM-Seite Neigung"), _
       System.ComponentModel.DefaultValue(1.0), _
       System.ComponentModel.Description("Neigung der Seitenflächen des Verschneidungsobjekts (Böschung)" & vbNewLine & _
                                         "Durchschnittliche Neigung, gerechnet von der mittleren Höhe der Schnittlinie am Basisgelände"), _
       System.ComponentModel.Category("DGM-Einstellungen")> _
        Public Property DgmGradingNeigungStr() As String
            Get
                DgmGradingNeigungStr = OOCDrawFuncPropsA.DgmGradingNeigungStr
            End Get
            Set(ByVal Value As String)
                OOCDrawFuncPropsA.DgmGradingNeigungStr = Value
            End Set
        End Property

        ''' <summary>
        ''' Target height as text, read together with DgmGradingDestHeightType, whose Description
        ''' lists an absolute height or one relative to the highest or lowest point of the section
        ''' line.
        ''' </summary>
        <System.ComponentModel.Browsable(True), _
       System.ComponentModel.DisplayName("DGM-Zielhöhe"), _
       System.ComponentModel.DefaultValue(1.0), _
       System.ComponentModel.Description("Zielhöhe des Verschneidungobjekts"), _
       System.ComponentModel.Category("DGM-Einstellungen")> _
        Public Property DgmGradingDestHeightStr() As String
            Get
                DgmGradingDestHeightStr = OOCDrawFuncPropsA.DgmGradingDestHeightStr
            End Get
            Set(ByVal Value As String)
                OOCDrawFuncPropsA.DgmGradingDestHeightStr = Value
            End Set
        End Property

        ''' <summary>
        ''' Free text rather than a converter-backed code, so the setter accepts any string; the
        ''' Description names the expected choices, starting with the default 'Absolut'.
        ''' </summary>
        <System.ComponentModel.Browsable(True), _
       System.ComponentModel.DisplayName("DGM-Zielhöhenberechnung"), _
       System.ComponentModel.DefaultValue("Absolut"), _
       System.ComponentModel.Description("Zielhöhendefinitionstyp ('Absolut' oder 'relativ vom höchsten Punkt der Schnittlinie' oder 'relativ zum tiefsten Punkt der Schnittlinie')"), _
       System.ComponentModel.Category("DGM-Einstellungen")> _
        Public Property DgmGradingDestHeightType() As String
            Get
                DgmGradingDestHeightType = OOCDrawFuncPropsA.DgmGradingDestHeightType
            End Get
            Set(ByVal Value As String)
                OOCDrawFuncPropsA.DgmGradingDestHeightType = Value
            End Set
        End Property

        ''' <summary>
        ''' Text naming how the side surface runs from the edge on the base terrain to the edge of
        ''' the new target terrain; stored as entered.
        ''' </summary>
        <System.ComponentModel.Browsable(True), _
       System.ComponentModel.DisplayName("DGM-Seite Verlaufsart"), _
       System.ComponentModel.DefaultValue(0), _
       System.ComponentModel.Description("Berechnungsmethode für den Verlauf von Kante am Basisgelände zu Kante des neuen Zielgeländes"), _
       System.ComponentModel.Category("DGM-Einstellungen")> _
        Public Property DgmGradingType() As String
            Get
                DgmGradingType = OOCDrawFuncPropsA.DgmGradingType
            End Get
            Set(ByVal Value As String)
                OOCDrawFuncPropsA.DgmGradingType = Value
            End Set
        End Property
#End Region

    End Class

    Partial Public Class OOCObjectDrawFuncProps_PLine
        Inherits OOCObjectDrawFuncProps_Base
        ''' <summary>
        ''' Unlike the 3D variants, this constructor leaves Is3D as the base sets it.
        ''' </summary>
        Public Sub New(ByRef DrawFunc As OOCObjectDrawFunc)
            MyBase.New(DrawFunc)
        End Sub

        Overloads Sub myFinalize()
            ' Finalizes OOCDrawFuncPropsA directly, like the extrusion and split variants.
            OOCDrawFuncPropsA.myFinalize()
        End Sub

#Region "Eigenschaften"
        ''' <summary>
        ''' Writes the same OffsetDist member as the extrusion variant, but per its Description the
        ''' units here follow OffsetDistIsAbsolute; the number itself is stored unchanged either
        ''' way.
        ''' </summary>
        <System.ComponentModel.Browsable(True), _
       System.ComponentModel.DisplayName("VersatzAbstand"), _
       System.ComponentModel.DefaultValue(0.0), _
       System.ComponentModel.Description("Versatz in Bezug auf OOC-Element (Einheiten abhängig von OffsetDistIsAbsolute)" & vbNewLine & _
                                           "FlächenTyp: positiver Wert ... nach aussen, negativer Wert ... nach innen" & vbNewLine & _
                                           "LinienTyp: positiver Wert ... nach rechts, negativer Wert ... nach links (in Bezug zu Zeichnungsrichtung der Führungspolylinie"), _
       System.ComponentModel.Category("Polylinie")> _
        Public Property OffsetDist() As Double
            Get
                OffsetDist = OOCDrawFuncPropsA.OffsetDist
            End Get
            Set(ByVal Value As Double)
                OOCDrawFuncPropsA.OffsetDist = Value
            End Set
        End Property

        ''' <summary>
        ''' Per its Description, True means OffsetDist is in metres and False means plot
        ''' millimetres; this flag and OffsetDist are set independently.
        ''' </summary>
        <System.ComponentModel.Browsable(True), _
       System.ComponentModel.DisplayName("VersatzAbstand_ist_absolut"), _
       System.ComponentModel.DefaultValue(False), _
       System.ComponentModel.Description("Gibt an, ob OffsetDist-Angabe absolut (m) angegeben ist, oder bei nein/false: plotbezogen (mm)"), _
       System.ComponentModel.Category("Polylinie")> _
        Public Property OffsetDistIsAbsolute() As Boolean
            Get
                OffsetDistIsAbsolute = OOCDrawFuncPropsA.OffsetDistIsAbsolute
            End Get
            Set(ByVal Value As Boolean)
                OOCDrawFuncPropsA.OffsetDistIsAbsolute = Value
            End Set
        End Property

        ''' <summary>
        ''' Per its Description, a formula or attribute here replaces the numeric OffsetDist; the
        ''' two are stored in separate members, so setting this does not clear OffsetDist.
        ''' </summary>
        <System.ComponentModel.Browsable(True), _
       System.ComponentModel.DisplayName("VersatzAbstand-Formel"), _
       System.ComponentModel.DefaultValue(""), _
       System.ComponentModel.Description("Attributs-/Formelangabe, die Ersatz fuer 'VersatzAbstand' (OffsetDist) angegeben werden kann. Ist diese Eigenschaft angegeben, wird der numerische 'VersatzAbstand' ignoriert"), _
       System.ComponentModel.Category("Polylinie")> _
        Public Property OffsetDistAttribute() As String
            Get
                OffsetDistAttribute = OOCDrawFuncPropsA.OffsetDistAttribute
            End Get
            Set(ByVal Value As String)
                ' Stored untrimmed, unlike LTypeScaleMultiplierAtt, so surrounding spaces are kept
                ' with the formula text.
                OOCDrawFuncPropsA.OffsetDistAttribute = Value
            End Set
        End Property

#End Region

    End Class

End Class
End Namespace
