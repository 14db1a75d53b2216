' Exposes settings for symbols drawn along lines and at line vertices to a property grid, using
' System.ComponentModel attributes for labels, categories, defaults and value converters. Every
' property getter and setter forwards straight to a member of OOCDrawFuncPropsA, so these classes
' keep no values of their own and act as typed, annotated views onto that one settings object. The
' 3D and dissolved follow-line classes derive from the follow-line class and add their own groups.
' The two vertex classes derive from the polyline classes and repeat the same start and end
' settings. Constructors hand the draw function to the base, the 3D one also sets Is3D, and each
' myFinalize only calls the base version.
Imports System.ComponentModel

Imports TORTERIO.OOC.OOCConfig.OOCConfigData.OOCObjectDrawFuncPropA

Namespace OOCConfig
  Partial Public Class OOCConfigData

    Partial Public Class OOCObjectDrawFuncProps_SymbFollowLine
      Inherits OOCObjectDrawFuncProps_BlockRefBase

      ''' <summary>
      ''' Kept as a String rather than a number, so the text reaches OOCDrawFuncPropsA exactly as
      ''' typed; nothing in this setter parses it or checks the 0 to 100 percent span named in the
      ''' description.
      ''' </summary>
      <Browsable(True)> _
      <DisplayName("Block-Abstand-Variation")> _
      <DefaultValue(0.0)> _
      <Description("Variation der Blockposition (Prozent, >= 0.0 und <= 100.0)")> _
      <Category("Blockeigenschaften Variationen")> _
      Public Property BlockDistVariaStr As String
        Get
          Return OOCDrawFuncPropsA.BlockDistVariaStr
        End Get
        Set(ByVal value As String)
          ' Nothing, an empty string or arbitrary text are passed through unchanged; no trimming
          ' or conversion happens on the way to the backing member.
          OOCDrawFuncPropsA.BlockDistVariaStr = value
        End Set
      End Property
      ''' <summary>
      ''' Same forwarding pattern as the distance variation: the text goes to
      ''' OOCDrawFuncPropsA.BlockScaleVariaStr untouched, with no range check at this level.
      ''' </summary>
      <Browsable(True)> _
        <DisplayName("Block-Skalierung-Variation")> _
        <DefaultValue(0.0)> _
        <Description("Variation der Skalierung der Blöcke (Prozent, >= 0.0 und <= 100.0)")> _
        <Category("Blockeigenschaften Variationen")> _
        Public Property BlockScaleVariaStr As String
        Get
          Return OOCDrawFuncPropsA.BlockScaleVariaStr
        End Get
        Set(ByVal value As String)
          OOCDrawFuncPropsA.BlockScaleVariaStr = value
        End Set
      End Property

      ''' <summary>
      ''' Rotation variation is also held as text; no wrapping into the 0 to 360 degree span happens
      ''' here, so a value such as "400" is stored as entered.
      ''' </summary>
      <Browsable(True)> _
      <DisplayName("Block-Drehung-Variation")> _
      <DefaultValue(0.0)> _
      <Description("Variation der Drehung der Blöcke (Winkel basierend auf 360°, >= 0.0 und <= 360.0)")> _
      <Category("Blockeigenschaften Variationen")> _
      Public Property BlockRotationVariaStr As String
        Get
          Return OOCDrawFuncPropsA.BlockRotationVariaStr
        End Get
        Set(ByVal value As String)
          OOCDrawFuncPropsA.BlockRotationVariaStr = value
        End Set
      End Property
      ''' <summary>
      ''' A real Boolean, so the grid offers a True/False choice instead of free text; the flag only
      ''' records which unit the distance uses and does not convert any stored distance when
      ''' toggled.
      ''' </summary>
      <Browsable(True)> _
      <DisplayName("Block-Abstand ist absolut")> _
      <DefaultValue(False)> _
      <Description("Gibt an, ob Distanz-Angabe absolut (m) angegeben ist, oder bei nein/false: plotbezogen (mm)")> _
      <Category("Blockeigenschaften Variationen")> _
      Public Property BlockDistIsAbsolute As Boolean
        Get
          Return OOCDrawFuncPropsA.BlockDistIsAbsolute
        End Get
        Set(ByVal value As Boolean)
          OOCDrawFuncPropsA.BlockDistIsAbsolute = value
        End Set
      End Property
      ''' <summary>
      ''' Placed in its own "Global" category so it is listed apart from the variation settings;
      ''' DefaultValue("") matches the String type, so an empty text counts as the unmodified
      ''' default in the grid.
      ''' </summary>
      <Browsable(True)> _
        <DisplayName("Skalierfaktor global")> _
        <DefaultValue("")> _
        <Description("globaler Skalierfaktor über alle Abstände und Skalierfaktoren, Attributsbezeichnungen/Formeln zulässig")> _
        <Category("Global")> _
        Public Property GlobalScaleAttribute_Multiplicator As String
        Get
          Return OOCDrawFuncPropsA.GlobalScaleAttribute_Multiplicator
        End Get
        Set(ByVal value As String)
          OOCDrawFuncPropsA.GlobalScaleAttribute_Multiplicator = value
        End Set
      End Property

    End Class

    ''' <summary>
    ''' Follow-line settings for 3D output: it inherits every follow-line property and adds a Z
    ''' scale and a base-height offset, both as formula text, under a separate 3D category.
    ''' </summary>
    Public Class OOCObjectDrawFuncProps_SymbFollowLine3D
      Inherits OOCObjectDrawFuncProps_SymbFollowLine

      Public Sub New(ByRef DrawFunc As OOCObjectDrawFunc)
        MyBase.New(DrawFunc)

        ' Assigned after MyBase.New returns, so whatever the base constructor put into Is3D is
        ' replaced by True for every instance of this class.
        Is3D = True
      End Sub

      ''' <summary>
      ''' Overloads hides the base myFinalize of the same signature instead of overriding it, so a
      ''' call through a base-typed reference runs the base version directly; here that makes no
      ''' difference because this method only delegates.
      ''' </summary>
      Public Overloads Sub myFinalize()

        MyBase.myFinalize()

      End Sub

      ''' <summary>
      ''' The formula is forwarded unevaluated; no code in this property tests for the empty value
      ''' or substitutes the normal block scale.
      ''' </summary>
      <Browsable(True)> _
        <DisplayName("Blockskalierung Z (Formel)")> _
        <DefaultValue("")> _
        <Description("Z-Skalierung des Blocks, als Formel zu definieren, bei leerem Wert wird Skalierung von BlockSkalierung übernommen")> _
        <Category("Blockeigenschaften 3D")> _
        Public Property ThreeDBlockZScaleStr As String
        Get
          Return OOCDrawFuncPropsA.ThreeDBlockZScaleStr
        End Get
        Set(ByVal value As String)
          OOCDrawFuncPropsA.ThreeDBlockZScaleStr = value
        End Set
      End Property

      ''' <summary>
      ''' DefaultValue("0") is a string to match the String property, so the grid treats the text
      ''' "0" as the default and shows any other text as changed.
      ''' </summary>
      <Browsable(True)> _
        <DisplayName("Basishöhe Addition")> _
        <DefaultValue("0")> _
        <Description("Erhöhung der Basishöhe um diesen Wert (oder einer Formel mit OOC-Attribut)")> _
        <Category("Blockeigenschaften 3D")> _
        Public Property ThreeDBaseHeightAddValueStr As String
        Get
          Return OOCDrawFuncPropsA.ThreeDBaseHeightAddValueStr
        End Get
        Set(ByVal value As String)
          OOCDrawFuncPropsA.ThreeDBaseHeightAddValueStr = value
        End Set
      End Property

    End Class

    ''' <summary>
    ''' Follow-line settings with dissolve options: it inherits every follow-line property and adds
    ''' four text settings in a "Dissolve" category; unlike the 3D class its constructor does not
    ''' touch Is3D.
    ''' </summary>
    Public Class OOCObjectDrawFuncProps_SymbFollowLineDissolved
      Inherits OOCObjectDrawFuncProps_SymbFollowLine


      ''' <summary>
      ''' Only passes the draw function on to the follow-line constructor; nothing else is
      ''' initialised here.
      ''' </summary>
      Public Sub New(ByRef DrawFunc As OOCObjectDrawFunc)
        MyBase.New(DrawFunc)

      End Sub

      Public Overloads Sub myFinalize()
        ' Visual Basic names are case-insensitive, so MyBase.MyFinalize calls the same base method
        ' as the lower-case spelling used in the other classes.
        MyBase.MyFinalize()
      End Sub

      ''' <summary>
      ''' Overloads hides any base property of the same name and signature; the ';'-separated list
      ''' is stored as one string and is not split or checked for duplicate IDs here.
      ''' </summary>
      <Browsable(True)> _
        <DisplayName("DissolveOOCObjIDs")> _
        <DefaultValue("")> _
        <Description("OOCObjectIDs (mit ';' getrennt) die für Dissolve-Berechnung als 'gleich' auszuwerten sind, bei leerer Angabe wird Dissolve über die OOCObject-eigenen Attribute gerechnet")> _
        <Category("Dissolve")> _
        Public Overloads Property DissolveOOCObjIDs() As String
        Get
          Return OOCDrawFuncPropsA.DissolveOOCObjIDs
        End Get
        Set(ByVal value As String)
          OOCDrawFuncPropsA.DissolveOOCObjIDs = value
        End Set
      End Property

      ''' <summary>
      ''' Held as plain text like the other dissolve settings; no uniqueness of the name is checked
      ''' in this setter.
      ''' </summary>
      <Browsable(True)> _
        <DisplayName("DissolveName")> _
        <DefaultValue("")> _
        <Description("Name der Dissolve-Berechnung über mehrere OOCObjectIDs (dient für Berechnungsbeschleudnigung von Dissolve)")> _
        <Category("Dissolve")> _
        Public Overloads Property DissolveName() As String
        Get
          Return OOCDrawFuncPropsA.DissolveName
        End Get
        Set(ByVal value As String)
          OOCDrawFuncPropsA.DissolveName = value
        End Set
      End Property

      ''' <summary>
      ''' Include and exclude lists are written to separate backing members; setting one does not
      ''' clear the other, so the precedence stated in the description is not enforced by these
      ''' accessors.
      ''' </summary>
      <Browsable(True)> _
        <DisplayName("DissolveIncludeAttNames")> _
        <DefaultValue("")> _
        <Description("Attributsnamen, die bei Dissolve eingerechnet werden sollen, die anderen werden dabei ausser acht gelassen. Wenn Werte in dieser Eigenschaft angegeben sind, wird 'DissolveExludeAttNames' ignoriert. (bei Mehrfachangaben durch ';' getrennt)")> _
        <Category("Dissolve")> _
        Public Overloads Property DissolveIncludeAttNames() As String
        Get
          Return OOCDrawFuncPropsA.DissolveIncludeAttNames
        End Get
        Set(ByVal value As String)
          OOCDrawFuncPropsA.DissolveIncludeAttNames = value
        End Set
      End Property

      ''' <summary>
      ''' Stored the same way as the include list; with both lists empty, nothing is filtered at
      ''' this level.
      ''' </summary>
      <Browsable(True)> _
        <DisplayName("DissolveExludeAttNames")> _
        <DefaultValue("")> _
        <Description("Attributsnamen, die bei Dissolve nicht eingerechnet werden sollen (bei Mehrfachangaben durch ';' getrennt)")> _
        <Category("Dissolve")> _
        Public Overloads Property DissolveExludeAttNames() As String
        Get
          Return OOCDrawFuncPropsA.DissolveExludeAttNames
        End Get
        Set(ByVal value As String)
          OOCDrawFuncPropsA.DissolveExludeAttNames = value
        End Set
      End Property


    End Class

    ''' <summary>
    ''' Vertex symbol settings built on the polyline settings: two mirrored groups, one for the
    ''' segment start and one for the segment end, each with block, offset, angle, scale, filters
    ''' and alignment, plus two polyline members hidden from the grid.
    ''' </summary>
    Public Class OOCObjectDrawFuncProps_SymbAtLineVertex
      Inherits OOCObjectDrawFuncProps_PLine

      ''' <summary>
      ''' Only delegates to the polyline constructor; the vertex settings themselves live in
      ''' OOCDrawFuncPropsA.
      ''' </summary>
      Public Sub New(ByRef DrawFunc As OOCObjectDrawFunc)
        MyBase.New(DrawFunc)
      End Sub

      ''' <summary>
      ''' Without an access modifier a Sub in a class is Public in Visual Basic, so this is callable
      ''' like the explicitly public versions in the other classes.
      ''' </summary>
      Overloads Sub myFinalize()
        MyBase.myFinalize()
      End Sub

      ' Segment-Anfangspunkt
      <Browsable(True)> _
      <DisplayName("Blockname")> _
      <DefaultValue("")> _
      <Description("Name des Blocks am SegmentEnde")> _
      <Category("Segment-Anfangspunkt")> _
      Public Property SymbVertexStart_BlockName As String
        Get
          Return OOCDrawFuncPropsA.SymbVertexStart_BlockName
        End Get
        Set(ByVal value As String)
          OOCDrawFuncPropsA.SymbVertexStart_BlockName = value
        End Set
      End Property
      ''' <summary>
      ''' A Double rather than text, so no formulas are possible; the grid converts typed text to a
      ''' Double and rejects non-numeric input before this setter runs.
      ''' </summary>
      <Browsable(True)> _
        <DisplayName("Distanz von Segmentstartpunkt")> _
        <DefaultValue(0.0)> _
        <Description("Abstand des Symbols vom Segmentstartpunkt")> _
        <Category("Segment-Anfangspunkt")> _
        Public Property SymbVertexStart_DistFromStart As Double
        Get
          Return OOCDrawFuncPropsA.SymbVertexStart_DistFromStart
        End Get
        Set(ByVal value As Double)
          OOCDrawFuncPropsA.SymbVertexStart_DistFromStart = value
        End Set
      End Property
      ''' <summary>
      ''' The stored value stays an Integer; AngleTypeStartConverter only changes how the grid shows
      ''' and parses it, so OOCDrawFuncPropsA always receives the integer code.
      ''' </summary>
      <Browsable(True)> _
        <DisplayName("Winkeltyp")> _
        <DefaultValue(0)> _
        <Description("Winkeltyp, aus dem der Winkel des Symbols ermittelt wird")> _
        <Category("Segment-Anfangspunkt")> _
        <TypeConverter(GetType(AngleTypeStartConverter))> _
        Public Property SymbVertexStart_AngleType As Integer
        Get
          Return OOCDrawFuncPropsA.SymbVertexStart_AngleType
        End Get
        Set(ByVal value As Integer)
          OOCDrawFuncPropsA.SymbVertexStart_AngleType = value
        End Set
      End Property
      ''' <summary>
      ''' The angle offset is stored as given; no normalisation into 0 to 360 is done, so values
      ''' like 450 or -90 reach the backing member unchanged.
      ''' </summary>
      <Browsable(True)> _
        <DisplayName("Winkel")> _
        <DefaultValue(0.0)> _
        <Description("Winkelangabe, die dem aus Winkeltyp ermitteltem Winkel hinzugerechnet wird (bezogen auf 90° für rechten Winkel)")> _
        <Category("Segment-Anfangspunkt")> _
        Public Property SymbVertexStart_Angle As Double
        Get
          Return OOCDrawFuncPropsA.SymbVertexStart_Angle
        End Get
        Set(ByVal value As Double)
          OOCDrawFuncPropsA.SymbVertexStart_Angle = value
        End Set
      End Property
      ''' <summary>
      ''' DefaultValue(1.0) marks 1.0 as the default, so the grid shows any other scale, such as 0.5
      ''' or 2.0, as a changed value.
      ''' </summary>
      <Browsable(True)> _
        <DisplayName("Skalierung")> _
        <DefaultValue(1.0)> _
        <Description("Skalierung des Symbols (Maßstab wird von OoC eingerechnet)")> _
        <Category("Segment-Anfangspunkt")> _
        Public Property SymbVertexStart_Scale As Double
        Get
          Return OOCDrawFuncPropsA.SymbVertexStart_Scale
        End Get
        Set(ByVal value As Double)
          OOCDrawFuncPropsA.SymbVertexStart_Scale = value
        End Set
      End Property
      ''' <summary>
      ''' A Double in plot millimetres; the comparison against an actual segment length is not made
      ''' in this property.
      ''' </summary>
      <Browsable(True)> _
        <DisplayName("Filter Segmentmindestlänge")> _
        <DefaultValue(0.0)> _
        <Description("Mindestlänge des Segments (mm am Plot), für Segmentlängen unter diesem Wert werden keine Symbole gezeichnet")> _
        <Category("Segment-Anfangspunkt")> _
        Public Property SymbVertexStart_SegMinSize As Double
        Get
          Return OOCDrawFuncPropsA.SymbVertexStart_SegMinSize
        End Get
        Set(ByVal value As Double)
          OOCDrawFuncPropsA.SymbVertexStart_SegMinSize = value
        End Set
      End Property
      ''' <summary>
      ''' Stored as a plain Double; the default 0.0 is what the grid shows as unmodified.
      ''' </summary>
      <Browsable(True)> _
        <DisplayName("Filter Winkel")> _
        <DefaultValue(0.0)> _
        <Description("Mindestabweichung aus der Geraden zwischen letztem und aktuellem Segment, ab der das Symbol gezeichnet wird")> _
        <Category("Segment-Anfangspunkt")> _
        Public Property SymbVertexStart_SegMinAngle As Double
        Get
          Return OOCDrawFuncPropsA.SymbVertexStart_SegMinAngle
        End Get
        Set(ByVal value As Double)
          OOCDrawFuncPropsA.SymbVertexStart_SegMinAngle = value
        End Set
      End Property
      ''' <summary>
      ''' Free text forwarded unchanged; no parsing or validation of the filter string happens here.
      ''' </summary>
      <Browsable(True)> _
        <DisplayName("Filter div.")> _
        <DefaultValue("")> _
        <Description("zusätzliche Filterangabe als Zeichenkette (reserved for future use)")> _
        <Category("Segment-Anfangspunkt")> _
        Public Property SymbVertexStart_AddFilter As String
        Get
          Return OOCDrawFuncPropsA.SymbVertexStart_AddFilter
        End Get
        Set(ByVal value As String)
          OOCDrawFuncPropsA.SymbVertexStart_AddFilter = value
        End Set
      End Property
      ''' <summary>
      ''' Typed as Short, unlike the Integer angle type, so the grid and setter accept only values
      ''' in the Short range of -32768 to 32767; the converter governs how the codes are displayed.
      ''' </summary>
      <Browsable(True)> _
      <DisplayName("Symbol-Ausrichtung")> _
       <DefaultValue(0)> _
      <Description("Winkelkorrektur der Blockeinfügung (0…keine Korrektur, 1…rechts, 2…links, 3…in Fläche nach innen gerichtet, 4…in Fläche nach aussen gerichtet)")> _
      <Category("Segment-Anfangspunkt")> _
      <TypeConverter(GetType(SymbAtVertexAlignmentTypeConverter))> _
       Public Property SymbVertexStart_SymbAlignment As Short
        Get
          Return OOCDrawFuncPropsA.SymbVertexStart_SymbAlignment
        End Get
        Set(ByVal value As Short)
          OOCDrawFuncPropsA.SymbVertexStart_SymbAlignment = value
        End Set
      End Property

      ' Segment-Endpunkt
      <Browsable(True)> _
      <DisplayName("Blockname")> _
      <DefaultValue("")> _
      <Description("Name des Blocks am SegmentEnde")> _
      <Category("Segment-Endpunkt")> _
      Public Property SymbVertexEnd_BlockName As String
        Get
          Return OOCDrawFuncPropsA.SymbVertexEnd_BlockName
        End Get
        Set(ByVal value As String)
          OOCDrawFuncPropsA.SymbVertexEnd_BlockName = value
        End Set
      End Property
      ''' <summary>
      ''' The end group writes to its own backing members, so start and end offsets are independent;
      ''' setting this leaves SymbVertexStart_DistFromStart untouched.
      ''' </summary>
      <Browsable(True)> _
        <DisplayName("Distanz von Segmentendpunkt")> _
        <DefaultValue(0.0)> _
        <Description("Abstand des Symbols vom Segmentendpunkt")> _
        <Category("Segment-Endpunkt")> _
        Public Property SymbVertexEnd_DistFromEnd As Double
        Get
          Return OOCDrawFuncPropsA.SymbVertexEnd_DistFromEnd
        End Get
        Set(ByVal value As Double)
          OOCDrawFuncPropsA.SymbVertexEnd_DistFromEnd = value
        End Set
      End Property
      ''' <summary>
      ''' Uses AngleTypeEndConverter, a different converter from the start group's, while the stored
      ''' value is still an Integer.
      ''' </summary>
      <Browsable(True)> _
        <DisplayName("Winkeltyp")> _
        <DefaultValue(0)> _
        <Description("Winkeltyp, aus dem der Winkel des Symbols ermittelt wird")> _
        <Category("Segment-Endpunkt")> _
        <TypeConverter(GetType(AngleTypeEndConverter))> _
        Public Property SymbVertexEnd_AngleType As Integer
        Get
          Return OOCDrawFuncPropsA.SymbVertexEnd_AngleType
        End Get
        Set(ByVal value As Integer)
          OOCDrawFuncPropsA.SymbVertexEnd_AngleType = value
        End Set
      End Property
      ''' <summary>
      ''' Offset added to the end-point angle, stored without normalisation like its start
      ''' counterpart.
      ''' </summary>
      <Browsable(True)> _
        <DisplayName("Winkel")> _
        <DefaultValue(0.0)> _
        <Description("Winkelangabe, die dem aus Winkeltyp ermitteltem Winkel hinzugerechnet wird (bezogen auf 90° für rechten Winkel)")> _
        <Category("Segment-Endpunkt")> _
        Public Property SymbVertexEnd_Angle As Double
        Get
          Return OOCDrawFuncPropsA.SymbVertexEnd_Angle
        End Get
        Set(ByVal value As Double)
          OOCDrawFuncPropsA.SymbVertexEnd_Angle = value
        End Set
      End Property
      ''' <summary>
      ''' End-point scale with default 1.0, kept separately from the start scale.
      ''' </summary>
      <Browsable(True)> _
        <DisplayName("Skalierung")> _
        <DefaultValue(1.0)> _
        <Description("Skalierung des Symbols (Maßstab wird von OoC eingerechnet)")> _
        <Category("Segment-Endpunkt")> _
        Public Property SymbVertexEnd_Scale As Double
        Get
          Return OOCDrawFuncPropsA.SymbVertexEnd_Scale
        End Get
        Set(ByVal value As Double)
          OOCDrawFuncPropsA.SymbVertexEnd_Scale = value
        End Set
      End Property
      ''' <summary>
      ''' End-point minimum segment length in plot millimetres, independent of the start-point
      ''' filter.
      ''' </summary>
      <Browsable(True)> _
        <DisplayName("Filter Segmentmindestlänge")> _
        <DefaultValue(0.0)> _
        <Description("Mindestlänge des Segments (mm am Plot), für Segmentlängen unter diesem Wert werden keine Symbole gezeichnet")> _
        <Category("Segment-Endpunkt")> _
        Public Property SymbVertexEnd_SegMinSize As Double
        Get
          Return OOCDrawFuncPropsA.SymbVertexEnd_SegMinSize
        End Get
        Set(ByVal value As Double)
          OOCDrawFuncPropsA.SymbVertexEnd_SegMinSize = value
        End Set
      End Property
      ''' <summary>
      ''' End-point angle filter, held apart from the start filter so each end can filter
      ''' differently.
      ''' </summary>
      <Browsable(True)> _
        <DisplayName("Filter Winkel")> _
        <DefaultValue(0.0)> _
        <Description("Mindestabweichung aus der Geraden zwischen letztem und aktuellem Segment, ab der das Symbol gezeichnet wird")> _
        <Category("Segment-Endpunkt")> _
        Public Property SymbVertexEnd_SegMinAngle As Double
        Get
          Return OOCDrawFuncPropsA.SymbVertexEnd_SegMinAngle
        End Get
        Set(ByVal value As Double)
          OOCDrawFuncPropsA.SymbVertexEnd_SegMinAngle = value
        End Set
      End Property
      ''' <summary>
      ''' End-point free-text filter, forwarded unchanged like the start one.
      ''' </summary>
      <Browsable(True)> _
        <DisplayName("Filter div.")> _
        <DefaultValue("")> _
        <Description("zusätzliche Filterangabe als Zeichenkette (reserved for future use)")> _
        <Category("Segment-Endpunkt")> _
        Public Property SymbVertexEnd_AddFilter As String
        Get
          Return OOCDrawFuncPropsA.SymbVertexEnd_AddFilter
        End Get
        Set(ByVal value As String)
          OOCDrawFuncPropsA.SymbVertexEnd_AddFilter = value
        End Set
      End Property
      ''' <summary>
      ''' End-point alignment code, Short-typed and shown through the same converter as the start
      ''' alignment.
      ''' </summary>
      <Browsable(True)> _
      <DisplayName("Symbol-Ausrichtung")> _
       <DefaultValue(0)> _
      <Description("Winkelkorrektur der Blockeinfügung (0…keine Korrektur, 1…rechts, 2…links, 3…in Fläche nach innen gerichtet, 4…in Fläche nach aussen gerichtet)")> _
      <Category("Segment-Endpunkt")> _
      <TypeConverter(GetType(SymbAtVertexAlignmentTypeConverter))> _
       Public Property SymbVertexEnd_SymbAlignment As Short
        Get
          Return OOCDrawFuncPropsA.SymbVertexEnd_SymbAlignment
        End Get
        Set(ByVal value As Short)
          OOCDrawFuncPropsA.SymbVertexEnd_SymbAlignment = value
        End Set
      End Property
      ''' <summary>
      ''' Browsable(False) hides Width from the grid while code can still read and write it through
      ''' this class; the value still goes to OOCDrawFuncPropsA.Width.
      ''' </summary>
      <Browsable(False)> _
        <Category("Polylinie")> _
        <DisplayName("Breite")> _
        <DefaultValue(0.0)> _
        <Description("Polylinienbreite (mm)")> _
        Public Property Width As Double
        Get
          Return OOCDrawFuncPropsA.Width
        End Get
        Set(ByVal value As Double)
          OOCDrawFuncPropsA.Width = value
        End Set
      End Property
      ''' <summary>
      ''' Hidden from the grid as well; Overloads hides a base property of the same signature, so
      ''' access through a base-typed reference uses the base property instead.
      ''' </summary>
      <Browsable(False)> _
        <Category("Polylinie")> _
        <DisplayName("Polyline_LTypGenerierung")> _
        <DefaultValue(True)> _
        <Description("Polyline - Linientypen mit Endpunkten ausrichten oder konstanter Segmentierungsabstand lt. Definition")> _
        Public Overloads Property PolyLineGen() As Boolean
        Get
          Return OOCDrawFuncPropsA.PolyLineGen
        End Get
        Set(ByVal value As Boolean)
          OOCDrawFuncPropsA.PolyLineGen = value
        End Set
      End Property

    End Class

    Partial Public Class OOCObjectDrawFuncProps_SymbAtLineVertexDissolved
      Inherits OOCObjectDrawFuncProps_PLineDissolved

      ''' <summary>
      ''' Only delegates to the dissolved polyline constructor; the properties below use the same
      ''' backing member names as the non-dissolved vertex class.
      ''' </summary>
      Public Sub New(ByRef DrawFunc As OOCObjectDrawFunc)
        MyBase.New(DrawFunc)
      End Sub

      ''' <summary>
      ''' Public by default like its counterpart; it just runs the base finalisation.
      ''' </summary>
      Overloads Sub myFinalize()
        MyBase.MyFinalize()
      End Sub

      ' Segment-Anfangspunkt
      <Browsable(True)> _
      <DisplayName("Blockname")> _
      <DefaultValue("")> _
      <Description("Name des Blocks am SegmentEnde")> _
      <Category("Segment-Anfangspunkt")> _
      Public Property SymbVertexStart_BlockName As String
        Get
          Return OOCDrawFuncPropsA.SymbVertexStart_BlockName
        End Get
        Set(ByVal value As String)
          OOCDrawFuncPropsA.SymbVertexStart_BlockName = value
        End Set
      End Property
      ''' <summary>
      ''' Start offset for the dissolved variant, forwarded to the same backing member name as in
      ''' the plain vertex class.
      ''' </summary>
      <Browsable(True)> _
        <DisplayName("Distanz von Segmentstartpunkt")> _
        <DefaultValue(0.0)> _
        <Description("Abstand des Symbols vom Segmentstartpunkt")> _
        <Category("Segment-Anfangspunkt")> _
        Public Property SymbVertexStart_DistFromStart As Double
        Get
          Return OOCDrawFuncPropsA.SymbVertexStart_DistFromStart
        End Get
        Set(ByVal value As Double)
          OOCDrawFuncPropsA.SymbVertexStart_DistFromStart = value
        End Set
      End Property
      ''' <summary>
      ''' Integer code shown through AngleTypeStartConverter, stored unchanged.
      ''' </summary>
      <Browsable(True)> _
        <DisplayName("Winkeltyp")> _
        <DefaultValue(0)> _
        <Description("Winkeltyp, aus dem der Winkel des Symbols ermittelt wird")> _
        <Category("Segment-Anfangspunkt")> _
        <TypeConverter(GetType(AngleTypeStartConverter))> _
        Public Property SymbVertexStart_AngleType As Integer
        Get
          Return OOCDrawFuncPropsA.SymbVertexStart_AngleType
        End Get
        Set(ByVal value As Integer)
          OOCDrawFuncPropsA.SymbVertexStart_AngleType = value
        End Set
      End Property
      ''' <summary>
      ''' Start angle offset, stored as entered with no normalisation.
      ''' </summary>
      <Browsable(True)> _
        <DisplayName("Winkel")> _
        <DefaultValue(0.0)> _
        <Description("Winkelangabe, die dem aus Winkeltyp ermitteltem Winkel hinzugerechnet wird (bezogen auf 90° für rechten Winkel)")> _
        <Category("Segment-Anfangspunkt")> _
        Public Property SymbVertexStart_Angle As Double
        Get
          Return OOCDrawFuncPropsA.SymbVertexStart_Angle
        End Get
        Set(ByVal value As Double)
          OOCDrawFuncPropsA.SymbVertexStart_Angle = value
        End Set
      End Property
      ''' <summary>
      ''' Start scale with default 1.0, forwarded directly.
      ''' </summary>
      <Browsable(True)> _
        <DisplayName("Skalierung")> _
        <DefaultValue(1.0)> _
        <Description("Skalierung des Symbols (Maßstab wird von OoC eingerechnet)")> _
        <Category("Segment-Anfangspunkt")> _
        Public Property SymbVertexStart_Scale As Double
        Get
          Return OOCDrawFuncPropsA.SymbVertexStart_Scale
        End Get
        Set(ByVal value As Double)
          OOCDrawFuncPropsA.SymbVertexStart_Scale = value
        End Set
      End Property
      ''' <summary>
      ''' Start minimum segment length in plot millimetres; no comparison is made here.
      ''' </summary>
      <Browsable(True)> _
        <DisplayName("Filter Segmentmindestlänge")> _
        <DefaultValue(0.0)> _
        <Description("Mindestlänge des Segments (mm am Plot), für Segmentlängen unter diesem Wert werden keine Symbole gezeichnet")> _
        <Category("Segment-Anfangspunkt")> _
        Public Property SymbVertexStart_SegMinSize As Double
        Get
          Return OOCDrawFuncPropsA.SymbVertexStart_SegMinSize
        End Get
        Set(ByVal value As Double)
          OOCDrawFuncPropsA.SymbVertexStart_SegMinSize = value
        End Set
      End Property
      ''' <summary>
      ''' Start angle filter, a plain Double.
      ''' </summary>
      <Browsable(True)> _
        <DisplayName("Filter Winkel")> _
        <DefaultValue(0.0)> _
        <Description("Mindestabweichung aus der Geraden zwischen letztem und aktuellem Segment, ab der das Symbol gezeichnet wird")> _
        <Category("Segment-Anfangspunkt")> _
        Public Property SymbVertexStart_SegMinAngle As Double
        Get
          Return OOCDrawFuncPropsA.SymbVertexStart_SegMinAngle
        End Get
        Set(ByVal value As Double)
          OOCDrawFuncPropsA.SymbVertexStart_SegMinAngle = value
        End Set
      End Property
      ''' <summary>
      ''' Start free-text filter, passed through unchanged.
      ''' </summary>
      <Browsable(True)> _
        <DisplayName("Filter div.")> _
        <DefaultValue("")> _
        <Description("zusätzliche Filterangabe als Zeichenkette (reserved for future use)")> _
        <Category("Segment-Anfangspunkt")> _
        Public Property SymbVertexStart_AddFilter As String
        Get
          Return OOCDrawFuncPropsA.SymbVertexStart_AddFilter
        End Get
        Set(ByVal value As String)
          OOCDrawFuncPropsA.SymbVertexStart_AddFilter = value
        End Set
      End Property
      ''' <summary>
      ''' Short-typed start alignment code, limited to the Short range by the property type.
      ''' </summary>
      <Browsable(True)> _
      <DisplayName("Symbol-Ausrichtung")> _
       <DefaultValue(0)> _
      <Description("Winkelkorrektur der Blockeinfügung (0…keine Korrektur, 1…rechts, 2…links, 3…in Fläche nach innen gerichtet, 4…in Fläche nach aussen gerichtet)")> _
      <Category("Segment-Anfangspunkt")> _
      <TypeConverter(GetType(SymbAtVertexAlignmentTypeConverter))> _
       Public Property SymbVertexStart_SymbAlignment As Short
        Get
          Return OOCDrawFuncPropsA.SymbVertexStart_SymbAlignment
        End Get
        Set(ByVal value As Short)
          OOCDrawFuncPropsA.SymbVertexStart_SymbAlignment = value
        End Set
      End Property

      ' Segment-Endpunkt
      <Browsable(True)> _
      <DisplayName("Blockname")> _
      <DefaultValue("")> _
      <Description("Name des Blocks am SegmentEnde")> _
      <Category("Segment-Endpunkt")> _
      Public Property SymbVertexEnd_BlockName As String
        Get
          Return OOCDrawFuncPropsA.SymbVertexEnd_BlockName
        End Get
        Set(ByVal value As String)
          OOCDrawFuncPropsA.SymbVertexEnd_BlockName = value
        End Set
      End Property
      ''' <summary>
      ''' End offset for the dissolved variant, held separately from the start offset.
      ''' </summary>
      <Browsable(True)> _
        <DisplayName("Distanz von Segmentendpunkt")> _
        <DefaultValue(0.0)> _
        <Description("Abstand des Symbols vom Segmentendpunkt")> _
        <Category("Segment-Endpunkt")> _
        Public Property SymbVertexEnd_DistFromEnd As Double
        Get
          Return OOCDrawFuncPropsA.SymbVertexEnd_DistFromEnd
        End Get
        Set(ByVal value As Double)
          OOCDrawFuncPropsA.SymbVertexEnd_DistFromEnd = value
        End Set
      End Property
      ''' <summary>
      ''' Integer end angle type shown through AngleTypeEndConverter.
      ''' </summary>
      <Browsable(True)> _
        <DisplayName("Winkeltyp")> _
        <DefaultValue(0)> _
        <Description("Winkeltyp, aus dem der Winkel des Symbols ermittelt wird")> _
        <Category("Segment-Endpunkt")> _
        <TypeConverter(GetType(AngleTypeEndConverter))> _
        Public Property SymbVertexEnd_AngleType As Integer
        Get
          Return OOCDrawFuncPropsA.SymbVertexEnd_AngleType
        End Get
        Set(ByVal value As Integer)
          OOCDrawFuncPropsA.SymbVertexEnd_AngleType = value
        End Set
      End Property
      ''' <summary>
      ''' End angle offset, stored without normalisation.
      ''' </summary>
      <Browsable(True)> _
        <DisplayName("Winkel")> _
        <DefaultValue(0.0)> _
        <Description("Winkelangabe, die dem aus Winkeltyp ermitteltem Winkel hinzugerechnet wird (bezogen auf 90° für rechten Winkel)")> _
        <Category("Segment-Endpunkt")> _
        Public Property SymbVertexEnd_Angle As Double
        Get
          Return OOCDrawFuncPropsA.SymbVertexEnd_Angle
        End Get
        Set(ByVal value As Double)
          OOCDrawFuncPropsA.SymbVertexEnd_Angle = value
        End Set
      End Property
      ''' <summary>
      ''' End scale, default 1.0.
      ''' </summary>
      <Browsable(True)> _
        <DisplayName("Skalierung")> _
        <DefaultValue(1.0)> _
        <Description("Skalierung des Symbols (Maßstab wird von OoC eingerechnet)")> _
        <Category("Segment-Endpunkt")> _
        Public Property SymbVertexEnd_Scale As Double
        Get
          Return OOCDrawFuncPropsA.SymbVertexEnd_Scale
        End Get
        Set(ByVal value As Double)
          OOCDrawFuncPropsA.SymbVertexEnd_Scale = value
        End Set
      End Property
      ''' <summary>
      ''' End minimum segment length in plot millimetres, independent of the start value.
      ''' </summary>
      <Browsable(True)> _
        <DisplayName("Filter Segmentmindestlänge")> _
        <DefaultValue(0.0)> _
        <Description("Mindestlänge des Segments (mm am Plot), für Segmentlängen unter diesem Wert werden keine Symbole gezeichnet")> _
        <Category("Segment-Endpunkt")> _
        Public Property SymbVertexEnd_SegMinSize As Double
        Get
          Return OOCDrawFuncPropsA.SymbVertexEnd_SegMinSize
        End Get
        Set(ByVal value As Double)
          OOCDrawFuncPropsA.SymbVertexEnd_SegMinSize = value
        End Set
      End Property

    End Class


  End Class
End Namespace
