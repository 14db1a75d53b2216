' Defines the property-grid classes for several drawing functions: polyline, band, hatch and block
' reference, plus dissolve variants of the first three. Most properties are thin accessors whose
' getter and setter read and write a member of the same name on the object reached through
' OOCDrawFuncPropsA, so these classes hold no values of their own. The System.ComponentModel
' attributes only steer how a grid such as PropertyGrid shows each entry (label, help text,
' grouping, and which value counts as unchanged); DefaultValue never initialises the backing
' member. A few setters add rules on the way in: trimming, a positive-width check for bands, and
' packing a Color into one integer for block references. The dissolve classes inherit the full
' parent property set, add four dissolve properties, and differ in how their constructor and
' myFinalize treat the parent.
Option Strict Off
Option Explicit On

Imports System.Drawing
Imports System.ComponentModel

Namespace OOCConfig
   Partial Public Class OOCConfigData

      Partial Public Class OOCObjectDrawFuncProps_PLine
         Inherits OOCConfigData.OOCObjectDrawFuncProps_Base

         ''' <summary>
         ''' Breite
         ''' </summary>
         <Browsable(True), DisplayName("Breite"), DefaultValue(0.0R), _
         Description("Polylinienbreite (mm)"), Category("Polylinie")> _
         Public Property Width() As Double
            Get
               ' Assigning to the property name sets the getter's result; the value is read from
               ' the backing object at call time, so a change made directly on OOCDrawFuncPropsA
               ' is returned by the next read.
               Width = OOCDrawFuncPropsA.Width
            End Get
            Set(ByVal Value As Double)
               ' Unlike the band's Width setter, this one has no range check, so zero, negative or
               ' NaN widths are stored exactly as given.
               OOCDrawFuncPropsA.Width = Value
            End Set
         End Property

         ''' <summary>
         ''' Breite-Multiplikator
         ''' </summary>
         <Browsable(True), DisplayName("Breite-Multiplikator"), DefaultValue(""), _
         Description("Attributs-/Formelangabe, gilt als Faktor fuer 'Polylinienbreite (mm)'"), Category("Polylinie")> _
         Public Property WidthMultiplyFormula() As String
            Get
               ' The formula is kept as raw text; nothing here parses or evaluates it, so an
               ' invalid expression is accepted unchanged.
               WidthMultiplyFormula = OOCDrawFuncPropsA.WidthMultiplyFormula
            End Get
            Set(ByVal Value As String)
               ' Not trimmed, unlike the neighbour-ID setter below, so leading and trailing spaces
               ' reach the backing member as typed.
               OOCDrawFuncPropsA.WidthMultiplyFormula = Value
            End Set
         End Property


         ''' <summary>
         ''' die Linientypgenerierung bei PolyLines (Ausrichtung der Startpunkte)
         ''' </summary>
         <Browsable(True), DisplayName("Polyline_LTypGenerierung"), DefaultValue(True), _
         Description("Polyline - Linientypen mit Endpunkten ausrichten oder konstanter Segmentierungsabstand lt. Definition"), Category("Polylinie")> _
         Public Property PolyLineGen() As Boolean
            Get
               ' Returns the stored flag; the DefaultValue(True) on the attribute only tells the
               ' grid which value to show as not modified.
               PolyLineGen = OOCDrawFuncPropsA.PolyLineGen
            End Get
            Set(ByVal Value As Boolean)
               ' Any Boolean is accepted; the setter does nothing else, so there is no side effect
               ' on other properties.
               OOCDrawFuncPropsA.PolyLineGen = Value
            End Set
         End Property

         ''' <summary>
         ''' OOCObjectIDs von Nachbarn oder Nachbarn inclusive vom Thema definiert, die zeichnungsbezogene Darstellung in IsHistory von gemeinsamen Grenzen auslassen
         ''' </summary>
         <Browsable(True), DisplayName("OOCObjIDs Nachbarn f. Darstellung auslassen"), DefaultValue(""), _
         Description("OOCObjectIDs (mit ';' getrennt) von möglichen Nachbarn, wo an der Grenze zu diesen keine Darstellung erzeugt werden soll" & vbCrLf & _
                      "20080524 hinzugefügt: wenn Grenzen (Flächen oder Linien) eines anderen Themas mitgerechnet werden sollen, dann erfolgt Angabe: OOCObjectID @ OOCThemeID (ohne Leerschritte)"), _
            Category("Nachbarbezogene Darstellung")> _
         Public Property OOCObjIDsNeighboursNoDispRep() As String
            Get
               ' Returns the list as last stored, which is already trimmed if it was set through
               ' this property.
               OOCObjIDsNeighboursNoDispRep = OOCDrawFuncPropsA.OOCObjIDsNeighboursNoDispRep
            End Get
            Set(ByVal Value As String)
               ' Trim strips only whitespace at both ends, so "  A;B  " is stored as "A;B", but
               ' spaces around ';' or '@' inside the list stay. Value must not be Nothing, because
               ' Trim is called on it.
               OOCDrawFuncPropsA.OOCObjIDsNeighboursNoDispRep = Value.Trim
            End Set
         End Property

      End Class

      ''' <summary>
      ''' Dissolve variant of the polyline properties: it keeps every polyline property and adds the
      ''' four "Dissolve" category properties, all forwarded to the same backing object.
      ''' </summary>
      Public Class OOCObjectDrawFuncProps_PLineDissolved
         Inherits OOCObjectDrawFuncProps_PLine

         ''' <summary>
         ''' The DrawFunc argument is passed on unchanged to the parent constructor; nothing here
         ''' reassigns it, so ByRef has no visible effect on the caller.
         ''' </summary>
         Public Sub New(ByRef DrawFunc As OOCObjectDrawFunc)
            MyBase.New(DrawFunc)

            ' Runs after MyBase.New, so it overrides whatever the parent construction left in
            ' Is3D; each new instance starts as 2D, though a later write to Is3D can still change
            ' it.
            Is3D = False
         End Sub

         ''' <summary>
         ''' Declared Overloads with the same empty signature as the inherited method, so it hides
         ''' rather than overrides it: a call through a variable typed as a parent class runs the
         ''' parent version. This body does not call MyBase.myFinalize, so work done in the parent
         ''' versions is not run by this call.
         ''' </summary>
         Public Overloads Sub myFinalize()
            ' Finalisation goes straight to the backing object.
            OOCDrawFuncPropsA.myFinalize()
         End Sub

         ''' <summary>
         ''' OOCObjectIDs, die für DissolveName dazugehören
         ''' </summary>
         <Browsable(True), DisplayName("DissolveOOCObjIDs"), DefaultValue(""), _
         Description("OOCObjectIDs (mit ';' getrennt) die für Dissolve-Berechnung als 'gleich' auszuwerten sind, bei leerer Angabe wird Dissolve über die OOCObject-eigenen Attribute gerechnet"), _
                Category("Dissolve")> _
         Public Property DissolveOOCObjIDs() As String
            Get
               ' Returned as stored; the ';'-separated list is not split or checked here.
               DissolveOOCObjIDs = OOCDrawFuncPropsA.DissolveOOCObjIDs
            End Get
            Set(ByVal Value As String)
               ' Stored without trimming, so spaces around ';' separators stay exactly as typed.
               OOCDrawFuncPropsA.DissolveOOCObjIDs = Value
            End Set
         End Property

         ''' <summary>
         ''' Name für Dissolve-Berechnung (gleicher Name zeugt gleiche OOCObjectIDs-Gruppierung)
         ''' </summary>
         <Browsable(True), DisplayName("DissolveName"), DefaultValue(""), _
         Description("Name der Dissolve-Berechnung über mehrere OOCObjectIDs (dient für Berechnungsbeschleudnigung von Dissolve)"), _
                Category("Dissolve")> _
         Public Property DissolveName() As String
            Get
               ' Plain pass-through; giving two configurations the same name only has an effect in
               ' code that reads this member.
               DissolveName = OOCDrawFuncPropsA.DissolveName
            End Get
            Set(ByVal Value As String)
               ' Any string, including an empty one, is stored as given.
               OOCDrawFuncPropsA.DissolveName = Value
            End Set
         End Property

         ''' <summary>
         ''' Attributsnamen, die bei Dissolve eingerechnet werden sollen, die anderen nicht - Exclude-Verhalten ansonsten
         ''' </summary>
         <Browsable(True), DisplayName("DissolveIncludeAttNames"), DefaultValue(""), _
         Description("Attributsnamen, die bei Dissolve eingerechnet werden sollen, die anderen werden dabei ausser acht gelassen. Wenn Werte in dieser Eigenschaft angegeben sind, wird 'DissolveExludeAttNames' ignoriert. (bei Mehrfachangaben durch ';' getrennt)"), _
         Category("Dissolve")> _
         Public Property DissolveIncludeAttNames() As String
            Get
               ' Returned as stored; an empty string is a valid value here.
               DissolveIncludeAttNames = OOCDrawFuncPropsA.DissolveIncludeAttNames
            End Get
            Set(ByVal Value As String)
               ' Setting this list does not clear DissolveExludeAttNames; both are stored side by
               ' side, and which one wins is left to whatever reads them.
               OOCDrawFuncPropsA.DissolveIncludeAttNames = Value
            End Set
         End Property

         ''' <summary>
         ''' Attributsnamen, die bei Dissolve nicht eingerechnet werden sollten
         ''' </summary>
         <Browsable(True), DisplayName("DissolveExludeAttNames"), DefaultValue(""), _
         Description("Attributsnamen, die bei Dissolve nicht eingerechnet werden sollen (bei Mehrfachangaben durch ';' getrennt)"), _
         Category("Dissolve")> _
         Public Property DissolveExludeAttNames() As String
            Get
               ' The property name keeps its spelling, and it is also the member name on the
               ' backing object, so renaming one means renaming both.
               DissolveExludeAttNames = OOCDrawFuncPropsA.DissolveExludeAttNames
            End Get
            Set(ByVal Value As String)
               ' Stored without trimming or splitting, even when DissolveIncludeAttNames is
               ' non-empty.
               OOCDrawFuncPropsA.DissolveExludeAttNames = Value
            End Set
         End Property
      End Class

      ''' <summary>
      ''' Band drawing properties: offset relative to the element, band width, hatch pattern for the
      ''' band fill, explode flag and neighbour exclusion. All forward to OOCDrawFuncPropsA.
      ''' </summary>
      Public Class OOCObjectDrawFuncProps_Band
         Inherits OOCConfigData.OOCObjectDrawFuncProps_Base

         ''' <summary>
         ''' Only forwards to the parent constructor; unlike the band dissolve variant it leaves
         ''' Is3D as the parent sets it.
         ''' </summary>
         Public Sub New(ByRef DrawFunc As OOCObjectDrawFunc)
            MyBase.New(DrawFunc)
         End Sub

         ''' <summary>
         ''' Hides the parent method by signature, as the dissolve subs do, but continues the chain
         ''' through MyBase.myFinalize; OOCObjectDrawFuncProps_BandDissolved replaces this call with
         ''' a direct one on the backing object.
         ''' </summary>
         Public Overloads Sub myFinalize()
            MyBase.myFinalize()
         End Sub

         ''' <summary>
         ''' Versatz 
         ''' </summary>
         <Browsable(True), DisplayName("VersatzAbstand"), DefaultValue(0.0R), _
         Description("Versatz in Bezug auf OOC-Element (Einheiten abhängig von OffsetDistIsAbsolute)" & vbCrLf & _
         "FlächenTyp: positiver Wert ... nach aussen, negativer Wert ... nach innen" & vbCrLf & _
         "LinienTyp: positiver Wert ... nach rechts, negativer Wert ... nach links (in Bezug zu Zeichnungsrichtung der Führungspolylinie"), Category("Band")> _
         Public Property OffsetDist() As Double
            Get
               ' Returns the raw number; its unit and sign meaning are applied by code that reads
               ' it together with OffsetDistIsAbsolute.
               OffsetDist = OOCDrawFuncPropsA.OffsetDist
            End Get
            Set(ByVal Value As Double)
               ' Zero, negative and positive values are all accepted; the sign is stored, not
               ' interpreted, here.
               OOCDrawFuncPropsA.OffsetDist = Value
            End Set
         End Property

         ''' <summary>
         ''' OffsetDist ist absolut wenn ja/true - absolut in m, wenn nein/false - relativ in mm(plotbezogen)
         ''' </summary>
         <Browsable(True), DisplayName("VersatzAbstand_ist_absolut"), DefaultValue(False), _
         Description("Gibt an, ob OffsetDist-Angabe absolut (m) angegeben ist, oder bei nein/false: plotbezogen (mm)"), _
         Category("Band")> _
         Public Property OffsetDistIsAbsolute() As Boolean
            Get
               ' Returns the unit switch for OffsetDist.
               OffsetDistIsAbsolute = OOCDrawFuncPropsA.OffsetDistIsAbsolute
            End Get
            Set(ByVal Value As Boolean)
               ' Flipping the flag does not rescale OffsetDist: a stored 2.5 meant as 2.5 mm plot
               ' size becomes 2.5 m once this is set to True.
               OOCDrawFuncPropsA.OffsetDistIsAbsolute = Value
            End Set
         End Property

         ''' <summary>
         ''' Attributs-/Formelangabe, die OffsetDist ersetzen kann
         ''' </summary>
         <Browsable(True), DisplayName("VersatzAbstand-Formel"), DefaultValue(""), _
         Description("Attributs-/Formelangabe, die Ersatz fuer 'VersatzAbstand' (OffsetDist) angegeben werden kann. Ist diese Eigenschaft angegeben, wird der numerische 'VersatzAbstand' ignoriert"), Category("Band")> _
         Public Property OffsetDistAttribute() As String
            Get
               ' Returned as stored; this class never checks whether it is empty.
               OffsetDistAttribute = OOCDrawFuncPropsA.OffsetDistAttribute
            End Get
            Set(ByVal Value As String)
               ' Setting a formula leaves OffsetDist untouched, so clearing the formula later
               ' brings the old numeric offset back into use. Not trimmed.
               OOCDrawFuncPropsA.OffsetDistAttribute = Value
            End Set
         End Property

         ''' <summary>
         ''' Breite
         ''' </summary>
         <Browsable(True), DisplayName("Breite"), DefaultValue(0.0R), _
         Description("Breite des Bandes (mm)"), Category("Band")> _
         Public Property Width() As Double
            Get
               ' Returns the last accepted width, or the original value if no positive width was
               ' ever set through this property.
               Width = OOCDrawFuncPropsA.Width
            End Get
            Set(ByVal Value As Double)
               ' The test rejects zero, negatives and NaN, since NaN > 0 is False. For example
               ' 0.75 is stored, while 0.0 or -2.0 goes to the Else branch.
               If Value > 0.0R Then
                  OOCDrawFuncPropsA.Width = Value
               Else
                  ' This branch assigns nothing, so the previous width stays in the backing
                  ' member; the German message is handed to PropErr.
                  PropErr("Breite muss > 0.0 sein")
               End If
            End Set
         End Property

         ''' <summary>
         ''' Breite-Multiplikator
         ''' </summary>
         <Browsable(True), DisplayName("Breite-Multiplikator"), DefaultValue(""), _
         Description("Breite-Multiplikator: Formel (Mulitplikator für Breite)"), Category("Band")> _
         Public Property WidthMultiplyFormula() As String
            Get
               ' Returned as raw text; the factor is not evaluated here.
               WidthMultiplyFormula = OOCDrawFuncPropsA.WidthMultiplyFormula
            End Get
            Set(ByVal Value As String)
               ' Stored unchecked and untrimmed; an empty string is allowed.
               OOCDrawFuncPropsA.WidthMultiplyFormula = Value
            End Set
         End Property

         ''' <summary>
         ''' Winkel der Schraffur 
         ''' </summary>
         <Browsable(True), DisplayName("SchraffurWinkel"), DefaultValue(0.0R), _
         Description("Winkel der Schraffur"), Category("Schraffur")> _
         Public Property HatchPatternAngle() As Double
            Get
               ' Returns the angle exactly as stored; no unit conversion happens in this accessor.
               HatchPatternAngle = OOCDrawFuncPropsA.HatchPatternAngle
            End Get
            Set(ByVal Value As Double)
               ' Any Double is accepted, so values beyond one full turn or negative angles are
               ' kept as given.
               OOCDrawFuncPropsA.HatchPatternAngle = Value
            End Set
         End Property

         ''' <summary>
         ''' Name des Schraffurmusters (muss in der Zeichnung oder in der Schraffurliste - AutoCAD, angeführt sein)
         ''' </summary>
         <Browsable(True), DisplayName("SchraffurMuster"), DefaultValue("SOLID"), _
         Description("Name des Schraffurmusters (muss in der Zeichnung oder in AutoCAD-Vorgabe enthalten sein)"), _
         Category("Schraffur")> _
         Public Property HatchPatternName() As String
            Get
               ' Returns the pattern name as stored; the "SOLID" on the attribute is only the
               ' grid's default marker.
               HatchPatternName = OOCDrawFuncPropsA.HatchPatternName
            End Get
            Set(ByVal Value As String)
               ' The name is not checked against any pattern list here, so an unknown name is
               ' accepted and only matters when the hatch is drawn.
               OOCDrawFuncPropsA.HatchPatternName = Value
            End Set
         End Property

         ''' <summary>
         ''' Skalierung der Schraffurmuster
         ''' </summary>
         <Browsable(True), DisplayName("SchraffurSkalierung"), DefaultValue(1.0R), _
         Description("Skalierung der Schraffur"), Category("Schraffur")> _
         Public Property HatchPatternScale() As Double
            Get
               ' Returns the stored scale factor.
               HatchPatternScale = OOCDrawFuncPropsA.HatchPatternScale
            End Get
            Set(ByVal Value As Double)
               ' No range check: zero or negative scales are stored as given.
               OOCDrawFuncPropsA.HatchPatternScale = Value
            End Set
         End Property

         ''' <summary>
         ''' Element nach Einfügung sprengen
         ''' Insbesondere: mit hinzugefügten Attributen (Texte) versehenes Element - anschliessend sprengen, sodaß aus den Attributen "normale" Texte werden
         ''' </summary>
         <Browsable(True), DisplayName("Ursprung"), DefaultValue(False), _
         Description("Element nach Einfügung sprengen (aus Attributen wird Text, derzeit nur Block oder Hatch)"), _
         Category("Schraffur")> _
         Public Property EntExplode() As Boolean
            Get
               ' The explode flag is shared in meaning with the hatch class, which exposes the
               ' same backing member.
               EntExplode = OOCDrawFuncPropsA.EntExplode
            End Get
            Set(ByVal Value As Boolean)
               ' Stores the flag only; the explode itself happens wherever drawing code reads it.
               OOCDrawFuncPropsA.EntExplode = Value
            End Set
         End Property

         ''' <summary>
         ''' OOCObjectIDs von Nachbarn oder Nachbarn inclusive vom Thema definiert, die zeichnungsbezogene Darstellung in IsHistory von gemeinsamen Grenzen auslassen
         ''' </summary>
         <Browsable(True), DisplayName("OOCObjIDs Nachbarn f. Darstellung auslassen"), DefaultValue(""), _
         Description("OOCObjectIDs (mit ';' getrennt) von möglichen Nachbarn, wo an der Grenze zu diesen keine Darstellung erzeugt werden soll" & vbCrLf & _
                      "20080524 hinzugefügt: wenn Grenzen (Flächen oder Linien) eines anderen Themas mitgerechnet werden sollen, dann erfolgt Angabe: OOCObjectID @ OOCThemeID (ohne Leerschritte)"), _
            Category("Nachbarbezogene Darstellung")> _
         Public Property OOCObjIDsNeighboursNoDispRep() As String
            Get
               ' Same neighbour list as in the polyline class, read from the same-named backing
               ' member.
               OOCObjIDsNeighboursNoDispRep = OOCDrawFuncPropsA.OOCObjIDsNeighboursNoDispRep
            End Get
            Set(ByVal Value As String)
               ' Trimmed at both ends before storing, like the polyline version; a Nothing value
               ' would fail on Trim.
               OOCDrawFuncPropsA.OOCObjIDsNeighboursNoDispRep = Value.Trim
            End Set
         End Property

      End Class

      ''' <summary>
      ''' Dissolve variant of the band: every band property plus the four "Dissolve" properties, all
      ''' forwarded to the backing object.
      ''' </summary>
      Public Class OOCObjectDrawFuncProps_BandDissolved
         Inherits OOCObjectDrawFuncProps_Band

         ''' <summary>
         ''' The DrawFunc argument goes unchanged to the band constructor.
         ''' </summary>
         Public Sub New(ByRef DrawFunc As OOCObjectDrawFunc)
            MyBase.New(DrawFunc)

            ' Runs after the band constructor, so the band dissolve variant starts with Is3D False
            ' whatever the parent set.
            Is3D = False
         End Sub

         ''' <summary>
         ''' Hides the band's myFinalize and calls the backing object's myFinalize directly, so
         ''' OOCObjectDrawFuncProps_Band.myFinalize and its MyBase chain are not run by this call.
         ''' </summary>
         Public Overloads Sub myFinalize()
            OOCDrawFuncPropsA.myFinalize()
         End Sub

         ''' <summary>
         ''' OOCObjectIDs, die für DissolveName dazugehören
         ''' </summary>
         <Browsable(True), DisplayName("DissolveOOCObjIDs"), DefaultValue(""), _
         Description("OOCObjectIDs (mit ';' getrennt) die für Dissolve-Berechnung als 'gleich' auszuwerten sind, bei leerer Angabe wird Dissolve über die OOCObject-eigenen Attribute gerechnet"), _
                Category("Dissolve")> _
         Public Property DissolveOOCObjIDs() As String
            Get
               ' Same pass-through as in the polyline dissolve class; the list is not split here.
               DissolveOOCObjIDs = OOCDrawFuncPropsA.DissolveOOCObjIDs
            End Get
            Set(ByVal Value As String)
               ' Stored without trimming.
               OOCDrawFuncPropsA.DissolveOOCObjIDs = Value
            End Set
         End Property

         ''' <summary>
         ''' Name für Dissolve-Berechnung (gleicher Name zeugt gleiche OOCObjectIDs-Gruppierung)
         ''' </summary>
         <Browsable(True), DisplayName("DissolveName"), DefaultValue(""), _
         Description("Name der Dissolve-Berechnung über mehrere OOCObjectIDs (dient für Berechnungsbeschleudnigung von Dissolve)"), _
                Category("Dissolve")> _
         Public Property DissolveName() As String
            Get
               ' Returns the grouping name as stored.
               DissolveName = OOCDrawFuncPropsA.DissolveName
            End Get
            Set(ByVal Value As String)
               ' Any string is accepted, including an empty one.
               OOCDrawFuncPropsA.DissolveName = Value
            End Set
         End Property

         ''' <summary>
         ''' Attributsnamen, die bei Dissolve eingerechnet werden sollen, die anderen nicht - Exclude-Verhalten ansonsten
         ''' </summary>
         <Browsable(True), DisplayName("DissolveIncludeAttNames"), DefaultValue(""), _
         Description("Attributsnamen, die bei Dissolve eingerechnet werden sollen, die anderen werden dabei ausser acht gelassen. Wenn Werte in dieser Eigenschaft angegeben sind, wird 'DissolveExludeAttNames' ignoriert. (bei Mehrfachangaben durch ';' getrennt)"), _
         Category("Dissolve")> _
         Public Property DissolveIncludeAttNames() As String
            Get
               ' Returns the include list as stored.
               DissolveIncludeAttNames = OOCDrawFuncPropsA.DissolveIncludeAttNames
            End Get
            Set(ByVal Value As String)
               ' Does not clear the exclude list; precedence between the two lists is left to the
               ' reader of these members.
               OOCDrawFuncPropsA.DissolveIncludeAttNames = Value
            End Set
         End Property

         ''' <summary>
         ''' Attributsnamen, die bei Dissolve nicht eingerechnet werden sollten
         ''' </summary>
         <Browsable(True), DisplayName("DissolveExludeAttNames"), DefaultValue(""), _
         Description("Attributsnamen, die bei Dissolve nicht eingerechnet werden sollen (bei Mehrfachangaben durch ';' getrennt)"), _
         Category("Dissolve")> _
         Public Property DissolveExludeAttNames() As String
            Get
               ' Returns the exclude list as stored.
               DissolveExludeAttNames = OOCDrawFuncPropsA.DissolveExludeAttNames
            End Get
            Set(ByVal Value As String)
               ' Stored unchanged, whether or not an include list is present.
               OOCDrawFuncPropsA.DissolveExludeAttNames = Value
            End Set
         End Property
      End Class

      ''' <summary>
      ''' Hatch fill properties: pattern, angle and scale with formula-based add-ons, fill source,
      ''' explode flag and offset. All forward to the backing object.
      ''' </summary>
      Public Class OOCObjectDrawFuncProps_Hatch
         Inherits OOCConfigData.OOCObjectDrawFuncProps_Base

         ''' <summary>
         ''' Only forwards to the parent constructor; Is3D is left as the parent sets it.
         ''' </summary>
         Public Sub New(ByRef DrawFunc As OOCObjectDrawFunc)
            MyBase.New(DrawFunc)
         End Sub

         ''' <summary>
         ''' Hides the parent method by signature and continues the chain through MyBase;
         ''' OOCObjectDrawFuncProps_HatchDissolved keeps this chain by calling MyBase in turn.
         ''' </summary>
         Public Overloads Sub myFinalize()
            MyBase.myFinalize()
         End Sub

         ''' <summary>
         ''' Winkel der Schraffur 
         ''' </summary>
         <Browsable(True), DisplayName("SchraffurWinkel"), DefaultValue(0.0R), _
         Description("Winkel der Schraffur 90°-basierend"), Category("Schraffur")> _
         Public Property HatchPatternAngle() As Double
            Get
               ' Returns the base angle; the additive formula below is stored separately and not
               ' combined here.
               HatchPatternAngle = OOCDrawFuncPropsA.HatchPatternAngle
            End Get
            Set(ByVal Value As Double)
               ' Any Double is stored as given.
               OOCDrawFuncPropsA.HatchPatternAngle = Value
            End Set
         End Property

         ''' <summary>
         ''' Holds a formula or attribute reference whose value is added to HatchPatternAngle; this
         ''' class only stores the text.
         ''' </summary>
         <Browsable(True), DisplayName("SchraffurWinkel-Addierend"), DefaultValue(""), _
         Description("Addierender Wert für Schraffurwinkel, 90°-basierend (hier sind Formeln und Attribute zugelassen)"), _
         Category("Schraffur")> _
         Public Property HatchAngleAdditiveAtt() As String
            Get
               ' Returns the trimmed text stored by the setter.
               HatchAngleAdditiveAtt = OOCDrawFuncPropsA.HatchAngleAdditiveAtt
            End Get
            Set(ByVal Value As String)
               ' Trimmed at both ends, so " 15 " is stored as "15"; Value must not be Nothing,
               ' since Trim is called on it.
               OOCDrawFuncPropsA.HatchAngleAdditiveAtt = Value.Trim
            End Set
         End Property

         ''' <summary>
         ''' Name des Schraffurmusters (muss in der Zeichnung oder in der Schraffurliste - AutoCAD, angeführt sein)
         ''' </summary>
         <Browsable(True), DisplayName("SchraffurMuster"), DefaultValue("SOLID"), _
         Description("Name des Schraffurmusters (muss in der Zeichnung oder in AutoCAD-Vorgabe enthalten sein)"), _
         Category("Schraffur")> _
         Public Property HatchPatternName() As String
            Get
               ' Returns the pattern name as stored.
               HatchPatternName = OOCDrawFuncPropsA.HatchPatternName
            End Get
            Set(ByVal Value As String)
               ' Not validated or trimmed; an unknown pattern name is stored as typed.
               OOCDrawFuncPropsA.HatchPatternName = Value
            End Set
         End Property

         ''' <summary>
         ''' Skalierung der Schraffurmuster
         ''' </summary>
         <Browsable(True), DisplayName("SchraffurSkalierung"), DefaultValue(1.0R), _
         Description("Skalierung der Schraffur"), Category("Schraffur")> _
         Public Property HatchPatternScale() As Double
            Get
               ' Returns the base scale; the multiplier formula is a separate member.
               HatchPatternScale = OOCDrawFuncPropsA.HatchPatternScale
            End Get
            Set(ByVal Value As Double)
               ' No range check, so zero or negative scales are stored.
               OOCDrawFuncPropsA.HatchPatternScale = Value
            End Set
         End Property

         ''' <summary>
         ''' Holds a formula or attribute reference that multiplies HatchPatternScale; only the text
         ''' is kept here.
         ''' </summary>
         <Browsable(True), DisplayName("SchraffurSkalierung-Multiplikator"), DefaultValue(""), _
         Description("Multiplikator zu Schraffurskalierung (hier sind Formeln und Attribute zugelassen)"), _
         Category("Schraffur")> _
         Public Property HatchScaleMultiplierAtt() As String
            Get
               ' Returns the trimmed text stored by the setter.
               HatchScaleMultiplierAtt = OOCDrawFuncPropsA.HatchScaleMultiplierAtt
            End Get
            Set(ByVal Value As String)
               ' Trimmed at both ends like the angle formula; OffsetDistAttribute in this class is
               ' not trimmed.
               OOCDrawFuncPropsA.HatchScaleMultiplierAtt = Value.Trim
            End Set
         End Property

         ''' <summary>
         ''' Schraffur oder einzelne Polylinien füllen (Farbe oder nach Farbindex der Unterobjekte)
         ''' </summary>
         <Browsable(True), DisplayName("Fuellung von SubObjekten"), DefaultValue(True), _
         Description("Wenn sich ein OoC-Objekt aus Unterobjekten (Mehrfachebenen) definiert, dann bestimmt dieser Schalter, ob die Farbgebung der Unterobjekte oder die hier eingestellte Farbe verwendet wird"), _
         Category("Schraffur")> _
         Public Property FillFromSubObjects() As Boolean
            Get
               ' Returns the switch between sub-object colours and this function's own colour.
               FillFromSubObjects = OOCDrawFuncPropsA.FillFromSubObjects
            End Get
            Set(ByVal Value As Boolean)
               ' Stores the switch only; the colour choice is made by drawing code that reads it.
               OOCDrawFuncPropsA.FillFromSubObjects = Value
            End Set
         End Property

         ''' <summary>
         ''' Element nach Einfügung sprengen
         ''' Insbesondere: mit hinzugefügten Attributen (Texte) versehenes Element - anschliessend sprengen, sodaß aus den Attributen "normale" Texte werden
         ''' </summary>
         <Browsable(True), DisplayName("Ursprung"), DefaultValue(False), _
         Description("Element nach Einfügung sprengen (aus Attributen wird Text, derzeit nur Block oder Hatch)"), _
         Category("Schraffur")> _
         Public Property EntExplode() As Boolean
            Get
               ' Reads the same explode flag the band class uses.
               EntExplode = OOCDrawFuncPropsA.EntExplode
            End Get
            Set(ByVal Value As Boolean)
               ' Stores the flag without side effects.
               OOCDrawFuncPropsA.EntExplode = Value
            End Set
         End Property

         ''' <summary>
         ''' Versatz (offset in Einheiten der Projektion)
         ''' </summary>
         <Browsable(True), DisplayName("VersatzAbstand"), DefaultValue(0.0R), _
         Description("Versatz in Bezug auf OOC-Element (Einheiten abhängig von OffsetDistIsAbsolute)" & vbCrLf & _
         "Positiver Wert ... nach aussen, negativer Wert ... nach innen"), Category("Schraffur")> _
         Public Property OffsetDist() As Double
            Get
               ' Returns the raw offset; the sign and unit are applied elsewhere together with
               ' OffsetDistIsAbsolute.
               OffsetDist = OOCDrawFuncPropsA.OffsetDist
            End Get
            Set(ByVal Value As Double)
               ' Any value is accepted, including zero and negatives.
               OOCDrawFuncPropsA.OffsetDist = Value
            End Set
         End Property

         ''' <summary>
         ''' OffsetDist ist absolut wenn ja/true - absolut in m, wenn nein/false - relativ in mm(plotbezogen)
         ''' </summary>
         <Browsable(True), DisplayName("VersatzAbstand_ist_absolut"), DefaultValue(False), _
         Description("Gibt an, ob VersatzAbstand-Angabe absolut (m) angegeben ist, oder bei nein/false: plotbezogen (mm)"), _
         Category("Schraffur")> _
         Public Property OffsetDistIsAbsolute() As Boolean
            Get
               ' Returns the unit switch for OffsetDist.
               OffsetDistIsAbsolute = OOCDrawFuncPropsA.OffsetDistIsAbsolute
            End Get
            Set(ByVal Value As Boolean)
               ' Changing the switch keeps the stored number: 3.0 plot millimetres becomes 3.0
               ' metres when set to True.
               OOCDrawFuncPropsA.OffsetDistIsAbsolute = Value
            End Set
         End Property

         ''' <summary>
         ''' Attributs-/Formelangabe, die OffsetDist ersetzen kann
         ''' </summary>
         <Browsable(True), DisplayName("VersatzAbstand-Formel"), DefaultValue(""), _
         Description("Attributs-/Formelangabe, die Ersatz fuer 'VersatzAbstand' (OffsetDist) angegeben werden kann. Ist diese Eigenschaft angegeben, wird der numerische 'VersatzAbstand' ignoriert"), _
         Category("Schraffur")> _
         Public Property OffsetDistAttribute() As String
            Get
               ' Returned as stored, without trimming.
               OffsetDistAttribute = OOCDrawFuncPropsA.OffsetDistAttribute
            End Get
            Set(ByVal Value As String)
               ' Setting the formula does not reset OffsetDist; both values remain stored.
               OOCDrawFuncPropsA.OffsetDistAttribute = Value
            End Set
         End Property

      End Class

      ''' <summary>
      ''' Dissolve variant of the hatch. Unlike the polyline and band dissolve classes, its
      ''' constructor does not reset Is3D and its myFinalize keeps the MyBase chain.
      ''' </summary>
      Public Class OOCObjectDrawFuncProps_HatchDissolved
         Inherits OOCObjectDrawFuncProps_Hatch

         ''' <summary>
         ''' Only forwards DrawFunc to the hatch constructor.
         ''' </summary>
         Public Sub New(ByRef DrawFunc As OOCObjectDrawFunc)
            MyBase.New(DrawFunc)
         End Sub

         ''' <summary>
         ''' Hides the hatch's myFinalize by signature; calling MyBase runs the hatch version, which
         ''' in turn calls its own parent.
         ''' </summary>
         Public Overloads Sub myFinalize()
            MyBase.myFinalize()
         End Sub

         ''' <summary>
         ''' OOCObjectIDs, die für DissolveName dazugehören
         ''' </summary>
         <Browsable(True), DisplayName("DissolveOOCObjIDs"), DefaultValue(""), _
         Description("OOCObjectIDs (mit ';' getrennt) die für Dissolve-Berechnung als 'gleich' auszuwerten sind, bei leerer Angabe wird Dissolve über die OOCObject-eigenen Attribute gerechnet"), _
                Category("Dissolve")> _
         Public Property DissolveOOCObjIDs() As String
            Get
               ' Same dissolve ID list as in the other dissolve classes, read from the backing
               ' object.
               DissolveOOCObjIDs = OOCDrawFuncPropsA.DissolveOOCObjIDs
            End Get
            Set(ByVal Value As String)
               ' Stored without trimming or splitting.
               OOCDrawFuncPropsA.DissolveOOCObjIDs = Value
            End Set
         End Property

         ''' <summary>
         ''' Name für Dissolve-Berechnung (gleicher Name zeugt gleiche OOCObjectIDs-Gruppierung)
         ''' </summary>
         <Browsable(True), DisplayName("DissolveName"), DefaultValue(""), _
         Description("Name der Dissolve-Berechnung über mehrere OOCObjectIDs (dient für Berechnungsbeschleudnigung von Dissolve)"), _
                Category("Dissolve")> _
         Public Property DissolveName() As String
            Get
               ' Returns the grouping name as stored.
               DissolveName = OOCDrawFuncPropsA.DissolveName
            End Get
            Set(ByVal Value As String)
               ' Any string is stored, including an empty one.
               OOCDrawFuncPropsA.DissolveName = Value
            End Set
         End Property

         ''' <summary>
         ''' Attributsnamen, die bei Dissolve eingerechnet werden sollen, die anderen nicht - Exclude-Verhalten ansonsten
         ''' </summary>
         <Browsable(True), DisplayName("DissolveIncludeAttNames"), DefaultValue(""), _
         Description("Attributsnamen, die bei Dissolve eingerechnet werden sollen, die anderen werden dabei ausser acht gelassen. Wenn Werte in dieser Eigenschaft angegeben sind, wird 'DissolveExludeAttNames' ignoriert. (bei Mehrfachangaben durch ';' getrennt)"), _
         Category("Dissolve")> _
         Public Property DissolveIncludeAttNames() As String
            Get
               ' Returns the include list as stored.
               DissolveIncludeAttNames = OOCDrawFuncPropsA.DissolveIncludeAttNames
            End Get
            Set(ByVal Value As String)
               ' Stored independently of the exclude list; neither setter clears the other.
               OOCDrawFuncPropsA.DissolveIncludeAttNames = Value
            End Set
         End Property

         ''' <summary>
         ''' Attributsnamen, die bei Dissolve nicht eingerechnet werden sollten
         ''' </summary>
         <Browsable(True), DisplayName("DissolveExludeAttNames"), DefaultValue(""), _
         Description("Attributsnamen, die bei Dissolve nicht eingerechnet werden sollen (bei Mehrfachangaben durch ';' getrennt)"), _
         Category("Dissolve")> _
         Public Property DissolveExludeAttNames() As String
            Get
               ' Returns the exclude list as stored.
               DissolveExludeAttNames = OOCDrawFuncPropsA.DissolveExludeAttNames
            End Get
            Set(ByVal Value As String)
               ' Stored unchanged.
               OOCDrawFuncPropsA.DissolveExludeAttNames = Value
            End Set
         End Property

      End Class

      Partial Public Class OOCObjectDrawFuncProps_BlockRef
         Inherits OOCConfigData.OOCObjectDrawFuncProps_BlockRefBase

         ''' <summary>
         ''' Only forwards DrawFunc to the OOCObjectDrawFuncProps_BlockRefBase constructor.
         ''' </summary>
         Public Sub New(ByRef DrawFunc As OOCObjectDrawFunc)
            MyBase.New(DrawFunc)
         End Sub

         ''' <summary>
         ''' Hides the parent method by signature and continues the chain through MyBase.
         ''' </summary>
         Public Overloads Sub myFinalize()
            MyBase.myFinalize()
         End Sub

         ''' <summary>
         ''' Zeichnen der Verweislinie, die die gezeichnete Einfügung mit dem Basispunkt verbindet (bei Punktgeometrie des OOC-Layouts)
         ''' </summary>
         <Browsable(True), DisplayName("VerweisLinie Zeichnen"), DefaultValue(False), _
         Description("Zeichnen einer Verweislinie, wenn Symbolelement versetzt zum Basispunkt ist"), _
         Category("Symbol-Verweislinie")> _
         Public Property AnnoLineDraw() As Boolean
            Get
               ' Returns the switch for the reference line between symbol and base point.
               AnnoLineDraw = OOCDrawFuncPropsA.AnnoLineDraw
            End Get
            Set(ByVal Value As Boolean)
               ' Stores the flag only; the block names, scales and minimum distance below are kept
               ' even while it is False.
               OOCDrawFuncPropsA.AnnoLineDraw = Value
            End Set
         End Property

         ''' <summary>
         ''' Blockname am Startpunkt der Verweislinie
         ''' </summary>
         <Browsable(True), DisplayName("BlockNameA"), DefaultValue(""), _
         Description("Blockname am Startpunkt der Verweislinie (incl. relativem Pfad von Supportverzeichnissen, wenn Verweislinie dargestellt wird)"), _
         Category("Symbol-Verweislinie")> _
         Public Property AnnoBlockNameA() As String
            Get
               ' Returns the start block name, including any relative path, as stored.
               AnnoBlockNameA = OOCDrawFuncPropsA.AnnoBlockNameA
            End Get
            Set(ByVal Value As String)
               ' Not trimmed or checked for existence; an empty string is allowed.
               OOCDrawFuncPropsA.AnnoBlockNameA = Value
            End Set
         End Property

         ''' <summary>
         ''' Blockname am Punkt des Symbolbasispunktes (wenn hier ein Block einzufügen ist)
         ''' </summary>
         <Browsable(True), DisplayName("BlockNameB"), DefaultValue(""), _
         Description("Blockname am Endpunkt der Verweislinie (incl. relativem Pfad von Supportverzeichnissen, wenn Verweislinie dargestellt wird)"), _
         Category("Symbol-Verweislinie")> _
         Public Property AnnoBlockNameB() As String
            Get
               ' Returns the end block name as stored.
               AnnoBlockNameB = OOCDrawFuncPropsA.AnnoBlockNameB
            End Get
            Set(ByVal Value As String)
               ' Stored unchanged; no path or name check happens here.
               OOCDrawFuncPropsA.AnnoBlockNameB = Value
            End Set
         End Property

         ''' <summary>
         ''' Mindestabstand von Symbolbasispunkt und Punkt der Darstellung (wenn ein Unterschied besteht, wird Verweislinie 'gezeichnet'
         ''' </summary>
         <Browsable(True), DisplayName("LineMinDist"), DefaultValue(0.0R), _
         Description("Mindestabstand von Symbolbasispunkt und Punkt der Darstellung (mm), aber welcher Verweislinie gezeichnet wird (wenn 'VerweisLinie Zeichnen' aktiviert ist)"), _
         Category("Symbol-Verweislinie")> _
         Public Property AnnoLineMinDist() As Double
            Get
               ' Returns the minimum distance in plot millimetres as stored.
               AnnoLineMinDist = OOCDrawFuncPropsA.AnnoLineMinDist
            End Get
            Set(ByVal Value As Double)
               ' No range check, so zero or negative distances are stored.
               OOCDrawFuncPropsA.AnnoLineMinDist = Value
            End Set
         End Property

         ''' <summary>
         ''' Blockskalierung von 'BlockNameA'
         ''' </summary>
         <Browsable(True), DisplayName("BlockSkalierungA"), DefaultValue(1.0R), _
         Description("Blockskalierung von 'BlockNameA'"), _
         Category("Symbol-Verweislinie")> _
         Public Property AnnoBlockScaleA() As Double
            Get
               ' Returns the scale applied to BlockNameA.
               AnnoBlockScaleA = OOCDrawFuncPropsA.AnnoBlockScaleA
            End Get
            Set(ByVal Value As Double)
               ' Any Double is stored, including zero or negative scales.
               OOCDrawFuncPropsA.AnnoBlockScaleA = Value
            End Set
         End Property

         ''' <summary>
         ''' Blockskalierung von 'BlockNameB'
         ''' </summary>
         <Browsable(True), DisplayName("BlockSkalierungB"), DefaultValue(1.0R), _
         Description("Blockskalierung von 'BlockNameB'"), _
         Category("Symbol-Verweislinie")> _
         Public Property AnnoBlockScaleB() As Double
            Get
               ' Returns the scale applied to BlockNameB.
               AnnoBlockScaleB = OOCDrawFuncPropsA.AnnoBlockScaleB
            End Get
            Set(ByVal Value As Double)
               ' Stored without a range check.
               OOCDrawFuncPropsA.AnnoBlockScaleB = Value
            End Set
         End Property

         ''' <summary>
         ''' Farbe des Linienelementes
         ''' </summary>
         <Browsable(True), DisplayName("VerweisLinie Farbe"), DefaultValue(-1S), _
         Description("Farbe der Verweislinienelemente (AutoCAD-Farbindex, wenn -1 dann wird Truecolor, wenn 256 dann vonLayer übernommen)"), _
         Category("Symbol-Verweislinie")> _
         Public Property EntColor2() As Short
            Get
               ' Returns the colour index as a Short.
               EntColor2 = OOCDrawFuncPropsA.EntColor2
            End Get
            Set(ByVal Value As Short)
               ' Not range-checked; the special values -1 and 256 named in the description pass
               ' through like any other Short.
               OOCDrawFuncPropsA.EntColor2 = Value
            End Set
         End Property

         ''' <summary>
         ''' TrueColor des Linienelementes
         ''' </summary>
         <Browsable(True), DisplayName("VerweisLinie Farbe_24"), DefaultValue(-1), _
         Description("Farbe der Verweislinienelemente (TrueColor, wenn -1 dann wird Layereinstellung übernommen)"), _
         Category("Symbol-Verweislinie")> _
         Public Property EntTrueColor2() As Color
            Get
               ' IIf evaluates both arguments, so Color.FromArgb runs even when the stored value
               ' is -1; only the chosen result depends on the test. For -1 the Nothing result
               ' converts to Color.Empty. Otherwise an opaque colour (alpha 255) is built from the
               ' separate R, G and B members, not by unpacking the packed integer here. Assigning
               ' IIf's Object result to Color relies on Option Strict Off.
               EntTrueColor2 = IIf(OOCDrawFuncPropsA.EntTrueColor2 <> -1, Color.FromArgb(255, OOCDrawFuncPropsA.EntTrueColor2R, OOCDrawFuncPropsA.EntTrueColor2G, OOCDrawFuncPropsA.EntTrueColor2B), Nothing)
            End Get
            Set(ByVal Value As Color)
               ' Packs the colour as R * 65536 + G * 256 + B and drops alpha. For example, R=255,
               ' G=128, B=0 gives 16711680 + 32768 + 0 = 16744448. The Integer literals widen the
               ' byte parts, so the largest result, 16777215 for white, fits without overflow. The
               ' result is never negative. Choosing Color.Empty stores -1, the "no true colour"
               ' value.
               OOCDrawFuncPropsA.EntTrueColor2 = IIf(Value.IsEmpty, -1, Value.R * 256 * 256 + Value.G * 256 + Value.B)
            End Set
         End Property

         ''' <summary>
         ''' Farbtransparenz des Linienelementes
         ''' </summary>
         <Browsable(True), DisplayName("VerweisLinie Farbtransparenz"), DefaultValue(256S), _
         Description("Farbtransparenz der Verweislinienelemente (0-90, wenn 256 dann vonLayer übernommen)"), _
         Category("Symbol-Verweislinie")> _
         Public Property EntTransparency2() As Short
            Get
               ' Returns the transparency as stored.
               EntTransparency2 = OOCDrawFuncPropsA.EntTransparency2
            End Get
            Set(ByVal Value As Short)
               ' Not range-checked, so values outside 0 to 90 other than 256 are stored as given.
               OOCDrawFuncPropsA.EntTransparency2 = Value
            End Set
         End Property

      End Class

   End Class
End Namespace
