' Wraps drawing-function settings in typed properties that carry display and editing attributes,
' so that a property-grid editor can show and edit them for each kind of drawing function: block
' references, 3D blocks, start/end blocks, text, annotated blocks and text, and symbols that
' follow a line. The properties keep no value of their own. Every getter and setter reads or
' writes the matching member of the object in OOCDrawFuncPropsA, so all edits land in that one
' object and any wrapper over it sees them at once. Each constructor here passes DrawFunc on to
' its base constructor, and each myFinalize hands off either to the base class or to
' OOCDrawFuncPropsA. A few setters normalise input on the way in: multiplier and neighbour strings
' are trimmed, TextLesbar is reduced to 0 or 1, and the true colour is packed into one integer.
Imports TORTERIO.OOC.OOCConfig
Imports System.ComponentModel

Namespace OOCConfig
Partial Public Class OOCConfigData
    Partial Public Class OOCObjectDrawFuncProps_BlockRef
        Inherits OOCConfigData.OOCObjectDrawFuncProps_BlockRefBase

        ''' <summary>
        ''' The attributes drive a PropertyGrid-style editor. DisplayName and Description are what
        ''' the user sees, and Category groups the entry. DefaultValue(-1.0) is the value the grid
        ''' compares against when it decides whether the entry counts as changed and can be reset.
        ''' The TypeConverter decides how the Double is shown and which choices are offered. Shadows
        ''' hides any base member of the same name, so code that holds this object through a
        ''' base-class reference reaches the base member and not this one.
        ''' </summary>
        <DisplayName("VerweisLinie Linenstärke"),
        Description("LinienStärke der Verweislinienelemente (mm, elementbezogen, nicht layerbezogen, " +
            "wenn -1 dann wird Layereinstellung übernommen)"),
        DefaultValue(-1.0),
        Category("Symbol-Verweislinie"),
        TypeConverter(GetType(OOCConfigData.TypeConv_LineWeightListWithSpecialCodes)),
        Browsable(True)>
        Public Shadows Property AnnoLineWeight() As Double
            Get
                ' Nothing is cached here, so a value written to OOCDrawFuncPropsA by any other
                ' code is what this getter returns.
                Return Me.OOCDrawFuncPropsA.AnnoLineWeight
            End Get
            Set(value As Double)
                ' Stored without a range check, so -1 and any other number reach the object
                ' unchanged. Only the grid's TypeConverter limits what a user can pick.
                Me.OOCDrawFuncPropsA.AnnoLineWeight = value
            End Set
        End Property

        ''' <summary>
        ''' This flag and AnnoLineToBorderThemeID below are separate members of the same object.
        ''' Nothing here couples them, so setting one leaves the other unchanged.
        ''' </summary>
        <DisplayName("Dehnen/Stutzen zu Flächengrenze"),
        Description("Verweislinie bis Flächengrenze verlängern oder, wenn CAD-Objekt außerhalb der Fläche liegt, an Flächengrenze stutzen, sodaß nur Linie außerhalb Fläche bestehen bleibt"),
        DefaultValue(False),
        Category("Symbol-Verweislinie"),
        Browsable(True)>
        Public Shadows Property AnnoLineToBorder() As Boolean
            Get
                Return Me.OOCDrawFuncPropsA.AnnoLineToBorder
            End Get
            Set(ByVal value As Boolean)
                Me.OOCDrawFuncPropsA.AnnoLineToBorder = value
            End Set
        End Property

        ''' <summary>
        ''' DefaultValue(0) is an Integer, the same type as the property, so the grid can match a
        ''' stored 0 as the default.
        ''' </summary>
        <DisplayName("Dehnen/Stutzen: OOC-ThemeID der Flächengrenze"),
        Description("ThemenID des Flächenthemas, zu dessen Flächengrenzen gedehnt/gestutzt werden soll"),
        DefaultValue(0),
        Category("Symbol-Verweislinie"),
        Browsable(True)>
        Public Shadows Property AnnoLineToBorderThemeID() As Integer
            Get
                Return Me.OOCDrawFuncPropsA.AnnoLineToBorderThemeID
            End Get
            Set(ByVal value As Integer)
                Me.OOCDrawFuncPropsA.AnnoLineToBorderThemeID = value
            End Set
        End Property

        ''' <summary>
        ''' The three properties under the "Symbol-Hintergrund" category, this name, the distance
        ''' and the multiplier, are shown together in the grid.
        ''' </summary>
        <DisplayName("Hintergrund-Blockname"),
        Description("Blockname für Beschriftungshintergrundblock"),
        DefaultValue(""),
        Category("Symbol-Hintergrund"),
        Browsable(True)>
        Public Shadows Property BackGroundBlockName() As String
            Get
                Return Me.OOCDrawFuncPropsA.BackGroundBlockName
            End Get
            Set(value As String)
                ' Stored untrimmed, unlike the multiplier below. " " therefore stays " " and does
                ' not equal the empty DefaultValue.
                Me.OOCDrawFuncPropsA.BackGroundBlockName = value
            End Set
        End Property

        <DisplayName("Hintergrund-Abstand"),
        Description("Abstand des Hintergrundblock-Rahmens zu Beschriftungstext (in Plot-mm)"),
        DefaultValue(0.0),
        Category("Symbol-Hintergrund"),
        Browsable(True)>
        Public Shadows Property BackGroundBlockDist() As Double
            Get
                Return Me.OOCDrawFuncPropsA.BackGroundBlockDist
            End Get
            Set(value As Double)
                ' Stored unchecked, so a negative distance is accepted as it is.
                Me.OOCDrawFuncPropsA.BackGroundBlockDist = value
            End Set
        End Property

        <DisplayName("Hintergrund-Abstand-Multiplikator"),
        Description("Multiplikator zu Abstand des Hintergrundblock-Rahmens zu Beschriftungstext (hier sind Formeln und Attribute zugelassen)"),
        DefaultValue(""),
        Category("Symbol-Hintergrund"),
        Browsable(True)>
        Public Shadows Property TxtBorderScaleMultiplierAtt() As String
            Get
                ' Returns the string already trimmed by the setter, unless other code wrote the
                ' member directly.
                Return Me.OOCDrawFuncPropsA.TxtBorderScaleMultiplierAtt
            End Get
            Set(value As String)
                ' Trim strips surrounding whitespace. "  1.5 " becomes "1.5", and an all-blank
                ' entry becomes "", which matches DefaultValue(""). Calling Trim on Nothing throws
                ' a NullReferenceException, so a caller must pass a string.
                Me.OOCDrawFuncPropsA.TxtBorderScaleMultiplierAtt = value.Trim
            End Set
        End Property

    End Class

    ''' <summary>
    ''' 3D variant of the block reference. Its constructor marks the instance as 3D, and it adds two
    ''' formula strings for Z scale and base-height offset.
    ''' </summary>
    Public Class OOCObjectDrawFuncProps_BlockRef3D
        Inherits OOCConfigData.OOCObjectDrawFuncProps_BlockRefBase

        Sub New(ByRef DrawFunc As OOCConfigData.OOCObjectDrawFunc)
            ' The base constructor runs in full before the next line, so during base construction
            ' Is3D still holds its earlier value.
            MyBase.New(DrawFunc)
            ' Is3D becomes True for every instance created through this constructor.
            Me.Is3D = True
        End Sub

        ''' <summary>
        ''' Overloads adds this myFinalize next to any base version with a different signature. Its
        ''' body calls myFinalize on the OOCDrawFuncPropsA object directly rather than
        ''' MyBase.myFinalize, so only that object's finalisation runs from here.
        ''' </summary>
        Overloads Sub [myFinalize]()
            Me.OOCDrawFuncPropsA.myFinalize()
        End Sub

        <DisplayName("Blockskalierung Z (Formel)"),
        Description("Z-Skalierung des Blocks, als Formel zu definieren, bei leerem Wert wird Skalierung von BlockSkalierung übernommen"),
        DefaultValue(""),
        Category("Blockeigenschaften 3D"),
        Browsable(True)>
        Public Shadows Property ThreeDBlockZScaleStr() As String
            Get
                ' Hands back the formula text as stored. No evaluation happens in this class.
                Return Me.OOCDrawFuncPropsA.ThreeDBlockZScaleStr
            End Get
            Set(Value As String)
                Me.OOCDrawFuncPropsA.ThreeDBlockZScaleStr = Value
            End Set
        End Property

        ''' <summary>
        ''' DefaultValue is the string "0", not a number. The grid treats "0" as unchanged and an
        ''' empty string as a change.
        ''' </summary>
        <DisplayName("Basishöhe Addition"),
        Description("Erhöhung der Basishöhe um diesen Wert (oder einer Formel mit OOC-Attribut)"),
        DefaultValue("0"),
        Category("Blockeigenschaften 3D"),
        Browsable(True)>
        Public Shadows Property ThreeDBaseHeightAddValueStr() As String
            Get
                Return Me.OOCDrawFuncPropsA.ThreeDBaseHeightAddValueStr
            End Get
            Set(Value As String)
                ' Stored as given, with no trim and no check that the text is a valid formula.
                Me.OOCDrawFuncPropsA.ThreeDBaseHeightAddValueStr = Value
            End Set
        End Property

    End Class

    ''' <summary>
    ''' Start/end block variant. Beyond what it inherits, it exposes only the symbol alignment code.
    ''' </summary>
    Public Class OOCObjectDrawFuncProps_BlockRefStartEnd
        Inherits OOCConfigData.OOCObjectDrawFuncProps_BlockRefBase

        Sub New(ByRef DrawFunc As OOCConfigData.OOCObjectDrawFunc)
            ' Only forwards DrawFunc. Unlike the 3D variant, it sets no flag of its own.
            MyBase.New(DrawFunc)
        End Sub

        Public Shadows Sub [myFinalize]()
            ' Shadows hides the base myFinalize by name, and this body just calls it. Calling it
            ' through a base reference or through this class has the same effect.
            MyBase.myFinalize()
        End Sub

        ''' <summary>
        ''' The Short alignment code is edited through FollowLineTypeConverter, which decides how
        ''' the choices listed in the description appear in the grid.
        ''' </summary>
        <DisplayName("SymbAlignment"),
        Description("Ausrichtung des Symbols im Verhältnis zu Führungslinienzug (-1..lt. Basis-Drehung, 0…rechts, 1…links, 2…in Fläche nach innen gerichtet, 3…in Fläche nach aussen gerichtet 4…Auf Linie"),
        Category("Blockeigenschaften"),
        DefaultValue(-1.0),
        TypeConverter(GetType(OOCConfigData.OOCObjectDrawFuncPropA.FollowLineTypeConverter)),
        Browsable(True)>
        Public Shadows Property FollowLineSymbAlignment() As Short
            Get
                Return Me.OOCDrawFuncPropsA.FollowLineSymbAlignment
            End Get
            Set(value As Short)
                ' No range check, so a value outside the listed codes set in code is stored as it
                ' is.
                Me.OOCDrawFuncPropsA.FollowLineSymbAlignment = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Text settings: height, alignment, style, value, rotation and the readability flag. It
    ''' inherits the plain Base class rather than the block-reference base, so no block properties
    ''' appear next to these.
    ''' </summary>
    Public Class OOCObjectDrawFuncProps_Text
        Inherits OOCConfigData.OOCObjectDrawFuncProps_Base

        Public Sub New(ByRef DrawFunc As OOCConfigData.OOCObjectDrawFunc)
            MyBase.New(DrawFunc)
        End Sub

        Public Overloads Sub [myFinalize]()
            MyBase.myFinalize()
        End Sub

        ''' <summary>
        ''' Overloads here hides a base property only with the same signature. DefaultValue(0.0)
        ''' means a height of 0 shows as unchanged in the grid.
        ''' </summary>
        <DisplayName("TextHöhe"),
        DefaultValue(0.0),
        Description("Texthöhe (mm)"),
        Category("Texteigenschaften"),
        Browsable(True)>
        Public Overloads Property TextHeight() As Double
            Get
                Return Me.OOCDrawFuncPropsA.TextHeight
            End Get
            Set(value As Double)
                Me.OOCDrawFuncPropsA.TextHeight = value
            End Set
        End Property

        ''' <summary>
        ''' The alignment is kept as a string. TextAlignHorizontalConverter supplies the choices,
        ''' and "Mitte" is the value the grid treats as default.
        ''' </summary>
        <DisplayName("TextAusrichtungHorizontal"),
        DefaultValue("Mitte"),
        Description("Textausrichtung horizontal (<L>inks, <M>itte, <R>echts)"),
        Category("Texteigenschaften"),
        TypeConverter(GetType(OOCConfigData.OOCObjectDrawFuncPropA.TextAlignHorizontalConverter)),
        Browsable(True)>
        Public Overloads Property TextHorizontalAlignment() As String
            Get
                Return Me.OOCDrawFuncPropsA.TextHorizontalAlignment
            End Get
            Set(value As String)
                ' Assignment from code bypasses the TypeConverter, so any string, not only the
                ' offered choices, can be stored.
                Me.OOCDrawFuncPropsA.TextHorizontalAlignment = value
            End Set
        End Property

        ''' <summary>
        ''' Same pattern as horizontal alignment. The string is edited through
        ''' TextAlignVerticalConverter, with "Mitte" as the default.
        ''' </summary>
        <DisplayName("TextAusrichtungVertikal"),
        DefaultValue("Mitte"),
        Description("Textausrichtung vertikal (<O>ben, <M>itte, <U>nten)"),
        Category("Texteigenschaften"),
        TypeConverter(GetType(OOCConfigData.OOCObjectDrawFuncPropA.TextAlignVerticalConverter)),
        Browsable(True)>
        Public Overloads Property TextVerticalAlignment() As String
            Get
                Return Me.OOCDrawFuncPropsA.TextVerticalAlignment
            End Get
            Set(value As String)
                Me.OOCDrawFuncPropsA.TextVerticalAlignment = value
            End Set
        End Property

        ''' <summary>
        ''' The style name is stored as plain text. Nothing here checks that such a style exists.
        ''' </summary>
        <DisplayName("TextStil"),
        DefaultValue("Standard"),
        Description("Name des TextStils"),
        Category("Texteigenschaften"),
        Browsable(True)>
        Public Overloads Property TextStyle() As String
            Get
                Return Me.OOCDrawFuncPropsA.TextStyle
            End Get
            Set(value As String)
                Me.OOCDrawFuncPropsA.TextStyle = value
            End Set
        End Property

        ''' <summary>
        ''' TextValue is stored verbatim, including surrounding whitespace.
        ''' </summary>
        <DisplayName("TextWert"),
        DefaultValue(""),
        Description("Zeichenfolge, die als Textwert einzutragen ist"),
        Category("Texteigenschaften"),
        Browsable(True)>
        Public Overloads Property TextValue() As String
            Get
                Return Me.OOCDrawFuncPropsA.TextValue
            End Get
            Set(value As String)
                Me.OOCDrawFuncPropsA.TextValue = value
            End Set
        End Property

        ''' <summary>
        ''' No Description attribute is given, so the grid shows no help text for this entry.
        ''' </summary>
        <DisplayName("Drehung"),
        Category("Texteigenschaften"),
        DefaultValue(0.0),
        Browsable(True)>
        Public Overloads Property Rotation() As Double
            Get
                Return Me.OOCDrawFuncPropsA.Rotation
            End Get
            Set(Value As Double)
                Me.OOCDrawFuncPropsA.Rotation = Value
            End Set
        End Property

        ''' <summary>
        ''' The grid edits the Integer through TextLesbarTypeConverter. DefaultValue(0) matches the
        ''' value the setter produces for anything below 1.
        ''' </summary>
        <DisplayName("TextLesbar"),
        DefaultValue(0),
        Description("bestimmt, ob und wie Texte/Attribute in planlesbare Richtung gedreht werden sollen"),
        Category("Texteigenschaften"),
        TypeConverter(GetType(OOCConfigData.OOCObjectDrawFuncPropA.TextLesbarTypeConverter)),
        Browsable(True)>
        Public Overloads Property TextLesbar() As Integer
            Get
                Return Me.OOCDrawFuncPropsA.TextLesbar
            End Get
            Set(Value As Integer)
                ' Any value from 1 upwards is stored as 1 and anything lower as 0. For example, 5
                ' becomes 1, and 0 or -2 become 0, so only 0 or 1 reach the object through this
                ' setter.
                If Value >= 1 Then
                    Me.OOCDrawFuncPropsA.TextLesbar = 1
                Else
                    Me.OOCDrawFuncPropsA.TextLesbar = 0
                End If
            End Set
        End Property

    End Class

    ''' <summary>
    ''' Annotation variant of the block reference. It adds no properties of its own and inherits the
    ''' leader-line and background settings of OOCObjectDrawFuncProps_BlockRef, along with whatever
    ''' that class's base provides.
    ''' </summary>
    Public Class OOCObjectDrawFuncProps_BlockRefAnno
        Inherits OOCConfigData.OOCObjectDrawFuncProps_BlockRef

        ''' <summary>
        ''' Initializes a new instance of the <see cref="OOCObjectDrawFuncProps_BlockRefAnno" /> class.
        ''' </summary>
        Public Sub New(ByRef DrawFunc As OOCConfigData.OOCObjectDrawFunc)
            ' Only forwards DrawFunc to the BlockRef constructor chain.
            MyBase.New(DrawFunc)
        End Sub

        Public Overloads Sub [myFinalize]()
            ' Passes finalisation straight on to the base-class myFinalize, so any finalisation
            ' logic belongs in the base.
            MyBase.myFinalize()
        End Sub

    End Class

    ''' <summary>
    ''' Text variant for annotations. It keeps every text property of OOCObjectDrawFuncProps_Text
    ''' and adds the leader-line settings: draw flag, end blocks and their scales, minimum distance,
    ''' colour, true colour, transparency, line weight and border trimming.
    ''' </summary>
    Public Class OOCObjectDrawFuncProps_TextAnno
        Inherits OOCConfigData.OOCObjectDrawFuncProps_Text

        ''' <summary>
        ''' Initializes a new instance of the <see cref="OOCObjectDrawFuncProps_TextAnno" /> class.
        ''' </summary>
        Public Sub New(ByRef DrawFunc As OOCConfigData.OOCObjectDrawFunc)
            ' Only forwards DrawFunc to the text constructor.
            MyBase.New(DrawFunc)
        End Sub

        Public Overloads Sub [myFinalize]()
            ' Delegates finalisation to OOCObjectDrawFuncProps_Text.myFinalize.
            MyBase.myFinalize()
        End Sub

        <DisplayName("AnnoVerweisLinieZeichnen"),
        Description("Zeichnen einer Verweislinie, wenn Annotationelement versetzt zum Basispunkt ist"),
        DefaultValue(False),
        Category("Annotation-Verweislinie"),
        Browsable(True)>
        Public Overloads Property AnnoLineDraw() As Boolean
            Get
                ' AnnoLineDraw is only a flag. Whether a leader is actually drawn is decided by
                ' the code that reads it, not here.
                Return Me.OOCDrawFuncPropsA.AnnoLineDraw
            End Get
            Set(value As Boolean)
                Me.OOCDrawFuncPropsA.AnnoLineDraw = value
            End Set
        End Property

        ''' <summary>
        ''' AnnoBlockNameA belongs with AnnoBlockScaleA, and AnnoBlockNameB with AnnoBlockScaleB.
        ''' Each name and its scale are stored as separate members.
        ''' </summary>
        <DisplayName("AnnoBlockNameA"),
        Description("Blockname am Startpunkt der Verweislinie (incl. relativem Pfad von Supportverzeichnissen, wenn Verweislinie dargestellt wird)"),
        DefaultValue(""),
        Category("Annotation-Verweislinie"),
        Browsable(True)>
        Public Overloads Property AnnoBlockNameA() As String
            Get
                Return Me.OOCDrawFuncPropsA.AnnoBlockNameA
            End Get
            Set(value As String)
                ' The block name is stored as given. No path lookup or existence check happens
                ' here.
                Me.OOCDrawFuncPropsA.AnnoBlockNameA = value
            End Set
        End Property

        <DisplayName("AnnoBlockNameB"),
        Description("Blockname am Endpunkt der Verweislinie (incl. relativem Pfad von Supportverzeichnissen, wenn Verweislinie dargestellt wird)"),
        DefaultValue(""),
        Category("Annotation-Verweislinie"),
        Browsable(True)>
        Public Overloads Property AnnoBlockNameB() As String
            Get
                Return Me.OOCDrawFuncPropsA.AnnoBlockNameB
            End Get
            Set(value As String)
                Me.OOCDrawFuncPropsA.AnnoBlockNameB = value
            End Set
        End Property

        <DisplayName("AnnoLineMinDist"),
        Description("Mindestabstand von OOC-Annotation und Darstellung der Annotation (mm), aber welcher Verweislinie gezeichnet wird (wenn 'AnnoLineDraw' aktiviert ist)"),
        DefaultValue(0.0),
        Category("Annotation-Verweislinie"),
        Browsable(True)>
        Public Overloads Property AnnoLineMinDist() As Double
            Get
                ' Distance and draw flag are independent members, so setting a distance does not
                ' switch drawing on.
                Return Me.OOCDrawFuncPropsA.AnnoLineMinDist
            End Get
            Set(value As Double)
                Me.OOCDrawFuncPropsA.AnnoLineMinDist = value
            End Set
        End Property

        ''' <summary>
        ''' DefaultValue(1.0) makes scale 1 count as unchanged. A value of 0 or a negative scale is
        ''' accepted without a check.
        ''' </summary>
        <DisplayName("AnnoBlockSkalierungA"),
        Description("Blockskalierung von 'AnnoBlockNameA'"),
        DefaultValue(1.0),
        Category("Annotation-Verweislinie"),
        Browsable(True)>
        Public Overloads Property AnnoBlockScaleA() As Double
            Get
                Return Me.OOCDrawFuncPropsA.AnnoBlockScaleA
            End Get
            Set(value As Double)
                Me.OOCDrawFuncPropsA.AnnoBlockScaleA = value
            End Set
        End Property

        <DisplayName("AnnoBlockSkalierungB"),
        Description("Blockskalierung von 'AnnoBlockNameB'"),
        DefaultValue(1.0),
        Category("Annotation-Verweislinie"),
        Browsable(True)>
        Public Overloads Property AnnoBlockScaleB() As Double
            Get
                Return Me.OOCDrawFuncPropsA.AnnoBlockScaleB
            End Get
            Set(value As Double)
                Me.OOCDrawFuncPropsA.AnnoBlockScaleB = value
            End Set
        End Property

        ''' <summary>
        ''' The colour index is a Short with DefaultValue(-1S), the same type, so the grid can
        ''' recognise -1 as the default.
        ''' </summary>
        <DisplayName("AnnoVerweisLinie Farbe"),
        Description("Farbe der Verweislinienelemente (AutoCAD-Farbindex, wenn -1 dann wird Truecolor, wenn 256 dann vonLayer übernommen)"),
        DefaultValue(-1S),
        Category("Annotation-Verweislinie"),
        Browsable(True)>
        Public Overloads Property EntColor2() As Short
            Get
                Return Me.OOCDrawFuncPropsA.EntColor2
            End Get
            Set(value As Short)
                ' Stored unchecked, so values outside the codes named in the description are kept
                ' as they are.
                Me.OOCDrawFuncPropsA.EntColor2 = value
            End Set
        End Property

        ''' <summary>
        ''' The grid edits a System.Drawing.Color, but the object stores one integer plus separate
        ''' R, G and B members. This property converts between the two forms.
        ''' </summary>
        <DisplayName("AnnoVerweisLinie Farbe_24"),
        Description("Farbe der Verweislinienelemente (TrueColor, wenn -1 dann wird Layereinstellung übernommen)"),
        DefaultValue(-1I),
        Category("Annotation-Verweislinie"),
        Browsable(True)>
        Public Property EntTrueColor2() As System.Drawing.Color
            Get
                ' A stored -1 gives Nothing, which as a Color is Color.Empty. Any other value
                ' gives an opaque colour (alpha 255) built from the EntTrueColor2R, G and B
                ' members, not by unpacking the integer here. IIf evaluates both arguments before
                ' choosing, so FromArgb is called with those components even when -1 is stored.
                Return IIf(Not (Me.OOCDrawFuncPropsA.EntTrueColor2 = -1), Drawing.Color.FromArgb(255, Me.OOCDrawFuncPropsA.EntTrueColor2R, Me.OOCDrawFuncPropsA.EntTrueColor2G, Me.OOCDrawFuncPropsA.EntTrueColor2B), Nothing)
            End Get
            Set(value As Drawing.Color)
                ' Packs the colour as R*65536 + G*256 + B and drops alpha. For example, R=10,
                ' G=20, B=30 gives 655360 + 5120 + 30 = 660510. Color.Empty, the getter's result
                ' for -1, stores -1 again.
                Me.OOCDrawFuncPropsA.EntTrueColor2 = IIf(value.IsEmpty, -1, value.R * 256 * 256 + value.G * 256 + value.B)
            End Set
        End Property

        ''' <summary>
        ''' Transparency is a Short with DefaultValue(256S), so 256 shows as unchanged in the grid.
        ''' </summary>
        <DisplayName("AnnoVerweisLinie Farbtransparenz"),
        Description("Farbtransparenz der Verweislinienelemente (0-90, wenn 256 dann vonLayer übernommen)"),
        DefaultValue(256S),
        Category("Annotation-Verweislinie"),
        Browsable(True)>
        Public Property EntTransparency2() As Short
            Get
                Return Me.OOCDrawFuncPropsA.EntTransparency2
            End Get
            Set(value As Short)
                ' Stored unchecked. Neither the 0 to 90 span nor 256 is enforced by this setter.
                Me.OOCDrawFuncPropsA.EntTransparency2 = value
            End Set
        End Property

        ''' <summary>
        ''' Writes the same AnnoLineWeight member as the block-reference version, but appears under
        ''' the "Annotation-Verweislinie" category with the same line-weight converter.
        ''' </summary>
        <DisplayName("AnnoVerweisLinie Linenstärke"),
        Description("LinienStärke der Annotationelemente (mm, elementbezogen, nicht layerbezogen, wenn -1 dann wird Layereinstellung übernommen)"),
        DefaultValue(-1.0),
        Category("Annotation-Verweislinie"),
        TypeConverter(GetType(OOCConfigData.TypeConv_LineWeightListWithSpecialCodes)),
        Browsable(True)>
        Public Overloads Property AnnoLineWeight() As Double
            Get
                Return Me.OOCDrawFuncPropsA.AnnoLineWeight
            End Get
            Set(value As Double)
                Me.OOCDrawFuncPropsA.AnnoLineWeight = value
            End Set
        End Property

        ''' <summary>
        ''' Uses the same AnnoLineToBorder member as the block-reference version. In this class it
        ''' sits in the annotation category.
        ''' </summary>
        <DisplayName("Dehnen/Stutzen zu Flächengrenze"),
        Description("Verweislinie bis Flächengrenze verlängern oder, wenn CAD-Objekt außerhalb der Fläche liegt, an Flächengrenze stutzen, sodaß nur Linie außerhalb Fläche bestehen bleibt"),
        DefaultValue(False),
        Category("Annotation-Verweislinie"),
        Browsable(True)>
        Public Overloads Property AnnoLineToBorder() As Boolean
            Get
                Return Me.OOCDrawFuncPropsA.AnnoLineToBorder
            End Get
            Set(ByVal value As Boolean)
                Me.OOCDrawFuncPropsA.AnnoLineToBorder = value
            End Set
        End Property

    End Class

    Partial Public Class OOCObjectDrawFuncProps_SymbFollowLine
        Inherits OOCConfigData.OOCObjectDrawFuncProps_BlockRefBase

        ''' <summary>
        ''' Only forwards DrawFunc to the block-reference base constructor.
        ''' </summary>
        Sub New(ByRef DrawFunc As OOCConfigData.OOCObjectDrawFunc)
            MyBase.New(DrawFunc)
        End Sub

        ''' <summary>
        ''' Shadows hides the base myFinalize by name, and the body simply calls it.
        ''' </summary>
        Public Shadows Sub [myFinalize]()
            MyBase.myFinalize()
        End Sub

        ''' <summary>
        ''' The sign of OffsetDist is stored as given. Whether it is read as millimetres or metres
        ''' depends on OffsetDistIsAbsolute, which this property does not touch.
        ''' </summary>
        <DisplayName("VersatzAbstand"),
        Description("Versatz in Bezug auf OOC-Element (Einheiten abhängig von 'VersatzAbstand_ist_absolut')" & vbCrLf &
                    "FlächenTyp: positiver Wert ... nach aussen, negativer Wert ... nach innen" & vbCrLf &
                    "LinienTyp: positiver Wert ... nach rechts, negativer Wert ... nach links (in Bezug zu Zeichnungsrichtung der Führungspolylinie"),
        DefaultValue(0.0),
        Category("SymbFollowLine-Eigenschaften"),
        Browsable(True)>
        Public Shadows Property OffsetDist() As Double
            Get
                Return Me.OOCDrawFuncPropsA.OffsetDist
            End Get
            Set(value As Double)
                Me.OOCDrawFuncPropsA.OffsetDist = value
            End Set
        End Property

        ''' <summary>
        ''' DefaultValue(False) means the plot-related reading counts as the unchanged state.
        ''' </summary>
        <DisplayName("VersatzAbstand_ist_absolut"),
        Description("Gibt an, ob VersatzAbstand-Angabe absolut (m) angegeben ist, oder bei nein/false: plotbezogen (mm)"),
        Category("SymbFollowLine-Eigenschaften"),
        DefaultValue(False),
        Browsable(True)>
        Public Shadows Property OffsetDistIsAbsolute() As Boolean
            Get
                Return Me.OOCDrawFuncPropsA.OffsetDistIsAbsolute
            End Get
            Set(value As Boolean)
                Me.OOCDrawFuncPropsA.OffsetDistIsAbsolute = value
            End Set
        End Property

        ''' <summary>
        ''' The formula is stored untrimmed. Whether it replaces OffsetDist is decided by the code
        ''' that reads both members.
        ''' </summary>
        <DisplayName("VersatzAbstand-Formel"),
        Description("Attributs-/Formelangabe, die Ersatz fuer 'VersatzAbstand' (OffsetDist) angegeben werden kann. Ist diese Eigenschaft angegeben, wird der numerische 'VersatzAbstand' ignoriert"),
        DefaultValue(""),
        Category("SymbFollowLine-Eigenschaften"),
        Browsable(True)>
        Public Shadows Property OffsetDistAttribute() As String
            Get
                Return Me.OOCDrawFuncPropsA.OffsetDistAttribute
            End Get
            Set(value As String)
                Me.OOCDrawFuncPropsA.OffsetDistAttribute = value
            End Set
        End Property

        ''' <summary>
        ''' Block rotation appears in the "Blockeigenschaften" category rather than with the
        ''' follow-line settings.
        ''' </summary>
        <Category("Blockeigenschaften"),
        DefaultValue(0.0),
        DisplayName("Drehung"),
        Browsable(True)>
        Public Shadows Property Rotation() As Double
            Get
                Return Me.OOCDrawFuncPropsA.Rotation
            End Get
            Set(value As Double)
                Me.OOCDrawFuncPropsA.Rotation = value
            End Set
        End Property

        ''' <summary>
        ''' No DisplayName attribute is given, so the grid shows the property name FollowLineCountB.
        ''' DefaultValue(-1) matches its Integer type.
        ''' </summary>
        <DefaultValue(-1),
        Description("Anzahl der Elemente, die innerhalb einer Gruppe dargestellt werden sollen (-1 bedeutet keine Darstellung, " &
                "0...keine Wiederholungen mit Abstand 'SymbFollowDistB', >= 1...Anzahl der Elemente, die mit " &
                "Abstand 'SymbFollowDistB' innerhalb der Gruppe erzeugt werden sollen)"),
        Category("SymbFollowLine-Eigenschaften"),
        Browsable(True)>
        Public Shadows Property FollowLineCountB() As Integer
            Get
                Return Me.OOCDrawFuncPropsA.FollowLineCountB
            End Get
            Set(ByVal value As Integer)
                Me.OOCDrawFuncPropsA.FollowLineCountB = value
            End Set
        End Property

        ''' <summary>
        ''' Declared without Shadows or Overloads, unlike most of its neighbours. DefaultValue(-1.0)
        ''' marks -1 as the unchanged value.
        ''' </summary>
        <DisplayName("FollowLineDistA"),
        DefaultValue(-1.0),
        Description("Abstand zwischen einer Darstellungsgruppe und der nächsten (mm)"),
        Category("SymbFollowLine-Eigenschaften"),
        Browsable(True)>
        Public Property FollowLineDistA() As Double
            Get
                Return Me.OOCDrawFuncPropsA.FollowLineDistA
            End Get
            Set(value As Double)
                Me.OOCDrawFuncPropsA.FollowLineDistA = value
            End Set
        End Property

        <DisplayName("FollowLineDistA-Multiplikator"),
        DefaultValue(-1.0),
        Description("Multiplikator zu FollowLineDistA (hier sind Formeln und Attribute zugelassen)"),
        Category("SymbFollowLine-Eigenschaften"),
        Browsable(True)>
        Public Shadows Property FollowLineDistAMultiplierAtt() As String
            Get
                Return Me.OOCDrawFuncPropsA.FollowLineDistAMultiplierAtt
            End Get
            Set(value As String)
                ' Trimmed before it is stored, so "  0.5 " becomes "0.5". As with the other
                ' trimmed setters, Nothing makes Trim throw.
                Me.OOCDrawFuncPropsA.FollowLineDistAMultiplierAtt = value.Trim
            End Set
        End Property

        <DisplayName("FollowLineDistB"),
        DefaultValue(-1.0),
        Description("Abstand der kleinen Segmente (mm, wenn 'FollowLineCountB' angegeben)"),
        Category("SymbFollowLine-Eigenschaften"),
        Browsable(True)>
        Public Property FollowLineDistB() As Double
            Get
                Return Me.OOCDrawFuncPropsA.FollowLineDistB
            End Get
            Set(value As Double)
                ' Stored unchecked. Negative spacings other than the -1 default are kept as they
                ' are.
                Me.OOCDrawFuncPropsA.FollowLineDistB = value
            End Set
        End Property

        <DisplayName("FollowLineDistB-Multiplikator"),
        DefaultValue(-1.0),
        Description("Multiplikator zu FollowLineDistB (hier sind Formeln und Attribute zugelassen)"),
        Category("SymbFollowLine-Eigenschaften"),
        Browsable(True)>
        Public Shadows Property FollowLineDistBMultiplierAtt() As String
            Get
                Return Me.OOCDrawFuncPropsA.FollowLineDistBMultiplierAtt
            End Get
            Set(value As String)
                ' Trimmed like the DistA multiplier. Blank input collapses to "", and Nothing
                ' throws.
                Me.OOCDrawFuncPropsA.FollowLineDistBMultiplierAtt = value.Trim
            End Set
        End Property

        ''' <summary>
        ''' The split mode is an Integer chosen through FollowLineDistConverter. DefaultValue(1)
        ''' matches the Integer type.
        ''' </summary>
        <DisplayName("FollowLineDistType"),
        DefaultValue(1),
        Description("Aufteilung in Segmente: 0.. nach fixen Werten, 1..optimiert durch mathematische" &
        " Aufteilung entlang den einzelnen Segmenten, 2..optimiert plus Mittelpunkte kurzer Segmente." & vbCrLf &
        "Funktioniert nur bei einer Einzeldistanz (FollowLineCountB = -1)"),
        Category("SymbFollowLine-Eigenschaften"),
        TypeConverter(GetType(OOCConfigData.OOCObjectDrawFuncPropA.FollowLineDistConverter)),
        Browsable(True)>
        Public Shadows Property FollowLineDistType() As Integer
            Get
                Return Me.OOCDrawFuncPropsA.FollowLineDistType
            End Get
            Set(value As Integer)
                Me.OOCDrawFuncPropsA.FollowLineDistType = value
            End Set
        End Property

        ''' <summary>
        ''' Stored independently of FollowLineDistType. The setter does not check that mode 2 is
        ''' selected.
        ''' </summary>
        <DisplayName("FollowLineDistType2MIN"),
        DefaultValue(0.0),
        Description("bei FollowLineDistType2MIN=2 (optimiert plus Mittelpunkt) stellt dies die Mindestbreite (mm) des Segments dar, " &
                    "ab wann das Symbol gezeichnet wird"),
        Category("SymbFollowLine-Eigenschaften"),
        Browsable(True)>
        Public Property FollowLineDistType2MIN() As Double
            Get
                Return Me.OOCDrawFuncPropsA.FollowLineDistType2MIN
            End Get
            Set(ByVal value As Double)
                Me.OOCDrawFuncPropsA.FollowLineDistType2MIN = value
            End Set
        End Property

        ''' <summary>
        ''' Mirrors the start/end class: the same Short member, the same converter and the same
        ''' description, grouped under the follow-line category here.
        ''' </summary>
        <DisplayName("FollowLineSymbAlignment"),
        Description("Ausrichtung des Symbols im Verhältnis zu Führungslinienzug (-1..lt. Basis-Drehung, 0…rechts, 1…links, 2…in Fläche nach innen gerichtet, 3…in Fläche nach aussen gerichtet 4…Auf Linie"),
        Category("SymbFollowLine-Eigenschaften"),
        DefaultValue(-1.0),
        TypeConverter(GetType(OOCConfigData.OOCObjectDrawFuncPropA.FollowLineTypeConverter)),
        Browsable(True)>
        Public Shadows Property FollowLineSymbAlignment() As Short
            Get
                Return Me.OOCDrawFuncPropsA.FollowLineSymbAlignment
            End Get
            Set(value As Short)
                Me.OOCDrawFuncPropsA.FollowLineSymbAlignment = value
            End Set
        End Property

        ''' <summary>
        ''' Stored unchecked. Zero and negative values pass through as they are.
        ''' </summary>
        <DisplayName("FollowLineDistStartEnd"),
        DefaultValue(0.0),
        Description("Mindestabstand von Start- bzw. Endpunkt, wo Symbole überhaupt dargestellt werden sollen"),
        Category("SymbFollowLine-Eigenschaften"),
        Browsable(True)>
        Public Shadows Property FollowLineDistStartEnd() As Double
            Get
                Return Me.OOCDrawFuncPropsA.FollowLineDistStartEnd
            End Get
            Set(value As Double)
                Me.OOCDrawFuncPropsA.FollowLineDistStartEnd = value
            End Set
        End Property

        ''' <summary>
        ''' Each value is kept as given. Adding it to the rotation after each symbol is left to the
        ''' code that reads it.
        ''' </summary>
        <DisplayName("FollowLineRotAddPerItem"),
        DefaultValue(0.0),
        Description("Winkeldifferenz, die nach jedem Symbol der Symbolrotation hinzugezählt wird"),
        Category("SymbFollowLine-Eigenschaften"),
        Browsable(True)>
        Public Shadows Property FollowLineRotAddPerItem() As Double
            Get
                Return Me.OOCDrawFuncPropsA.FollowLineRotAddPerItem
            End Get
            Set(value As Double)
                Me.OOCDrawFuncPropsA.FollowLineRotAddPerItem = value
            End Set
        End Property

        ''' <summary>
        ''' The neighbour list is one string. This class only stores it and does not split or parse
        ''' it.
        ''' </summary>
        <DisplayName("OOCObjIDs Nachbarn f. Darstellung auslassen"),
        DefaultValue(""),
        Description("OOCObjectIDs (mit ';' getrennt) von möglichen Nachbarn, wo an der Grenze zu diesen keine Darstellung erzeugt werden soll" & vbCrLf & _
                    "20080524 hinzugefügt: wenn Grenzen (Flächen oder Linien) eines anderen Themas mitgerechnet werden sollen, dann erfolgt Angabe: OOCObjectID @ OOCThemeID (ohne Leerschritte)"),
        Category("Nachbarbezogene Darstellung"),
        Browsable(True)>
        Public Property OOCObjIDsNeighboursNoDispRep() As String
            Get
                Return Me.OOCDrawFuncPropsA.OOCObjIDsNeighboursNoDispRep
            End Get
            Set(value As String)
                ' Only the ends of the whole string are trimmed. " 12; 34 " becomes "12; 34", and
                ' the space after the semicolon stays.
                Me.OOCDrawFuncPropsA.OOCObjIDsNeighboursNoDispRep = value.Trim
            End Set
        End Property

        ''' <summary>
        ''' BlockDistStr is kept as text. Nothing in this setter changes FollowLineDistA, whatever
        ''' the description says about overriding it.
        ''' </summary>
        <DisplayName("Block-Abstand"),
        DefaultValue(1.0),
        Description("Abstand der Blöcke." & vbCrLf & "VORSICHT: wenn dieser Wert angegeben ist, dann wird damit die Eigenschaft SymbFollowLineDistA ueberschrieben"),
        Category("Blockeigenschaften Variationen"),
        Browsable(True)>
        Public Shadows Property BlockDistStr() As String
            Get
                Return Me.OOCDrawFuncPropsA.BlockDistStr
            End Get
            Set(value As String)
                ' Stored untrimmed and without a numeric check, so any text is accepted.
                Me.OOCDrawFuncPropsA.BlockDistStr = value
            End Set
        End Property

    End Class

End Class
End Namespace
