' Adds property-grid wrappers and helpers to OOCConfigData. Nested classes for geometry import,
' annotation import and single-block fills (2D and 3D) expose settings whose getters and setters
' pass straight through to the inherited OOCDrawFuncPropsA object or to base-class properties, so
' the grid edits that state rather than values held here. The attributes on each wrapper give the
' grid its display name, category, description and default. Two type converters offer fixed
' line-weight drop-downs: one plain, and one that maps special codes to labels.
' OOCObjectAttributeForDisplay copies an OOCObjectAttribute's keyed entries into typed properties
' and can build a fresh OOCObjectAttribute from them.
Imports System.Windows
Imports System.Globalization

Imports System.Xml.Serialization

Imports System.ComponentModel
Imports System.ComponentModel.Design

Namespace OOCConfig

Partial Public Class OOCConfigData

    Partial Public Class OOCObjectExchangeFunc_ImportGeom
        Inherits OOCObjectExchangeFunc_ImportBase


        '************************************************************************
        '*** keine Leaf-Klasse:
        '*** diese Eigenschaften konnten nicht gemacht werden bei neu geteilter Klasse
        '*** bei Neu-Design Klassenstruktur aufnehmen

        <System.ComponentModel.Browsable(True), DisplayName("ShpIn_AttributesEval")> _
        <System.ComponentModel.DefaultValueAttribute("")> _
        <System.ComponentModel.CategoryAttribute("Import-Values (DBFields ==> OOCAttr.)")> _
        <System.ComponentModel.Description("definiert die Zuordnung der Shape-DBFelder in OOCAttributes (Formeln)")> _
        Public Property ShpIn_AttributesEval() As String
            Get
                ' No value is stored in this class: both accessors read and write the member of
                ' the same name on OOCDrawFuncPropsA, so the grid and that object always see the
                ' same text.
                Return Me.OOCDrawFuncPropsA.ShpIn_AttributesEval
            End Get
            Set(ByVal value As String)
                Me.OOCDrawFuncPropsA.ShpIn_AttributesEval = value
            End Set
        End Property

        ''' <summary>
        ''' Holds the list of names as one string; this wrapper does no splitting on ';' and no
        ''' validation, and it passes the text through unchanged.
        ''' </summary>
        <System.ComponentModel.Browsable(True), DisplayName("DissolveIncludeAttNames")> _
        <System.ComponentModel.DefaultValueAttribute("")> _
        <System.ComponentModel.CategoryAttribute("Export-Dissolve")> _
        <System.ComponentModel.Description("Attributsnamen, die bei Dissolve vor Export eingerechnet werden sollen, " + _
            "die anderen werden dabei ausser acht gelassen. Wenn Werte in dieser Eigenschaft " + _
            "angegeben sind, wird 'DissolveExludeAttNames' ignoriert. " + _
            "(bei Mehrfachangaben durch ';' getrennt)")>
        Public Property DissolveIncludeAttNames() As String
            Get
                Return Me.OOCDrawFuncPropsA.DissolveIncludeAttNames
            End Get
            Set(ByVal value As String)
                Me.OOCDrawFuncPropsA.DissolveIncludeAttNames = value
            End Set
        End Property

        ''' <summary>
        ''' Sits in the same 'Export-Dissolve' grid category as DissolveIncludeAttNames. It is
        ''' likewise a plain string forwarded to OOCDrawFuncPropsA, with no check here that links
        ''' the two values.
        ''' </summary>
        <System.ComponentModel.Browsable(True), DisplayName("DissolveExludeAttNames")> _
        <System.ComponentModel.DefaultValueAttribute("")> _
        <System.ComponentModel.CategoryAttribute("Export-Dissolve")> _
        <System.ComponentModel.Description("Attributsnamen, die bei Dissolve vor Export nicht eingerechnet werden sollen " + _
            "(bei Mehrfachangaben durch ';' getrennt)")>
        Public Property DissolveExludeAttNames() As String
            Get
                Return Me.OOCDrawFuncPropsA.DissolveExludeAttNames
            End Get
            Set(ByVal value As String)
                Me.OOCDrawFuncPropsA.DissolveExludeAttNames = value
            End Set
        End Property

    End Class

    ''' <summary>
    ''' Annotation import settings. This class has its own constructor and its own finalization, and
    ''' it re-declares an inherited property so the grid shows it under this class's attributes.
    ''' </summary>
    Public Class OOCObjectExchangeFunc_ImportAnnotation
        Inherits OOCObjectExchangeFunc_ImportBase

        ''' <summary>
        ''' The reference is only handed on to the base constructor; ByRef would let this
        ''' constructor replace the caller's variable, but nothing here assigns to it.
        ''' </summary>
        Public Sub New(ByRef DrawFunc As OOCObjectDrawFunc)
            MyBase.New(DrawFunc)
        End Sub

#Region "Finalize"
        ''' <summary>
        ''' It releases only OOCDrawFuncPropsA and does not call MyBase.myFinalize. Being declared
        ''' Overloads rather than Overrides, it takes no part in virtual dispatch: a caller holding
        ''' this object through a base-typed reference does not reach this version.
        ''' </summary>
        Public Overloads Sub myFinalize()
            Me.OOCDrawFuncPropsA.myFinalize()
        End Sub
#End Region

        '*** keine Leaf-Klasse:
        '*** diese Eigenschaften konnten nicht gemacht werden bei neu geteilter Klasse
        '*** bei Neu-Design Klassenstruktur aufnehmen
        <System.ComponentModel.Browsable(True), DisplayName("ShpIn_DispAbs_AsAnnoPosition")> _
        <System.ComponentModel.DefaultValueAttribute(False)> _
        <System.ComponentModel.CategoryAttribute("Import-Values (DBFields ==> OOCAttr.)")> _
        <System.ComponentModel.Description("Ob die Angaben ShpIn_DispAbsX und ShpIn_DispAbsY kein " + _
        "Versatz der Darstellung in Bezug aus Annotationpunkt sind, sondern " + _
        "dessen Absolutposition (BPL-NOE Uebernahme von PKV)")> _
        Public Overloads Property ShpIn_DispAbs_AsAnnoPosition() As Boolean
            Get
                ' Re-declared only so this class can carry its own grid attributes. Both accessors
                ' defer to the base-class property of the same name, so the value lives wherever
                ' the base keeps it.
                Return MyBase.ShpIn_DispAbs_AsAnnoPosition
            End Get
            Set(ByVal value As Boolean)
                MyBase.ShpIn_DispAbs_AsAnnoPosition = value
            End Set
        End Property

        <System.ComponentModel.Browsable(True), DisplayName("ShpIn_AnnoDisplayScaleFilter")> _
        <System.ComponentModel.DefaultValueAttribute("")> _
        <System.ComponentModel.CategoryAttribute("Import-Values (DBFields ==> OOCAttr.)")> _
        <System.ComponentModel.Description("Filter für Annotation Sichtbarbeit-bei-Maßstab")> _
        Public Property ShpIn_AnnoDisplayScaleFilter() As String
            Get
                ' The filter is passed through as text with no parsing, so a malformed filter is
                ' not caught when it is set here.
                Return Me.OOCDrawFuncPropsA.ShpIn_AnnoDisplayScaleFilter
            End Get
            Set(ByVal value As String)
                Me.OOCDrawFuncPropsA.ShpIn_AnnoDisplayScaleFilter = value
            End Set
        End Property

        <System.ComponentModel.Browsable(True), DisplayName("ShpIn_AnnoScale")> _
        <System.ComponentModel.DefaultValueAttribute("1")> _
        <System.ComponentModel.CategoryAttribute("Import-Values (DBFields ==> OOCAttr.)")> _
        <System.ComponentModel.Description("Annotation-Scale (Multiplikator zu Standardgroeße)")> _
        Public Property ShpIn_AnnoScale() As String
            Get
                ' Kept as a string even though it is a multiplier. DefaultValue is the string "1",
                ' so the grid marks any other text as changed, including "1.0" or "1,0", because
                ' the comparison is by value equality, not by number.
                Return Me.OOCDrawFuncPropsA.ShpIn_AnnoScale
            End Get
            Set(ByVal value As String)
                Me.OOCDrawFuncPropsA.ShpIn_AnnoScale = value
            End Set
        End Property

    End Class

    ''' <summary>
    ''' Property-grid face for 2D single-block fills. Each property is declared Shadows, which hides
    ''' the inherited member of the same name, so access through this type reaches these versions
    ''' and their German display names. Storage stays in OOCDrawFuncPropsA.
    ''' </summary>
    Public Class OOCObjectDrawFuncProps_FillSingleBlocks
        Inherits OOCObjectDrawFuncProps_BlockRefBase

        Public Sub New(ByRef DrawFunc As OOCObjectDrawFunc)
            ' Only forwards the draw function to the block-reference base; no fields of this class
            ' need setting up.
            MyBase.New(DrawFunc)
        End Sub

#Region "Finalize"
        Public Overloads Sub myFinalize()
            ' Unlike the annotation import class, this forwards to MyBase.myFinalize, so cleanup
            ' is whatever the block-reference base does.
            MyBase.myFinalize()
        End Sub
#End Region


        '***Kommentar BlockScaleValueStrweil System.ComponentModel.DefaultValueAttribute dem Element keine Voerbelegung mitgegeben werden darf!
        '***Ansonsten zieht dieses Property die Werte des Parent-Objecte (in unserem Fall immer die Standerttabelle)

        <System.ComponentModel.Browsable(True), DisplayName("Block-Abstand")> _
        <System.ComponentModel.DefaultValueAttribute(1.0)> _
        <System.ComponentModel.CategoryAttribute("Blockfüllung-Eigenschaften")> _
        <System.ComponentModel.Description("Abstand der Blöcke")> _
        Public Shadows Property BlockDistStr() As String
            Get
                ' The distance is kept as text. Whether it counts as metres or plot millimetres is
                ' set by BlockDistIsAbsolute below, which lives on the same props object.
                Return Me.OOCDrawFuncPropsA.BlockDistStr
            End Get
            Set(ByVal value As String)
                Me.OOCDrawFuncPropsA.BlockDistStr = value
            End Set
        End Property

        '***! diese geerbt von Base-Klasse zieht davon leider die Deklaraion der Entry, aber verbindet evtl diese doch nicht mit 
        '***]nicht haben oder diese nochmal deklarieren, da dann zwei verschiedene Objecte entstehen!!

        <System.ComponentModel.Browsable(True), DisplayName("Block-Abstand-Variation")> _
        <System.ComponentModel.DefaultValueAttribute(0.0)> _
        <System.ComponentModel.CategoryAttribute("Blockfüllung-Eigenschaften")> _
        <System.ComponentModel.Description("Variation der Abstände der Blöcke (Prozent, >= 0.0 und <= 100.0)")> _
        Public Shadows Property BlockDistVariaStr() As String
            Get
                ' The 0 to 100 percent range appears only in the Description. Neither accessor
                ' checks it, so text such as "150" or "abc" is stored as given.
                Return MyBase.OOCDrawFuncPropsA.BlockDistVariaStr
            End Get
            Set(ByVal value As String)
                MyBase.OOCDrawFuncPropsA.BlockDistVariaStr = value
            End Set
        End Property


        <System.ComponentModel.Browsable(True), DisplayName("Block-Skalierung-Variation")> _
        <System.ComponentModel.DefaultValueAttribute(0.0)> _
        <System.ComponentModel.CategoryAttribute("Blockfüllung-Eigenschaften")> _
        <System.ComponentModel.Description("Variation der Skalierung der Blöcke (Prozent, >= 0.0 und <= 100.0)")> _
        Public Shadows Property BlockScaleVariaStr() As String
            Get
                ' Same unchecked pass-through as the distance variation: the percent range is not
                ' enforced on set.
                Return MyBase.OOCDrawFuncPropsA.BlockScaleVariaStr
            End Get
            Set(ByVal value As String)
                MyBase.OOCDrawFuncPropsA.BlockScaleVariaStr = value
            End Set
        End Property

        <System.ComponentModel.Browsable(True), DisplayName("Block-Drehung-Variation")> _
        <System.ComponentModel.DefaultValueAttribute(0.0)> _
        <System.ComponentModel.CategoryAttribute("Blockfüllung-Eigenschaften")> _
        <System.ComponentModel.Description("Variation der Drehung der Blöcke (Winkel basierend auf 360°, >= 0.0 und <= 360.0)")> _
        Public Shadows Property BlockRotationVariaStr() As String
            Get
                ' The 0 to 360 degree range is likewise not enforced; for example, "400" is stored
                ' unchanged.
                Return MyBase.OOCDrawFuncPropsA.BlockRotationVariaStr
            End Get
            Set(ByVal value As String)
                MyBase.OOCDrawFuncPropsA.BlockRotationVariaStr = value
            End Set
        End Property


        <System.ComponentModel.Browsable(True), DisplayName("Block-Abstand ist absolut")> _
        <System.ComponentModel.DefaultValueAttribute(False)> _
        <System.ComponentModel.CategoryAttribute("Blockfüllung-Eigenschaften")> _
        <System.ComponentModel.Description("Gibt an, ob Distanz-Angabe absolut (m) angegeben ist, " + _
                                           "oder bei nein/false: plotbezogen (mm)")> _
        Public Shadows Property BlockDistIsAbsolute() As Boolean
            Get
                ' A Boolean, unlike its string-typed neighbours, so the grid offers a True/False
                ' choice. Setting it changes only this flag on OOCDrawFuncPropsA; the distance
                ' text in BlockDistStr is left as it was.
                Return Me.OOCDrawFuncPropsA.BlockDistIsAbsolute
            End Get
            Set(ByVal value As Boolean)
                Me.OOCDrawFuncPropsA.BlockDistIsAbsolute = value
            End Set
        End Property

    End Class
    ''' <summary>
    ''' 3D variant. It repeats the five 2D block-fill wrappers unchanged and adds two settings in a
    ''' '3D' category. It inherits from the block-reference base directly, not from the 2D class, so
    ''' any change to a shared wrapper must be made in both classes.
    ''' </summary>
    Public Class OOCObjectDrawFuncProps_FillSingleBlocks3D
        Inherits OOCObjectDrawFuncProps_BlockRefBase

        Public Sub New(ByRef DrawFunc As OOCObjectDrawFunc)
            ' Same pass-through construction as the 2D class.
            MyBase.New(DrawFunc)
        End Sub

#Region "Finalize"
        Public Overloads Sub myFinalize()
            ' Delegates cleanup to the block-reference base, as the 2D class does.
            MyBase.myFinalize()
        End Sub
#End Region


        '***Kommentar BlockScaleValueStrweil System.ComponentModel.DefaultValueAttribute dem Element keine Voerbelegung mitgegeben werden darf!
        '***Ansonsten zieht dieses Property die Werte des Parent-Objecte (in unserem Fall immer die Standerttabelle)

        <System.ComponentModel.Browsable(True), DisplayName("Block-Abstand")> _
        <System.ComponentModel.DefaultValueAttribute(1.0)> _
        <System.ComponentModel.CategoryAttribute("Blockfüllung-Eigenschaften")> _
        <System.ComponentModel.Description("Abstand der Blöcke")> _
        Public Shadows Property BlockDistStr() As String
            Get
                ' Identical to the 2D wrapper: distance text on OOCDrawFuncPropsA, read together
                ' with BlockDistIsAbsolute.
                Return Me.OOCDrawFuncPropsA.BlockDistStr
            End Get
            Set(ByVal value As String)
                Me.OOCDrawFuncPropsA.BlockDistStr = value
            End Set
        End Property

        '***! diese geerbt von Base-Klasse zieht davon leider die Deklaraion der Entry, aber verbindet evtl diese doch nicht mit 
        '***]nicht haben oder diese nochmal deklarieren, da dann zwei verschiedene Objecte entstehen!!

        <System.ComponentModel.Browsable(True), DisplayName("Block-Abstand-Variation")> _
        <System.ComponentModel.DefaultValueAttribute(0.0)> _
        <System.ComponentModel.CategoryAttribute("Blockfüllung-Eigenschaften")> _
        <System.ComponentModel.Description("Variation der Abstände der Blöcke (Prozent, >= 0.0 und <= 100.0)")> _
        Public Shadows Property BlockDistVariaStr() As String
            Get
                Return MyBase.OOCDrawFuncPropsA.BlockDistVariaStr
            End Get
            Set(ByVal value As String)
                MyBase.OOCDrawFuncPropsA.BlockDistVariaStr = value
            End Set
        End Property


        <System.ComponentModel.Browsable(True), DisplayName("Block-Skalierung-Variation")> _
        <System.ComponentModel.DefaultValueAttribute(0.0)> _
        <System.ComponentModel.CategoryAttribute("Blockfüllung-Eigenschaften")> _
        <System.ComponentModel.Description("Variation der Skalierung der Blöcke (Prozent, >= 0.0 und <= 100.0)")> _
        Public Shadows Property BlockScaleVariaStr() As String
            Get
                Return MyBase.OOCDrawFuncPropsA.BlockScaleVariaStr
            End Get
            Set(ByVal value As String)
                MyBase.OOCDrawFuncPropsA.BlockScaleVariaStr = value
            End Set
        End Property

        <System.ComponentModel.Browsable(True), DisplayName("Block-Drehung-Variation")> _
        <System.ComponentModel.DefaultValueAttribute(0.0)> _
        <System.ComponentModel.CategoryAttribute("Blockfüllung-Eigenschaften")> _
        <System.ComponentModel.Description("Variation der Drehung der Blöcke (Winkel basierend auf 360°, >= 0.0 und <= 360.0)")> _
        Public Shadows Property BlockRotationVariaStr() As String
            Get
                Return MyBase.OOCDrawFuncPropsA.BlockRotationVariaStr
            End Get
            Set(ByVal value As String)
                MyBase.OOCDrawFuncPropsA.BlockRotationVariaStr = value
            End Set
        End Property


        <System.ComponentModel.Browsable(True), DisplayName("Block-Abstand ist absolut")> _
        <System.ComponentModel.DefaultValueAttribute(False)> _
        <System.ComponentModel.CategoryAttribute("Blockfüllung-Eigenschaften")> _
        <System.ComponentModel.Description("Gibt an, ob Distanz-Angabe absolut (m) angegeben ist, " + _
                                           "oder bei nein/false: plotbezogen (mm)")> _
        Public Shadows Property BlockDistIsAbsolute() As Boolean
            Get
                ' Same flag as in the 2D class, stored on this instance's own OOCDrawFuncPropsA.
                Return Me.OOCDrawFuncPropsA.BlockDistIsAbsolute
            End Get
            Set(ByVal value As Boolean)
                Me.OOCDrawFuncPropsA.BlockDistIsAbsolute = value
            End Set
        End Property

        <System.ComponentModel.Browsable(True), DisplayName("Blockskalierung Z (Formel)")> _
        <System.ComponentModel.DefaultValueAttribute("")> _
        <System.ComponentModel.CategoryAttribute("Blockeigenschaften 3D")> _
        <System.ComponentModel.Description("Z-Skalierung des Blocks, als Formel zu definieren, " + _
                                           "bei leerem Wert wird Skalierung von BlockSkalierung übernommen")> _
        Public Overloads Property ThreeDBlockZScaleStr() As String
            Get
                ' An empty string equals the DefaultValue, so the grid shows an unset Z scale as
                ' default. The text may be a formula, and no parsing happens in this accessor.
                Return Me.OOCDrawFuncPropsA.ThreeDBlockZScaleStr
            End Get
            Set(ByVal value As String)
                Me.OOCDrawFuncPropsA.ThreeDBlockZScaleStr = value
            End Set
        End Property


        <System.ComponentModel.Browsable(True), DisplayName("Basishöhe Addition")> _
        <System.ComponentModel.DefaultValueAttribute("0")> _
        <System.ComponentModel.CategoryAttribute("Blockeigenschaften 3D")> _
        <System.ComponentModel.Description("Erhöhung der Basishöhe um diesen Wert (oder einer Formel mit OOC-Attribut)")> _
        Public Overloads Property ThreeDBaseHeightAddValueStr() As String
            Get
                ' The default is the text "0", so the grid treats "0" as default but an empty
                ' string as a change. A number or a formula over an OOC attribute is stored
                ' unparsed.
                Return Me.OOCDrawFuncPropsA.ThreeDBaseHeightAddValueStr
            End Get
            Set(ByVal value As String)
                Me.OOCDrawFuncPropsA.ThreeDBaseHeightAddValueStr = value
            End Set
        End Property


    End Class

    ''' <summary>
    ''' Drop-down of fixed line weights for a Double property. Values are shown with DoubleConverter
    ''' formatting and there are no special codes, unlike TypeConv_LineWeightListWithSpecialCodes.
    ''' </summary>
    Private Class TypeConv_LineWeightList
        Inherits DoubleConverter

        ''' <summary>
        ''' Offered weights in ascending order; array order is drop-down order. They are plain
        ''' Doubles formatted by DoubleConverter, so 0.2 shows as 0.2, or 0,2 under a comma-decimal
        ''' culture, not padded like the special-codes list's "0.20".
        ''' </summary>
        Private pLineWeightsToUse() As Double = New Double() {0.0, _
                                                              0.05, _
                                                              0.09, _
                                                              0.13, _
                                                              0.15, _
                                                              0.18, _
                                                              0.2, _
                                                              0.25, _
                                                              0.3, _
                                                              0.35, _
                                                              0.4, _
                                                              0.5, _
                                                              0.6, _
                                                              0.7, _
                                                              0.8, _
                                                              0.9, _
                                                              1.0, _
                                                              1.2, _
                                                              1.4, _
                                                              2.0}
        ''' <summary>
        ''' Built on the first call to GetStandardValues and reused after that, so the Collection is
        ''' filled only once per converter instance.
        ''' </summary>
        Private pColl As Collection

        Public Sub New()
            MyBase.New()
        End Sub

        Public Overrides Function GetStandardValuesExclusive(ByVal context As System.ComponentModel.ITypeDescriptorContext) As Boolean
            ' True makes the list exclusive: the grid offers a drop-down with no free-text entry,
            ' so only the twenty listed weights can be chosen.
            Return True
        End Function

        Public Overrides Function GetStandardValuesSupported(ByVal context As System.ComponentModel.ITypeDescriptorContext) As Boolean
            Return True
        End Function

        Public Overrides Function GetStandardValues(ByVal context As System.ComponentModel.ITypeDescriptorContext) As System.ComponentModel.TypeConverter.StandardValuesCollection
            ' Copies the array into a Collection on first use and wraps it for the grid. Any
            ' exception inside the Try is swallowed, and the method then returns Nothing.
            Dim tStdValCollection As TypeConverter.StandardValuesCollection = Nothing

            Try

                If pColl Is Nothing Then
                    pColl = New Collection
                    Dim i As Integer
                    ' GetUpperBound(0) is the last index, 19, so the loop adds all 20 values in
                    ' array order.
                    For i = 0 To pLineWeightsToUse.GetUpperBound(0)
                        pColl.Add(pLineWeightsToUse(i))
                    Next
                End If

                If Not pColl Is Nothing Then
                    tStdValCollection = New TypeConverter.StandardValuesCollection(pColl)
                End If

            Catch ex As Exception
            End Try

            Return tStdValCollection

        End Function

    End Class

    ''' <summary>
    ''' Line-weight picker that also offers three special entries. pLineWeightsToUse and
    ''' pLineWeightsToShow are parallel arrays matched by index, and both conversion loops index the
    ''' label array with bounds taken from the value array, so both must keep the same length and
    ''' order.
    ''' </summary>
    Private Class TypeConv_LineWeightListWithSpecialCodes
        Inherits StringConverter

        ''' <summary>
        ''' Indexes 0 to 2 hold the special codes -3, -1 and -2, paired by position with 'Vorgabe',
        ''' 'VonLayer' and 'VonBlock'. Indexes 3 onward are the ordinary weights.
        ''' </summary>
        Private pLineWeightsToUse() As Double = New Double() {-3.0, _
                                                              -1.0, _
                                                              -2.0, _
                                                              0.0, _
                                                              0.05, _
                                                              0.09, _
                                                              0.13, _
                                                              0.15, _
                                                              0.18, _
                                                              0.2, _
                                                              0.25, _
                                                              0.3, _
                                                              0.35, _
                                                              0.4, _
                                                              0.5, _
                                                              0.6, _
                                                              0.7, _
                                                              0.8, _
                                                              0.9, _
                                                              1.0, _
                                                              1.2, _
                                                              1.4, _
                                                              2.0}
        ''' <summary>
        ''' The label for each weight, with ordinary weights shown to two decimals. ConvertFrom
        ''' matches these as exact text, so "0.2" does not match "0.20".
        ''' </summary>
        Private pLineWeightsToShow() As String = New String() {"Vorgabe", _
                                                                "VonLayer", _
                                                                "VonBlock", _
                                                                "0.00", _
                                                                "0.05", _
                                                                "0.09", _
                                                                "0.13", _
                                                                "0.15", _
                                                                "0.18", _
                                                                "0.20", _
                                                                "0.25", _
                                                                "0.30", _
                                                                "0.35", _
                                                                "0.40", _
                                                                "0.50", _
                                                                "0.60", _
                                                                "0.70", _
                                                                "0.80", _
                                                                "0.90", _
                                                                "1.00", _
                                                                "1.20", _
                                                                "1.40", _
                                                                "2.00"}

        ''' <summary>
        ''' These three values agree with the codes paired with 'VonLayer', 'VonBlock' and 'Vorgabe'
        ''' in the arrays above.
        ''' </summary>
        Private pLineWeightSpecial_ByLayer As Integer = -1
        Private pLineWeightSpecial_ByBlock As Integer = -2
        Private pLineWeightSpecial_Default As Integer = -3

        Public Sub New()
            MyBase.New()
        End Sub

        Public Overrides Function GetStandardValuesSupported(ByVal context As System.ComponentModel.ITypeDescriptorContext) As Boolean
            Return True
        End Function

        Public Overrides Function GetStandardValuesExclusive(ByVal context As System.ComponentModel.ITypeDescriptorContext) As Boolean
            Return True
        End Function

        Public Overrides Function GetStandardValues(ByVal context As System.ComponentModel.ITypeDescriptorContext) As System.ComponentModel.TypeConverter.StandardValuesCollection
            ' Returns the Double codes, not the labels. The grid turns each into text through
            ' ConvertTo, so the drop-down reads 'Vorgabe', 'VonLayer', 'VonBlock', then '0.00' up
            ' to '2.00'.
            Return New TypeConverter.StandardValuesCollection(pLineWeightsToUse)
        End Function

        Public Overrides Function ConvertFrom(ByVal context As System.ComponentModel.ITypeDescriptorContext, ByVal culture As System.Globalization.CultureInfo, ByVal value As Object) As Object

            ' Linear search of the labels for the text of value: "VonBlock" hits index 2 and
            ' returns -2.0, and "0.35" returns 0.35. Text with no match, such as "0,35" or "0.2",
            ' falls through to -1.0, the code paired with 'VonLayer'. The culture argument is not
            ' used.
            Dim tDblValToReturn As Double = -1.0
            Dim i As Integer
            For i = pLineWeightsToUse.GetLowerBound(0) To pLineWeightsToUse.GetUpperBound(0)
                If pLineWeightsToShow(i) = CStr(value) Then
                    tDblValToReturn = pLineWeightsToUse(i)
                    Exit For
                End If
            Next i

            Return tDblValToReturn

        End Function

        Public Overrides Function ConvertTo(ByVal context As System.ComponentModel.ITypeDescriptorContext, ByVal culture As System.Globalization.CultureInfo, ByVal value As Object, ByVal destinationType As System.Type) As Object

            ' Reverse lookup: Val turns value into a Double, and the first array entry equal to it
            ' gives the label. So 1.2 gives "1.20" and -3 gives "Vorgabe", while 0.1 is not in the
            ' list and returns "VonLayer". A non-numeric string reads as 0 and so gives "0.00".
            ' The result is always a String, whatever destinationType is.
            Dim tStrValToReturn As String = "VonLayer"
            Dim i As Integer
            For i = pLineWeightsToUse.GetLowerBound(0) To pLineWeightsToUse.GetUpperBound(0)
                If pLineWeightsToUse(i) = Val(value) Then
                    tStrValToReturn = pLineWeightsToShow(i)
                    Exit For
                End If
            Next i

            Return tStrValToReturn

        End Function

    End Class


    ''' <summary>
    ''' Editable copy of an OOCObjectAttribute. The constructor reads nine keyed entries into typed
    ''' fields, the properties read and write only those fields, and getAsNewAttribute writes them
    ''' back under the same keys into a new object.
    ''' </summary>
    Public Class OOCObjectAttributeForDisplay

        Private pID As Integer
        Private pName As String
        Private pDescription As String
        Private pValType As String
        Private pValDefault As String
        Private pValList As String
        Private pIsConstant As Boolean
        Private pSort As String
        Private pOOCObjectVID As Integer

        Public Sub New(ByRef OrigAtt As OOCObjectAttribute)
            ' Val keeps only the leading number of the text: "42" gives 42, and "" or "abc" gives
            ' 0. The Double result is then rounded into the Integer field.
            Me.pID = Val(OrigAtt("ID").ToString)
            Me.pName = OrigAtt("Name").ToString
            Me.pDescription = OrigAtt("Description").ToString
            Me.pValType = OrigAtt("ValType").ToString
            Me.pValDefault = OrigAtt("ValDefault").ToString
            Me.pValList = OrigAtt("ValList").ToString
            ' The text is converted implicitly to Boolean. "True" or "False" in any case, and
            ' numeric text, convert; other text, including an empty string, raises
            ' InvalidCastException.
            Me.pIsConstant = OrigAtt("IsConstant").ToString
            Me.pSort = OrigAtt("Sort").ToString
            Me.pOOCObjectVID = Val(OrigAtt("ObjectVID").ToString)
        End Sub

        ''' <summary>
        ''' None of these properties writes back to the source attribute; changes reach an
        ''' OOCObjectAttribute only through getAsNewAttribute.
        ''' </summary>
        Public Property ID() As Integer
            Get
                Return Me.pID
            End Get
            Set(ByVal value As Integer)
                Me.pID = value
            End Set
        End Property

        Public Property Name() As String
            Get
                Return Me.pName
            End Get
            Set(ByVal value As String)
                Me.pName = value
            End Set
        End Property

        Public Property Description() As String
            Get
                Return Me.pDescription
            End Get
            Set(ByVal value As String)
                Me.pDescription = value
            End Set
        End Property

        ''' <summary>
        ''' Named ValueType but stored under the key "ValType". The three Value* properties map to
        ''' ValType, ValDefault and ValList.
        ''' </summary>
        Public Property ValueType() As String
            Get
                Return Me.pValType
            End Get
            Set(ByVal value As String)
                Me.pValType = value
            End Set
        End Property

        Public Property ValueDefault() As String
            Get
                Return Me.pValDefault
            End Get
            Set(ByVal value As String)
                Me.pValDefault = value
            End Set
        End Property

        Public Property ValueList() As String
            Get
                Return Me.pValList
            End Get
            Set(ByVal value As String)
                Me.pValList = value
            End Set
        End Property

        Public Property IsConstant() As Boolean
            Get
                Return Me.pIsConstant
            End Get
            Set(ByVal value As Boolean)
                Me.pIsConstant = value
            End Set
        End Property

        Public Property Sort() As String
            Get
                Return Me.pSort
            End Get
            Set(ByVal value As String)
                Me.pSort = value
            End Set
        End Property

        ''' <summary>
        ''' Exposed as OOCObjectID but read from and written to the "ObjectVID" key, so the property
        ''' name differs from the stored key.
        ''' </summary>
        Public Property OOCObjectID() As Integer
            Get
                Return Me.pOOCObjectVID
            End Get
            Set(ByVal value As Integer)
                Me.pOOCObjectVID = value
            End Set
        End Property

        Friend Function getAsNewAttribute() As OOCObjectAttribute

            ' Builds a new OOCObjectAttribute instead of updating the source, using the keys the
            ' constructor reads, so a copy in and straight back out keeps the same entries. ID and
            ' ObjectVID go back as Integers and IsConstant as a Boolean, not as the text first
            ' read.
            Dim NewV As OOCObjectAttribute = New OOCObjectAttribute
            NewV("ID") = Me.pID
            NewV("Name") = Me.pName
            NewV("Description") = Me.pDescription
            NewV("ValType") = Me.pValType
            NewV("ValDefault") = Me.pValDefault
            NewV("ValList") = Me.pValList
            NewV("IsConstant") = Me.pIsConstant
            NewV("Sort") = Me.pSort
            NewV("ObjectVID") = Me.pOOCObjectVID
            Return NewV

        End Function

    End Class

End Class

End Namespace
