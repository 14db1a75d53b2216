Option Strict On
Option Explicit On
Option Infer Off

Imports System.ComponentModel

Namespace OOCConfig
    Partial Public Class OOCConfigData

        Partial Public Class OOCObjectDrawFuncPropA

            ''' <summary>
            ''' Browsable(False) hides this property from a PropertyGrid, so its DisplayName,
            ''' Description and Category are not shown there. DefaultValue("") does not set
            ''' pDispRepPreFunc. It only tells designers and serializers which value counts as the
            ''' default.
            ''' </summary>
            <System.ComponentModel.Browsable(False)> <DisplayName("DispRepPreFunc")> <DefaultValue("")> <Description("Name einer eingebauten OOCFunktion, die ausgelöst werden soll (z.b. Update einer Topologie, Neugenerieren einer DispRep einer anderen Topologie)")> <CategoryAttribute("OOC-internal")> Public Property DispRepPreFunc() As String
                Get
                    ' The getter and setter pass the value straight through, so callers read back
                    ' exactly the text that was set, whether that is an empty string or Nothing.
                    Return pDispRepPreFunc
                End Get
                Set(ByVal Value As String)
                    ' Stored as given, with no check that the named function exists.
                    pDispRepPreFunc = Value
                End Set
            End Property

            ''' <summary>
            ''' SegHatchDist has no DisplayName, Description or DefaultValue, so a designer would
            ''' show the property name itself and has no default to compare against.
            ''' </summary>
            <System.ComponentModel.Browsable(False)> Public Property SegHatchDist() As Double
                Get
                    Return pSegHatchDist
                End Get
                Set(ByVal Value As Double)
                    ' Zero and negative distances are rejected; the stored value is in mm.
                    If Value > 0 Then
                        pSegHatchDist = Value              ' mm
                    Else
                        ' A rejected value leaves pSegHatchDist as it was, because the assignment
                        ' is skipped. For example, setting 0 after 2.5 leaves 2.5 stored.
                        PropErr("Abstand SchraffurSegmentierung muss > 0.0 sein")
                    End If
                End Set
            End Property

            ''' <summary>
            ''' The -1S literal makes the default a boxed Short, matching the property type.
            ''' Designers compare the current value with the default, and a boxed Integer -1 would
            ''' not equal a Short -1.
            ''' </summary>
            <System.ComponentModel.Browsable(False)> <DisplayName("Farbe2")> <DefaultValue(-1S)> <Description("Farbe des Elements2 (AutoCAD-Farbindex, wenn -1 dann wird Truecolor, wenn 256 dann vonLayer übernommen)")> <CategoryAttribute("Elementeigenschaften (Element2)")> Public Property EntColor2() As Short
                Get
                    Return pEntColor2
                End Get
                Set(ByVal Value As Short)
                    ' Allowed values are -1 (use EntTrueColor2) or 1..256 (256 = by layer). 0 and
                    ' anything else is reported through PropErr and not stored.
                    If Value = -1 OrElse (Value >= 1 AndAlso Value <= 256) Then
                        ' Index 256 passes the upper bound, so by-layer is stored like any other
                        ' index. -1 is the only negative value that gets through.
                        pEntColor2 = Value
                    Else
                        ' Short allows -32768..32767, so values such as 0, -2 or 257 all reach
                        ' this branch, and pEntColor2 keeps its earlier value.
                        PropErr("Farbindex (Element2) muss zwischen -1 (TrueColor) und 256 (byLayer) liegen")
                    End If
                End Set
            End Property

            ''' <summary>
            ''' The three read-only properties below split this value into red, green and blue
            ''' bytes. They read the field directly, so they always reflect the latest setter call
            ''' and keep no cache of their own.
            ''' </summary>
            <System.ComponentModel.Browsable(False)> <DisplayName("Farbe2_24")> <DefaultValue(-1)> <Description("Farbe des Elements2 (TrueColor, wenn -1 dann wird Layereinstellung übernommen)")> <CategoryAttribute("Elementeigenschaften (Element2)")> Public Property EntTrueColor2() As Integer
                Get
                    Return pEntTrueColor2
                End Get
                Set(ByVal Value As Integer)
                    ' Not range-checked. Any Integer is stored, and only its low 24 bits reach the
                    ' R/G/B getters.
                    pEntTrueColor2 = Value
                End Set
            End Property
            ''' <summary>
            ''' With the "use layer" value -1 every bit is set, so R, G and B all read 255. Check
            ''' EntTrueColor2 for -1 before using the components, or -1 cannot be told apart from
            ''' &amp;HFFFFFF.
            ''' </summary>
            <System.ComponentModel.Browsable(False)> Public ReadOnly Property EntTrueColor2R() As Byte
                Get
                    ' The value is read as packed 0xRRGGBB: mask the red byte, then divide by
                    ' &H10000 to shift it down. For example, &H336699 gives R = &H33 = 51. The
                    ' masked value is always a whole multiple of the divisor, so the division is
                    ' exact and CByte never rounds or overflows.
                    Return CByte((pEntTrueColor2 And &HFF0000) / &H10000)
                End Get
            End Property
            ''' <summary>
            ''' Bits above the low 24 are masked away. For example, a stored &amp;H1336699 still
            ''' gives G = &amp;H6600 / &amp;H100 = &amp;H66 = 102.
            ''' </summary>
            <System.ComponentModel.Browsable(False)> Public ReadOnly Property EntTrueColor2G() As Byte
                Get
                    ' Same scheme for green: &H336699 And &HFF00 = &H6600, divided by &H100 gives
                    ' &H66 = 102.
                    Return CByte((pEntTrueColor2 And &HFF00) / &H100)
                End Get
            End Property
            ''' <summary>
            ''' The component getters do not depend on each other, so a caller can read any subset.
            ''' Recombining them as R * &amp;H10000 + G * &amp;H100 + B gives back the low 24 bits.
            ''' For example, 51, 102, 153 gives &amp;H336699.
            ''' </summary>
            <System.ComponentModel.Browsable(False)> Public ReadOnly Property EntTrueColor2B() As Byte
                Get
                    ' Only the low byte is kept: &H336699 gives &H99 = 153. Bits above 0xFFFFFF
                    ' are ignored by all three component getters.
                    Return CByte(pEntTrueColor2 And &HFF)
                End Get
            End Property

            ''' <summary>
            ''' EntColor3 repeats the EntColor2 pattern with its own field and its own message, so
            ''' the two element colors are validated and stored independently.
            ''' </summary>
            <System.ComponentModel.Browsable(False)> <DisplayName("Farbe3")> <DefaultValue(-1S)> <Description("Farbe des Elements3 (AutoCAD-Farbindex, wenn -1 dann wird Truecolor, wenn 256 dann vonLayer übernommen)")> <CategoryAttribute("Elementeigenschaften (Element2)")> Public Property EntColor3() As Short
                Get
                    Return pEntColor3
                End Get
                Set(ByVal Value As Short)
                    ' Same range rule as EntColor2: -1 or 1..256. 0 is rejected.
                    If Value = -1 OrElse (Value >= 1 AndAlso Value <= 256) Then
                        pEntColor3 = Value
                    Else
                        ' As with EntColor2, a rejected index such as 0 or 300 leaves pEntColor3
                        ' unchanged.
                        PropErr("Farbindex (Element3) muss zwischen -1 (TrueColor) und 256 (byLayer) liegen")
                    End If
                End Set
            End Property

            ''' <summary>
            ''' EntTrueColor3 uses the same packed 0xRRGGBB layout as EntTrueColor2 and is read by
            ''' EntTrueColor3R, G and B below.
            ''' </summary>
            <System.ComponentModel.Browsable(False)> <DisplayName("Farbe3_24")> <DefaultValue(-1)> <Description("Farbe des Elements3 (TrueColor, wenn -1 dann wird Layereinstellung übernommen)")> <CategoryAttribute("Elementeigenschaften (Element2)")> Public Property EntTrueColor3() As Integer
                Get
                    Return pEntTrueColor3
                End Get
                Set(ByVal Value As Integer)
                    ' There is no range check: any Integer is stored as is, including -1 and
                    ' values above &HFFFFFF.
                    pEntTrueColor3 = Value
                End Set
            End Property
            <System.ComponentModel.Browsable(False)> Public ReadOnly Property EntTrueColor3R() As Byte
                Get
                    ' The red byte is (value And &HFF0000) / &H10000, so &HFF8000 gives 255. With
                    ' -1 stored this also yields 255, so test EntTrueColor3 for -1 before using
                    ' the components.
                    Return CByte((pEntTrueColor3 And &HFF0000) / &H10000)
                End Get
            End Property
            <System.ComponentModel.Browsable(False)> Public ReadOnly Property EntTrueColor3G() As Byte
                Get
                    ' The green byte is &HFF8000 And &HFF00 = &H8000, and dividing by &H100 gives
                    ' &H80 = 128.
                    Return CByte((pEntTrueColor3 And &HFF00) / &H100)
                End Get
            End Property
            <System.ComponentModel.Browsable(False)> Public ReadOnly Property EntTrueColor3B() As Byte
                Get
                    ' The blue byte is &HFF8000 And &HFF = 0, so &HFF8000 reads as R = 255, G =
                    ' 128, B = 0.
                    Return CByte(pEntTrueColor3 And &HFF)
                End Get
            End Property

            ''' <summary>
            ''' The range check is written out separately in the EntColor2, EntColor3 and EntColor4
            ''' setters, so a change to the accepted range has to be made in each of them.
            ''' </summary>
            <System.ComponentModel.Browsable(False)> <DisplayName("Farbe4")> <DefaultValue(-1S)> <Description("Farbe des Elements4 (AutoCAD-Farbindex, wenn -1 dann wird Truecolor, wenn 256 dann vonLayer übernommen)")> <CategoryAttribute("Elementeigenschaften (Element2)")> Public Property EntColor4() As Short
                Get
                    Return pEntColor4
                End Get
                Set(ByVal Value As Short)
                    ' Same range rule as EntColor2: -1 or 1..256. 0 is rejected.
                    If Value = -1 OrElse (Value >= 1 AndAlso Value <= 256) Then
                        pEntColor4 = Value
                    Else
                        ' The message names Element4, and an out-of-range value is not stored.
                        PropErr("Farbindex (Element4) muss zwischen -1 (TrueColor) und 256 (byLayer) liegen")
                    End If
                End Set
            End Property

            ''' <summary>
            ''' EntTrueColor4 is packed 0xRRGGBB like EntTrueColor2 and EntTrueColor3, and the three
            ''' getters that follow split it into bytes.
            ''' </summary>
            <System.ComponentModel.Browsable(False)> <DisplayName("Farbe4_24")> <DefaultValue(-1)> <Description("Farbe des Elements4 (TrueColor, wenn -1 dann wird Layereinstellung übernommen)")> <CategoryAttribute("Elementeigenschaften (Element2)")> Public Property EntTrueColor4() As Integer
                Get
                    Return pEntTrueColor4
                End Get
                Set(ByVal Value As Integer)
                    ' The value is stored unchecked, with the same behaviour as EntTrueColor2 and
                    ' EntTrueColor3.
                    pEntTrueColor4 = Value
                End Set
            End Property
            <System.ComponentModel.Browsable(False)> Public ReadOnly Property EntTrueColor4R() As Byte
                Get
                    ' For example, &H00FF00 gives R = 0 here, because the mask clears everything
                    ' outside the top color byte.
                    Return CByte((pEntTrueColor4 And &HFF0000) / &H10000)
                End Get
            End Property
            <System.ComponentModel.Browsable(False)> Public ReadOnly Property EntTrueColor4G() As Byte
                Get
                    ' &H00FF00 And &HFF00 is &HFF00, and dividing by &H100 gives 255 for green.
                    Return CByte((pEntTrueColor4 And &HFF00) / &H100)
                End Get
            End Property
            <System.ComponentModel.Browsable(False)> Public ReadOnly Property EntTrueColor4B() As Byte
                Get
                    ' &H00FF00 And &HFF is 0, so blue reads 0 for that value.
                    Return CByte(pEntTrueColor4 And &HFF)
                End Get
            End Property

            ''' <summary>
            ''' The hatch angle is stored without normalization, so 370, -10 and 0 are all kept as
            ''' given. This property does not fix the angle unit.
            ''' </summary>
            <System.ComponentModel.Browsable(False)> <DisplayName("SchraffurWinkel2")> <DefaultValue(0.0#)> <Description("Winkel der Schraffur")> <CategoryAttribute("Schraffur (Element2)")> Public Property HatchPatternAngle2() As Double
                Get
                    Return pHatchPatternAngle2
                End Get
                Set(ByVal Value As Double)
                    pHatchPatternAngle2 = Value
                End Set
            End Property
            ''' <summary>
            ''' "SOLID" is only the designer default. The setter checks that some non-blank name is
            ''' given, not that the pattern exists.
            ''' </summary>
            <System.ComponentModel.Browsable(False)> <DisplayName("SchraffurMuster2")> <DefaultValue("SOLID")> <Description("Name des Schraffurmusters (muss in der Zeichnung oder in AutoCAD-Vorgabe enthalten sein)")> <CategoryAttribute("Schraffur (Element2)")> Public Property HatchPatternName2() As String
                Get
                    Return pHatchPatternName2
                End Get
                Set(ByVal Value As String)
                    ' Whitespace-only names are rejected, but an accepted name is stored
                    ' untrimmed. Value.Trim throws NullReferenceException on Nothing.
                    If Value.Trim.Length > 0 Then
                        pHatchPatternName2 = Value
                    Else
                        ' Empty or blank text leaves the previous pattern name in place.
                        PropErr("Schraffurmuster (Element2) nicht angegeben")
                    End If
                End Set
            End Property
            ''' <summary>
            ''' DefaultValue(1.0#) marks a scale of 1 as the designer default. It does not
            ''' initialize pHatchPatternScale2.
            ''' </summary>
            <System.ComponentModel.Browsable(False)> <DisplayName("SchraffurSkalierung")> <DefaultValue(1.0#)> <Description("Skalierung der Schraffur")> <CategoryAttribute("Schraffur (Element2)")> Public Property HatchPatternScale2() As Double
                Get
                    Return pHatchPatternScale2
                End Get
                Set(ByVal Value As Double)
                    ' The scale must be strictly positive; 0 is rejected.
                    If Value > 0 Then
                        pHatchPatternScale2 = Value
                    Else
                        ' For example, 0 or -0.5 is reported, and the last accepted scale, such as
                        ' 1.0, stays in effect.
                        PropErr("Schraffurskalierung (Element2) muss > 0.0 sein")
                    End If
                End Set
            End Property

            '--------------------------------------------------------------------------------
            ' eine breite Polylinie zweifarbig zu zeichnen und dazu noch mit
            ' halbtransparenter Farbe, wird per AutoCAD-Plugin realisiert
            <System.ComponentModel.Browsable(False)> <DisplayName("PolylinienBreite1")> <DefaultValue(0.0#)> <Description("Polylinienbreite1 (mm)")> <CategoryAttribute("Polylinie")> Public Property PLineWidth1() As Double
                Get
                    ' The two widths and the two draw flags below are independent fields. No
                    ' setter here checks that a width is set when its draw flag is on.
                    Return pPLineWidth1
                End Get
                Set(ByVal Value As Double)
                    ' Zero width is allowed here, unlike the hatch distances; only negative widths
                    ' are rejected.
                    If Value >= 0 Then
                        pPLineWidth1 = Value             ' mm
                    Else
                        ' A negative width leaves pPLineWidth1 unchanged.
                        PropErr("PolylinienBreite1 muss >= 0.0 sein")
                    End If
                End Set
            End Property
            ''' <summary>
            ''' PLineWidth2 has its own field and message. The two widths are never compared, so
            ''' width 2 may be larger or smaller than width 1.
            ''' </summary>
            <System.ComponentModel.Browsable(False)> <DisplayName("PolylinienBreite2")> <DefaultValue(0.0#)> <Description("Polylinienbreite2 (mm)")> <CategoryAttribute("Polylinie")> Public Property PLineWidth2() As Double
                Get
                    Return pPLineWidth2
                End Get
                Set(ByVal Value As Double)
                    ' Same rule as PLineWidth1: 0 is allowed, negative values are rejected.
                    If Value >= 0 Then
                        pPLineWidth2 = Value             ' mm
                    Else
                        PropErr("PolylinienBreite2 muss >= 0.0 sein")
                    End If
                End Set
            End Property

            ''' <summary>
            ''' This is a plain Boolean switch. Turning it off does not reset PLineWidth1 or any
            ''' other field.
            ''' </summary>
            <System.ComponentModel.Browsable(False)> <DisplayName("PLineDraw1")> <DefaultValue(False)> <Description("Polylinie1 ein/aus")> <CategoryAttribute("Polylinie")> Public Property PLineDraw1() As Boolean
                Get
                    Return pPLineDraw1
                End Get
                Set(ByVal Value As Boolean)
                    pPLineDraw1 = Value
                End Set
            End Property
            ''' <summary>
            ''' This is the same kind of independent switch, for the second polyline.
            ''' </summary>
            <System.ComponentModel.Browsable(False)> <DisplayName("PLineDraw2")> <DefaultValue(False)> <Description("Polylinie2 ein/aus")> <CategoryAttribute("Polylinie")> Public Property PLineDraw2() As Boolean
                Get
                    Return pPLineDraw2
                End Get
                Set(ByVal Value As Boolean)
                    pPLineDraw2 = Value
                End Set
            End Property
            '--------------------------------------------------------------------------------

            <System.ComponentModel.Browsable(False)> Public Property SegBaseThemeID() As Integer
                Get
                    ' SegBaseThemeID is stored without validation, so any Integer is accepted,
                    ' including 0 and negative values.
                    Return pSegBaseThemeID
                End Get
                Set(ByVal Value As Integer)
                    pSegBaseThemeID = Value              ' ThemeID
                End Set
            End Property

            ''' <summary>
            ''' SegHatchDist2 has its own field and is not tied to SegHatchDist, so the two
            ''' distances can differ.
            ''' </summary>
            <System.ComponentModel.Browsable(False)> Public Property SegHatchDist2() As Double
                Get
                    Return pSegHatchDist2
                End Get
                Set(ByVal Value As Double)
                    ' Same rule as SegHatchDist: strictly positive, in mm.
                    If Value > 0 Then
                        pSegHatchDist2 = Value              ' mm
                    Else
                        ' A rejected distance keeps the previous pSegHatchDist2.
                        PropErr("Abstand SchraffurSegmentierung 2 muss > 0.0 sein")
                    End If
                End Set
            End Property
            <System.ComponentModel.Browsable(False)> Public Property SegAngle() As String
                Get
                    Return pSegAngle
                End Get
                Set(ByVal Value As String)
                    ' The formula text is stored as given, with no parse or syntax check here.
                    pSegAngle = Value            ' Formel
                End Set
            End Property

            ''' <summary>
            ''' SegHatchVisible1 and SegHatchVisible2 are independent switches. Neither setter
            ''' touches the hatch distance, pattern or scale fields.
            ''' </summary>
            <System.ComponentModel.Browsable(False)> <DisplayName("SchraffurZeichnen1")> <DefaultValue(False)> <Description("Schraffur 1 ein/aus")> <CategoryAttribute("Schraffur (Element1)")> Public Property SegHatchVisible1() As Boolean
                Get
                    Return pSegHatchVisible1
                End Get
                Set(ByVal Value As Boolean)
                    pSegHatchVisible1 = Value
                End Set
            End Property
            <System.ComponentModel.Browsable(False)> <DisplayName("SchraffurZeichnen2")> <DefaultValue(False)> <Description("Schraffur 2 ein/aus")> <CategoryAttribute("Schraffur (Element2)")> Public Property SegHatchVisible2() As Boolean
                Get
                    Return pSegHatchVisible2
                End Get
                Set(ByVal Value As Boolean)
                    pSegHatchVisible2 = Value
                End Set
            End Property
            ' /////////////////////////////////////////////////////////////////////////////////

            <System.ComponentModel.Browsable(False)> Public Property ThreeDBaseHeightType() As Short
                Get
                    ' ThreeDBaseHeightType accepts any Short, and no list of allowed values is
                    ' checked here.
                    Return p3DBaseHeightType
                End Get
                Set(ByVal Value As Short)
                    p3DBaseHeightType = Value
                End Set
            End Property
            ''' <summary>
            ''' Stored as raw text, with no parsing or validation here.
            ''' </summary>
            <System.ComponentModel.Browsable(False)> Public Property ThreeDBaseHeightAddValueStr() As String
                Get
                    Return p3DBaseHeightAddValueStr
                End Get
                Set(ByVal Value As String)
                    p3DBaseHeightAddValueStr = Value
                End Set
            End Property
            ''' <summary>
            ''' Stored as raw text, with no parsing or validation here.
            ''' </summary>
            <System.ComponentModel.Browsable(False)> Public Property ThreeDExtrusionHeightStr() As String
                Get
                    Return p3DExtrusionHeightStr
                End Get
                Set(ByVal Value As String)
                    p3DExtrusionHeightStr = Value
                End Set
            End Property
            ''' <summary>
            ''' Like the other ThreeD...Str properties, the Z scale is kept as text and is not
            ''' converted to a number here.
            ''' </summary>
            <System.ComponentModel.Browsable(False)> Public Property ThreeDBlockZScaleStr() As String
                Get
                    Return p3DBlockZScaleStr
                End Get
                Set(ByVal Value As String)
                    p3DBlockZScaleStr = Value
                End Set
            End Property
            '--------------------------------------------------------------------------------

            ''' <summary>
            ''' DispOrderConverter only affects how the value is shown and edited; the setter stores
            ''' any Integer unchecked.
            ''' </summary>
            <System.ComponentModel.Browsable(False), System.ComponentModel.TypeConverter(GetType(DispOrderConverter))> Public Property DispOrder() As Integer
                Get
                    Return pDispOrder
                End Get
                Set(ByVal Value As Integer)
                    pDispOrder = Value
                End Set
            End Property
            ''' <summary>
            ''' Unlike DispOrder, DrawOrderFinal has no TypeConverter, so it is edited as a plain
            ''' Short.
            ''' </summary>
            <System.ComponentModel.Browsable(False)> Public Property DrawOrderFinal() As Short
                Get
                    Return pDrawOrderFinal
                End Get
                Set(ByVal Value As Short)
                    ' Accepts 1..255 only; 0 and 256 are rejected. Unlike the other setters, a
                    ' rejected value goes to MsgBox, a modal dialog, instead of PropErr. In both
                    ' cases the field keeps its previous value.
                    If Value > 0 AndAlso Value < 256 Then
                        pDrawOrderFinal = Value
                    Else
                        ' For example, 0, 256 or -5 each show the dialog and leave pDrawOrderFinal
                        ' unchanged. 255 is the largest value that can be stored.
                        MsgBox("Wert muss zwischen >=1 und <=255 sein")
                    End If
                End Set
            End Property

            ' Dissolve
            <System.ComponentModel.Browsable(False), System.ComponentModel.DisplayName("DissolveOOCObjIDs")> _
            <System.ComponentModel.DefaultValue("")> _
            <System.ComponentModel.Description("OOCObjectIDs (mit ';' getrennt) welche für Dissolve-Berechnung als 'gleich' auszuwerten sind")> _
            <CategoryAttribute("Dissolve")> _
            Public Property DissolveOOCObjIDs() As String
                Get
                    ' The raw ';'-separated text is returned as set. The parsed, de-duplicated
                    ' form comes from DissolveOOCObjIDs_AsHashtable.
                    Return pDissolveObjIDs
                End Get
                Set(ByVal Value As String)
                    ' The text is stored untrimmed, unlike OOCObjIDsNeighboursNoDispRep. Trimming
                    ' happens per ID when the table is built.
                    pDissolveObjIDs = Value
                    ' The cached table is dropped so the next read of
                    ' DissolveOOCObjIDs_AsHashtable reparses the new text.
                    pDissolveObjIDs_AsHashtable = Nothing
                End Set
            End Property
            ''' <summary>
            ''' The table maps each distinct ID to itself, so a Contains or ContainsKey lookup
            ''' answers whether an ID is in the list.
            ''' </summary>
            <System.ComponentModel.Browsable(False)> _
            Public ReadOnly Property DissolveOOCObjIDs_AsHashtable() As Hashtable
                Get
                    ' The table is built lazily from pDissolveObjIDs and then reused until the
                    ' setter clears it. Code that changes the IDs must go through
                    ' DissolveOOCObjIDs.
                    If pDissolveObjIDs_AsHashtable Is Nothing Then
                        ' The new table is assigned before parsing, so even empty text leaves an
                        ' empty table that is not Nothing, and later reads skip the parse.
                        pDissolveObjIDs_AsHashtable = New Hashtable
                        ' Length is read on the stored text, so the field must hold a string
                        ' rather than Nothing when the table is first built.
                        If pDissolveObjIDs.Length > 0 Then
                            ' Each ID is trimmed and empty pieces are skipped, so ";;" or a
                            ' trailing ';' adds nothing. Duplicates are stored once, with the ID
                            ' as both key and value. Keys compare case-sensitively, so "a" and "A"
                            ' are two entries. Example: " 12; 7 ;12;" gives {"12", "7"}.
                            Dim sa As String() = (";" + pDissolveObjIDs + ";").Split(CChar(";"))
                            ' With the added separators, the array has at least three entries for
                            ' any non-empty text, and the first and last are empty.
                            For Each str As String In sa
                                ' Trim removes spaces, tabs and line breaks at both ends, so IDs
                                ' written on separate lines still produce clean keys.
                                Dim str2 As String = str.Trim
                                If str2.Length > 0 Then
                                    ' Hashtable.Add throws ArgumentException on a duplicate key.
                                    ' This Contains check is what lets a repeated ID be skipped
                                    ' without an error.
                                    If Not (pDissolveObjIDs_AsHashtable.Contains(str2)) Then
                                        pDissolveObjIDs_AsHashtable.Add(str2, str2)
                                    End If
                                End If
                            Next
                        End If
                    End If
                    ' The live cached table is returned. Changes a caller makes to it stay until
                    ' the string property is set again.
                    Return pDissolveObjIDs_AsHashtable
                End Get
            End Property

            ''' <summary>
            ''' DissolveName is stored as given. Changing it does not clear any cache or touch
            ''' DissolveOOCObjIDs.
            ''' </summary>
            <System.ComponentModel.Browsable(False), System.ComponentModel.DisplayName("DissolveName")> _
            <System.ComponentModel.DefaultValue("")> _
            <System.ComponentModel.Description("Name der Dissolve-Berechnung über mehrere OOCObjectIDs (dient für Berechnungsbeschleudnigung von Dissolve)")> _
            <CategoryAttribute("Dissolve")> _
            Public Property DissolveName() As String
                Get
                    Return pDissolveName
                End Get
                Set(ByVal Value As String)
                    pDissolveName = Value
                End Set
            End Property
            <System.ComponentModel.Browsable(False), System.ComponentModel.DisplayName("DissolveIncludeAttNames")> _
            <System.ComponentModel.DefaultValue("")> _
            <System.ComponentModel.Description("Attributsnamen, die bei Dissolve eingerechnet werden sollen, die anderen werden dabei ausser acht gelassen. Wenn Werte in dieser Eigenschaft angegeben sind, wird 'DissolveExludeAttNames' ignoriert. (bei Mehrfachangaben durch ';' getrennt)")> _
            <CategoryAttribute("Dissolve")> _
            Public Property DissolveIncludeAttNames() As String
                Get
                    Return pDissolveIncludeAttNames
                End Get
                Set(ByVal Value As String)
                    ' Stored raw. The ';' splitting and the precedence over DissolveExludeAttNames
                    ' described in the attribute are not applied in this setter.
                    pDissolveIncludeAttNames = Value
                End Set
            End Property
            <System.ComponentModel.Browsable(False), System.ComponentModel.DisplayName("DissolveExludeAttNames")> _
            <System.ComponentModel.DefaultValue("")> _
            <System.ComponentModel.Description("Attributsnamen, die bei Dissolve nicht eingerechnet werden sollen (bei Mehrfachangaben durch ';' getrennt)")> _
            <CategoryAttribute("Dissolve")> _
            Public Property DissolveExludeAttNames() As String
                Get
                    Return pDissolveExludeAttNames
                End Get
                Set(ByVal Value As String)
                    ' Stored raw, like DissolveIncludeAttNames, with no splitting here.
                    pDissolveExludeAttNames = Value
                End Set
            End Property

            ' ----------------------------------------------------------------------------------------------------
            ' Nebeneinander von Thema mit Neighbours, die keine eigene DispRep erzeugen

            <System.ComponentModel.Browsable(False), System.ComponentModel.DisplayName("OOCObjIDsNeighboursNoDispRep")> _
            <System.ComponentModel.DefaultValue("")> _
            <System.ComponentModel.Description("OOCObjectIDs (mit ';' getrennt) von möglichen Nachbarn, wo an der Grenze zu diesen keine Darstellung erzeugt werden soll" + vbCrLf + "20080524 hinzugefügt: wenn Grenzen (Flächen oder Linien) eines anderen Themas mitgerechnet werden sollen, dann erfolgt Angabe: OOCObjectID @ OOCThemeID (ohne Leerschritte)")> _
            <CategoryAttribute("OOCObjIDsNeighboursNoDispRep")> _
            Public Property OOCObjIDsNeighboursNoDispRep() As String
                Get
                    ' The getter returns the trimmed text from the setter, so leading or trailing
                    ' spaces given at set time are not returned.
                    Return pOOCObjIDsNeighboursNoDispRep
                End Get
                Set(ByVal Value As String)
                    ' Value.Trim throws NullReferenceException on Nothing, so this setter needs a
                    ' string; "" is the empty list. The trimmed text is stored.
                    pOOCObjIDsNeighboursNoDispRep = Value.Trim
                    ' Both caches are cleared together because a single parse fills both. Clearing
                    ' only one would let the other keep entries from the old text.
                    pOOCObjIDsNeighboursNoDispRep_AsHashtable = Nothing
                    pOOCObjIDsNeighboursNoDispRep_AsHashtable2 = Nothing
                End Set
            End Property
            ''' <summary>
            ''' This table holds only the entries without '@'. The ObjectID@ThemeID entries live
            ''' only in OOCObjIDsNeighboursNoDispRep_AsHashtable2.
            ''' </summary>
            <System.ComponentModel.Browsable(False)> _
            Public ReadOnly Property OOCObjIDsNeighboursNoDispRep_AsHashtable() As Hashtable
                Get
                    ' One parse fills both tables. Entries containing '@' (ObjectID@ThemeID) go to
                    ' the second table and all others go to this one. Whichever getter runs first
                    ' builds both, and the other getter's Nothing check then skips reparsing. Keep
                    ' the two loops identical, or the result will depend on which property was
                    ' read first.
                    If pOOCObjIDsNeighboursNoDispRep_AsHashtable Is Nothing Then
                        ' Both tables are created before parsing, so after this block neither
                        ' cache is Nothing, even for empty text.
                        pOOCObjIDsNeighboursNoDispRep_AsHashtable = New Hashtable
                        pOOCObjIDsNeighboursNoDispRep_AsHashtable2 = New Hashtable
                        ' Empty stored text leaves both tables empty.
                        If pOOCObjIDsNeighboursNoDispRep.Length > 0 Then
                            ' Wrapping the text in ';' only adds empty first and last entries,
                            ' which the length check drops. Entries are trimmed only at their
                            ' ends, so "7 @ 3" keeps its inner spaces and is a different key from
                            ' "7@3". Example: "5; 7@3 ;5;;" gives {"5"} here and {"7@3"} in the
                            ' second table.
                            Dim sa As String() = (";" + pOOCObjIDsNeighboursNoDispRep + ";").Split(CChar(";"))
                            For Each str As String In sa
                                Dim str2 As String = str.Trim
                                If str2.Length > 0 Then
                                    ' An '@' anywhere in the entry sends it to the second table.
                                    ' The parts before and after it are not checked, so "@3" or
                                    ' "7@" are stored there as well.
                                    If str2.IndexOf("@"c) >= 0 Then
                                        ' Like the plain-ID branch, this Contains check avoids the
                                        ' ArgumentException that Hashtable.Add raises for a
                                        ' repeated key.
                                        If Not (pOOCObjIDsNeighboursNoDispRep_AsHashtable2.Contains(str2)) Then
                                            pOOCObjIDsNeighboursNoDispRep_AsHashtable2.Add(str2, str2)
                                        End If
                                    Else
                                        If Not (pOOCObjIDsNeighboursNoDispRep_AsHashtable.Contains(str2)) Then   ' will auch bei TRUE, was doppelt ist
                                            pOOCObjIDsNeighboursNoDispRep_AsHashtable.Add(str2, str2)
                                        End If
                                    End If
                                End If
                            Next
                        End If
                    End If
                    ' The live cached table is returned, and a caller's changes to it persist
                    ' until the string property is set again.
                    Return pOOCObjIDsNeighboursNoDispRep_AsHashtable
                End Get
            End Property
            ''' <summary>
            ''' Keys here are whole entries such as "7@3". Nothing in this class splits them into
            ''' object and theme parts.
            ''' </summary>
            <System.ComponentModel.Browsable(False)> _
            Public ReadOnly Property OOCObjIDsNeighboursNoDispRep_AsHashtable2() As Hashtable
                Get
                    ' Mirrors the build in OOCObjIDsNeighboursNoDispRep_AsHashtable. It resets and
                    ' refills both tables, so the two caches stay consistent no matter which is
                    ' read first.
                    If pOOCObjIDsNeighboursNoDispRep_AsHashtable2 Is Nothing Then
                        ' Both tables are rebuilt here, as in the first getter, so the plain-ID
                        ' table read afterwards matches the same parse as this one.
                        pOOCObjIDsNeighboursNoDispRep_AsHashtable = New Hashtable
                        pOOCObjIDsNeighboursNoDispRep_AsHashtable2 = New Hashtable
                        If pOOCObjIDsNeighboursNoDispRep.Length > 0 Then
                            Dim sa As String() = (";" + pOOCObjIDsNeighboursNoDispRep + ";").Split(CChar(";"))
                            For Each str As String In sa
                                Dim str2 As String = str.Trim
                                If str2.Length > 0 Then
                                    If str2.IndexOf("@"c) >= 0 Then
                                        If Not (pOOCObjIDsNeighboursNoDispRep_AsHashtable2.Contains(str2)) Then
                                            pOOCObjIDsNeighboursNoDispRep_AsHashtable2.Add(str2, str2)
                                        End If
                                    Else
                                        If Not (pOOCObjIDsNeighboursNoDispRep_AsHashtable.Contains(str2)) Then   ' will auch bei TRUE, was doppelt ist
                                            pOOCObjIDsNeighboursNoDispRep_AsHashtable.Add(str2, str2)
                                        End If
                                    End If
                                End If
                            Next
                        End If
                    End If
                    ' The live cached table of '@' entries is returned. It is rebuilt only after
                    ' the setter clears both caches.
                    Return pOOCObjIDsNeighboursNoDispRep_AsHashtable2
                End Get
            End Property
            ' /////////////////////////////////////////////////////////////////////////////////

            ' /////////////////////////////////////////////////////////////////////////////////
            ' Shape
            <System.ComponentModel.Browsable(False), System.ComponentModel.DisplayName("ShpExchange_ShapeFileName")> _
            <System.ComponentModel.DefaultValue("")> _
            <System.ComponentModel.Description("Name des ShapeFiles, in welchem Element enthalten ist")> _
            <CategoryAttribute("ShapeName")> _
            Public Property ShpExchange_ShapeFileName() As String
                Get
                    ' The shape file name is stored unchecked, and no path or file-existence test
                    ' is made here.
                    Return pShpExchange_ShapeFileName
                End Get
                Set(ByVal Value As String)
                    pShpExchange_ShapeFileName = Value
                End Set
            End Property

            ''' <summary>
            ''' The Shp...Eval properties hold formula text only. None of their setters parses or
            ''' evaluates it, so a bad formula surfaces only where it is evaluated.
            ''' </summary>
            <System.ComponentModel.Browsable(False), System.ComponentModel.DisplayName("ShpIn_ObjectIdEval")> _
            <System.ComponentModel.DefaultValue("")> _
            <System.ComponentModel.Description("Formel, nach der ausgewertet wird, ob das Element diesem OoCObject zuzuordnen ist")> _
            <CategoryAttribute("Import")> _
            Public Property ShpIn_ObjectIdEval() As String
                Get
                    Return pShpIn_ObjectIdEval
                End Get
                Set(ByVal Value As String)
                    pShpIn_ObjectIdEval = Value
                End Set
            End Property
            <System.ComponentModel.Browsable(False), System.ComponentModel.DisplayName("ShpIn_AttributesEval")> _
            <System.ComponentModel.DefaultValue("")> _
            <System.ComponentModel.Description("definiert die Zuordnung der Shape-DBFelder in OOCAttributes (Formeln)")> _
            <CategoryAttribute("Import")> _
            Public Property ShpIn_AttributesEval() As String
                Get
                    Return pShpIn_AttributesEval
                End Get
                Set(ByVal Value As String)
                    pShpIn_AttributesEval = Value
                End Set
            End Property
            ''' <summary>
            ''' The import and export attribute formulas are kept in separate fields, so setting one
            ''' leaves the other unchanged.
            ''' </summary>
            <System.ComponentModel.Browsable(False), System.ComponentModel.DisplayName("ShpOut_AttributesEval")> _
            <System.ComponentModel.DefaultValue("")> _
            <System.ComponentModel.Description("definiert die Zuordnung der OOCAttributes in Shape-DBFelder (Formeln)")> _
            <CategoryAttribute("Export")> _
            Public Property ShpOut_AttributesEval() As String
                Get
                    Return pShpOut_AttributesEval
                End Get
                Set(ByVal Value As String)
                    pShpOut_AttributesEval = Value
                End Set
            End Property
            <System.ComponentModel.Browsable(False), System.ComponentModel.DisplayName("ShpIn_RotationEval")> _
            <System.ComponentModel.DefaultValue("")> _
            <System.ComponentModel.Description("definiert die Drehung (Formeln)")> _
            <CategoryAttribute("Exchange")> _
            Public Property ShpIn_RotationEval() As String
                Get
                    Return pShpIn_RotationEval
                End Get
                Set(ByVal Value As String)
                    pShpIn_RotationEval = Value
                End Set
            End Property

            <System.ComponentModel.Browsable(False), System.ComponentModel.DisplayName("ShpIn_DispAbsXEval")> _
            <System.ComponentModel.DefaultValue("")> _
            <System.ComponentModel.Description("Formel für Position eines Beschriftungsobjekts (GISNode oder Annotaiton), wenn die Darstellung der Beschriftung nicht dem GIS-/Annotation-Punkt entspricht")> _
            <CategoryAttribute("Exchange")> _
            Public Property ShpIn_DispAbsXEval() As String
                Get
                    Return pShpIn_DispAbsXEval
                End Get
                Set(ByVal Value As String)
                    pShpIn_DispAbsXEval = Value
                End Set
            End Property
            ''' <summary>
            ''' The X and Y position formulas are stored separately, and neither setter requires the
            ''' other to be set.
            ''' </summary>
            <System.ComponentModel.Browsable(False), System.ComponentModel.DisplayName("ShpIn_DispAbsYEval")> _
            <System.ComponentModel.DefaultValue("")> _
            <System.ComponentModel.Description("Formel für Position eines Beschriftungsobjekts (GISNode oder Annotaiton), wenn die Darstellung der Beschriftung nicht dem GIS-/Annotation-Punkt entspricht")> _
            <CategoryAttribute("Exchange")> _
            Public Property ShpIn_DispAbsYEval() As String
                Get
                    Return pShpIn_DispAbsYEval
                End Get
                Set(ByVal Value As String)
                    pShpIn_DispAbsYEval = Value
                End Set
            End Property
            ''' <summary>
            ''' This Boolean only flags how the two DispAbs formulas are meant to be read. Setting
            ''' it does not change either formula text.
            ''' </summary>
            <System.ComponentModel.Browsable(False), System.ComponentModel.DisplayName("ShpIn_DispAbs_AsAnnoPosition")> _
            <System.ComponentModel.DefaultValue(False)> _
            <System.ComponentModel.Description("Ob die Angaben ShpIn_DispAbsX und ShpIn_DispAbsY kein Versatz der Darstellung in Bezug aus Annotationpunkt sind, sondern dessen Absolutposition (BPL-NOE Uebernahme von PKV)")> _
            <CategoryAttribute("Exchange")> _
            Public Property ShpIn_DispAbs_AsAnnoPosition() As Boolean
                Get
                    Return pShpIn_DispAbs_AsAnnoPosition
                End Get
                Set(ByVal Value As Boolean)
                    pShpIn_DispAbs_AsAnnoPosition = Value
                End Set
            End Property
            <System.ComponentModel.Browsable(False), System.ComponentModel.DisplayName("ShpIn_AnnoDisplayScaleFilter")> _
            <System.ComponentModel.DefaultValue("")> _
            <System.ComponentModel.Description("Filter für Annotation Sichtbarbeit-bei-Maßstab")> _
            <CategoryAttribute("Exchange")> _
            Public Property ShpIn_AnnoDisplayScaleFilter() As String
                Get
                    Return pShpIn_AnnoDisplayScaleFilter
                End Get
                Set(ByVal Value As String)
                    pShpIn_AnnoDisplayScaleFilter = Value
                End Set
            End Property
            ''' <summary>
            ''' The default is the string "1", not a number, which matches the String type of the
            ''' property.
            ''' </summary>
            <System.ComponentModel.Browsable(False), System.ComponentModel.DisplayName("ShpIn_AnnoScale")> _
            <System.ComponentModel.DefaultValue("1")> _
            <System.ComponentModel.Description("Annotation-Scale (Multiplikator zu Standardgroeße)")> _
            <CategoryAttribute("Exchange")> _
            Public Property ShpIn_AnnoScale() As String
                Get
                    Return pShpIn_AnnoScale
                End Get
                Set(ByVal Value As String)
                    ' The scale is kept as text (default "1") and is not parsed here, so a
                    ' non-numeric value is accepted.
                    pShpIn_AnnoScale = Value
                End Set
            End Property
            ' /////////////////////////////////////////////////////////////////////////////////

            <System.ComponentModel.Browsable(False), System.ComponentModel.DisplayName("TextLesbar")> _
            <System.ComponentModel.DefaultValue(0)> _
            <System.ComponentModel.Description("bestimmt, ob und wie Texte/Attribute in planlesbare Richtung gedreht werden sollen")> _
            <CategoryAttribute("Texteigenschaften")> _
            Public Property TextLesbar() As Integer
                Get
                    Return pTextLesbar
                End Get
                Set(ByVal Value As Integer)
                    ' Any Integer is accepted; no range is checked.
                    pTextLesbar = Value
                End Set
            End Property

            <System.ComponentModel.Browsable(False), System.ComponentModel.DisplayName("DrawFilterEval")> _
            <System.ComponentModel.DefaultValue("")> _
            <System.ComponentModel.Description("Formel, die bestimmt, ob Zeichnungsfunktion auf Basis von Attributswerten ueberhaupt durchgeführt werden soll")> _
            <CategoryAttribute("Darstellungsfilter")> _
            Public Property DrawFilterEval() As String
                Get
                    Return pDrawFilterEval
                End Get
                Set(ByVal Value As String)
                    ' The formula is stored unchecked, so an invalid formula is only seen when it
                    ' is evaluated.
                    pDrawFilterEval = Value
                End Set
            End Property

            ' ----------------------------------------------------------------------------------------------------
            ' SymbolStart - Vertex
            <System.ComponentModel.Browsable(False), System.ComponentModel.DisplayName("Blockname")> _
            <System.ComponentModel.DefaultValue("")> _
            <System.ComponentModel.Description("Name des Blocks am SegmentEnde")> _
            <CategoryAttribute("Segment-Anfangspunkt")> _
            Public Property SymbVertexStart_BlockName() As String
                Get
                    ' The block name is stored as given. An empty string is accepted, and nothing
                    ' here checks that the block exists in the drawing.
                    Return pSymbVertexStart_BlockName
                End Get
                Set(ByVal Value As String)
                    pSymbVertexStart_BlockName = Value
                End Set
            End Property

            <System.ComponentModel.Browsable(False), System.ComponentModel.DisplayName("Distanz von Segmentstartpunkt")> _
            <System.ComponentModel.DefaultValue(0.0#)> _
            <System.ComponentModel.Description("Abstand des Symbols vom Segmentstartpunkt")> _
            <CategoryAttribute("Segment-Anfangspunkt")> _
            Public Property SymbVertexStart_DistFromStart() As Double
                Get
                    Return pSymbVertexStart_DistFromStart
                End Get
                Set(ByVal Value As Double)
                    ' Negative distances are rejected; 0 places the symbol at the segment start
                    ' point.
                    If Value >= 0 Then
                        pSymbVertexStart_DistFromStart = Value
                    Else
                        ' For example, -1.5 is reported, and the previous distance, such as 0,
                        ' remains.
                        PropErr("Wert muss >= 0.0 sein")
                    End If
                End Set
            End Property

            ''' <summary>
            ''' The TypeConverter governs how the Integer is shown and picked in an editor. It does
            ''' not limit what the setter accepts.
            ''' </summary>
            <System.ComponentModel.Browsable(False), System.ComponentModel.DisplayName("Winkeltyp")> _
            <System.ComponentModel.DefaultValue(0)> _
            <System.ComponentModel.Description("Winkeltyp, aus dem der Winkel des Symbols ermittelt wird")> _
            <CategoryAttribute("Segment-Anfangspunkt")> _
            <System.ComponentModel.TypeConverter(GetType(AngleTypeStartConverter))> _
            Public Property SymbVertexStart_AngleType() As Integer
                Get
                    Return pSymbVertexStart_AngleType
                End Get
                Set(ByVal Value As Integer)
                    ' Stored without a range check; the allowed values are listed only through
                    ' AngleTypeStartConverter.
                    pSymbVertexStart_AngleType = Value            ' WinkelTyp  (0...erster Winkel im Segmentstartpunkt)
                End Set
            End Property
            ''' <summary>
            ''' Only the lower bound is checked, so values above 360 are neither wrapped nor
            ''' rejected.
            ''' </summary>
            <System.ComponentModel.Browsable(False), System.ComponentModel.DisplayName("Winkel")> _
            <System.ComponentModel.DefaultValue(0.0#)> _
            <System.ComponentModel.Description("Winkelangabe, die dem aus Winkeltyp ermitteltem Winkel hinzugerechnet wird (bezogen auf 90° für rechten Winkel)")> _
            <CategoryAttribute("Segment-Anfangspunkt")> _
            Public Property SymbVertexStart_Angle() As Double
                Get
                    Return pSymbVertexStart_Angle
                End Get
                Set(ByVal Value As Double)
                    ' Only non-negative offsets are stored; a negative angle is reported and the
                    ' previous value is kept.
                    If Value >= 0 Then
                        pSymbVertexStart_Angle = Value
                    Else
                        PropErr("Wert muss >= 0.0 sein")
                    End If
                End Set
            End Property

            ''' <summary>
            ''' The symbol scale must be strictly above zero, like HatchPatternScale2, so 0 cannot
            ''' be stored to hide the symbol.
            ''' </summary>
            <System.ComponentModel.Browsable(False), System.ComponentModel.DisplayName("Skalierung")> _
            <System.ComponentModel.DefaultValue(1.0#)> _
            <System.ComponentModel.Description("Skalierung des Symbols (Maßstab wird von OoC eingerechnet)")> _
            <CategoryAttribute("Segment-Anfangspunkt")> _
            Public Property SymbVertexStart_Scale() As Double
                Get
                    Return pSymbVertexStart_Scale
                End Get
                Set(ByVal Value As Double)
                    ' The scale must be strictly positive; 0 is rejected.
                    If Value > 0 Then
                        pSymbVertexStart_Scale = Value
                    Else
                        ' A rejected scale leaves pSymbVertexStart_Scale at its previous value.
                        PropErr("Wert muss > 0.0 sein")
                    End If
                End Set
            End Property

            ''' <summary>
            ''' Only the lower bound is checked, so any positive length, however large, is stored.
            ''' </summary>
            <System.ComponentModel.Browsable(False), System.ComponentModel.DisplayName("Filter Segmentmindestlänge")> _
            <System.ComponentModel.DefaultValue(0.0#)> _
            <System.ComponentModel.Description("Mindestlänge des Segments (mm am Plot), für Segmentlängen unter diesem Wert werden keine Symbole gezeichnet")> _
            <CategoryAttribute("Segment-Anfangspunkt")> _
            Public Property SymbVertexStart_SegMinSize() As Double
                Get
                    Return pSymbVertexStart_SegMinSize
                End Get
                Set(ByVal Value As Double)
                    ' 0 is accepted, and negative lengths are rejected.
                    If Value >= 0 Then
                        pSymbVertexStart_SegMinSize = Value
                    Else
                        ' The field keeps its earlier value when a negative length is given.
                        PropErr("Wert muss >= 0.0 sein")
                    End If
                End Set
            End Property

        End Class  ' OOCObjectDrawFuncPropA

    End Class   '  OOCConfigData
End Namespace
