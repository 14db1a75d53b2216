' Provides the property-grid layer for a layer element's draw function. Each nested converter
' pairs an array of stored codes with a parallel array of German labels. The grid fills its
' dropdown from GetStandardValues. ConvertTo turns the stored code into its label for display, and
' ConvertFrom turns the chosen label back into a code, with a fixed fallback when nothing matches.
' OOCObjectDrawFuncProps_Base0 keeps the draw function, its OOCObjectDrawFuncPropA object and
' three flags. OOCObjectDrawFuncProps_Base shows selected fields of that object as browsable,
' categorized properties that read and write straight through to it, so the values live on that
' object.
Imports System.Globalization
Imports System.ComponentModel

Imports Microsoft.VisualBasic
Imports System
Namespace OOCConfig
Partial Public Class OOCConfigData

    Partial Public Class OOCObjectDrawFuncPropA

#Region "Enumeration Property Classes"

        Partial Public Class FollowLineTypeConverter
            Inherits System.ComponentModel.StringConverter
            ''' <summary>
            ''' Stored codes; index i here belongs with index i of pArr, so both arrays must keep
            ''' the same length and order. ConvertFrom and ConvertTo loop over the bounds of this
            ''' array but also index pArr. A shorter pArr would throw IndexOutOfRangeException, and
            ''' a longer one would show labels in the dropdown that ConvertFrom can never reach.
            ''' </summary>
            Dim _codes As Short() = {-1, 0, 1, 2, 3, 4}
            ''' <summary>
            ''' Labels shown in the grid. Their order is the dropdown order, because
            ''' GetStandardValues wraps this array as it stands.
            ''' </summary>
            Dim pArr As String() = {"lt. Basis-Drehung", "rechts", "links", "in Fläche nach innen gerichtet", "in Fläche nach aussen gerichtet", "Auf Linie"}

            ''' <summary>
            ''' Returning True makes the grid offer a dropdown list. GetStandardValuesExclusive
            ''' keeps the base default of False, so the field also accepts typed text, which then
            ''' goes through ConvertFrom like a picked label.
            ''' </summary>
            Public Overloads Overrides Function GetStandardValuesSupported(ByVal context As ITypeDescriptorContext) As Boolean
                Return True
            End Function

            ''' <summary>
            ''' A new collection over pArr is built on each call. The grid shows these labels, and
            ''' the one the user picks comes back into ConvertFrom as a string.
            ''' </summary>
            Public Overloads Overrides Function GetStandardValues(ByVal context As ITypeDescriptorContext) As StandardValuesCollection

                Return New StandardValuesCollection(pArr)
            End Function

            ''' <summary>
            ''' Linear search of the labels: the first entry equal to CStr(value) gives the code at
            ''' the same index. For example, "links" sits at index 2 and yields 1. Text that matches
            ''' no label returns -1, which is also the code of the first entry "lt. Basis-Drehung",
            ''' so a miss and that choice give the same stored value.
            ''' </summary>
            Public Overloads Overrides Function ConvertFrom(ByVal context As ITypeDescriptorContext, ByVal culture As System.Globalization.CultureInfo, ByVal value As Object) As Object

                Dim retVal As Short = -1
                For i As Integer = _codes.GetLowerBound(0) To _codes.GetUpperBound(0)
                    If pArr(i) = CStr(value) Then
                        retVal = _codes(i)
                        Exit For
                    End If
                Next i

                Return retVal
            End Function

            ''' <summary>
            ''' Reverse lookup for display. The stored value becomes text through CStr and is
            ''' compared with each code's ToString, so a stored Short 3 matches "3" and shows "in
            ''' Fläche nach innen gerichtet". Because the comparison is on text, a Short, an Integer
            ''' or a numeric string of the same number all hit the same entry.
            ''' </summary>
            Public Overloads Overrides Function ConvertTo(ByVal context As ITypeDescriptorContext, ByVal culture As System.Globalization.CultureInfo, ByVal value As Object, _
             ByVal destinationType As Type) As Object

                Dim retVal As String = ""
                ' A separate flag marks the hit, so the fallback below runs only when no code
                ' matched, not whenever retVal is still empty.
                Dim found As Boolean = False
                For i As Integer = _codes.GetLowerBound(0) To _codes.GetUpperBound(0)
                    If _codes(i).ToString = CStr(value) Then
                        ' On a match the label is returned whatever destinationType asks for; only
                        ' the fallback path passes destinationType on.
                        retVal = pArr(i)
                        found = True
                        Exit For
                    End If
                Next i

                ' A value outside the table, for example 7, is not rejected. It goes to the base
                ' StringConverter conversion and the result is cast to String, so for a String
                ' destination the grid shows the value's own text in place of a label.
                If Not found Then
                    retVal = CType(MyBase.ConvertTo(context, culture, value, destinationType), String)
                End If
                Return retVal
            End Function
        End Class
        ''' <summary>
        ''' Maps the one-letter codes, stored as a String, to their labels; for example "M" shows as
        ''' "Mitte". Here the stored value is itself text, so ConvertFrom's miss result is an empty
        ''' string, which is none of the three codes.
        ''' </summary>
        Public Class TextAlignHorizontalConverter
            Inherits System.ComponentModel.StringConverter
            Dim _codes As String() = {"L", "M", "R"}
            Dim pArr As String() = {"Links", "Mitte", "Rechts"}
            Public Overloads Overrides Function GetStandardValuesSupported(ByVal context As ITypeDescriptorContext) As Boolean
                Return True
            End Function

            Public Overloads Overrides Function GetStandardValues(ByVal context As ITypeDescriptorContext) As StandardValuesCollection

                Return New StandardValuesCollection(pArr)
            End Function

            Public Overloads Overrides Function ConvertFrom(ByVal context As ITypeDescriptorContext, ByVal culture As System.Globalization.CultureInfo, ByVal value As Object) As Object

                ' Starts empty, so text that matches no label leaves the property as "" and not
                ' one of "L", "M" or "R".
                Dim retVal As String = ""
                For i As Integer = _codes.GetLowerBound(0) To _codes.GetUpperBound(0)
                    If pArr(i) = CStr(value) Then
                        retVal = _codes(i)
                        Exit For
                    End If
                Next i

                Return retVal
            End Function

            Public Overloads Overrides Function ConvertTo(ByVal context As ITypeDescriptorContext, ByVal culture As System.Globalization.CultureInfo, ByVal value As Object, _
             ByVal destinationType As Type) As Object

                Dim retVal As String = ""
                Dim found As Boolean = False
                For i As Integer = _codes.GetLowerBound(0) To _codes.GetUpperBound(0)
                    ' ToString on a String gives the same text, so this is a plain comparison of
                    ' the stored letter with each code. A stored "" matches nothing and takes the
                    ' fallback.
                    If _codes(i).ToString = CStr(value) Then
                        retVal = pArr(i)
                        found = True
                        Exit For
                    End If
                Next i

                If Not found Then
                    retVal = CType(MyBase.ConvertTo(context, culture, value, destinationType), String)
                End If
                Return retVal
            End Function
        End Class
        ''' <summary>
        ''' Same scheme as the horizontal converter, with the letters "O", "M" and "U". "M" appears
        ''' in both tables, but each converter reads only its own arrays, so a stored "M" shows
        ''' "Mitte" in either case.
        ''' </summary>
        Public Class TextAlignVerticalConverter
            Inherits System.ComponentModel.StringConverter
            Dim _codes As String() = {"O", "M", "U"}
            Dim pArr As String() = {"Oben", "Mitte", "Unten"}
            Public Overloads Overrides Function GetStandardValuesSupported(ByVal context As ITypeDescriptorContext) As Boolean
                Return True
            End Function

            Public Overloads Overrides Function GetStandardValues(ByVal context As ITypeDescriptorContext) As StandardValuesCollection

                Return New StandardValuesCollection(pArr)
            End Function

            Public Overloads Overrides Function ConvertFrom(ByVal context As ITypeDescriptorContext, ByVal culture As System.Globalization.CultureInfo, ByVal value As Object) As Object

                ' A miss gives "", as in the horizontal converter, and ConvertTo then shows ""
                ' through the base conversion.
                Dim retVal As String = ""
                For i As Integer = _codes.GetLowerBound(0) To _codes.GetUpperBound(0)
                    If pArr(i) = CStr(value) Then
                        retVal = _codes(i)
                        Exit For
                    End If
                Next i

                Return retVal
            End Function

            Public Overloads Overrides Function ConvertTo(ByVal context As ITypeDescriptorContext, ByVal culture As System.Globalization.CultureInfo, ByVal value As Object, _
             ByVal destinationType As Type) As Object

                Dim retVal As String = ""
                Dim found As Boolean = False
                For i As Integer = _codes.GetLowerBound(0) To _codes.GetUpperBound(0)
                    If _codes(i).ToString = CStr(value) Then
                        retVal = pArr(i)
                        found = True
                        Exit For
                    End If
                Next i

                If Not found Then
                    retVal = CType(MyBase.ConvertTo(context, culture, value, destinationType), String)
                End If
                Return retVal
            End Function
        End Class
        ''' <summary>
        ''' Five base-height modes, codes 0 to 4. Each code equals its index here, yet both lookups
        ''' read the code from _codes rather than using i, so the pairing depends only on the two
        ''' arrays staying parallel.
        ''' </summary>
        Public Class ThreeDBaseHeightTypeConverter
            Inherits System.ComponentModel.StringConverter
            Dim _codes As Short() = {0, 1, 2, 3, 4}
            Dim pArr As String() = {"am tiefsten Punkt des Geländes", "Mitte zwischen tiefstem und höchsten Punkt des Geländes", "am höchsten Punkt des Geländes", "auf Z=0 (kein Gelände)", "mit Verlauf des Geländes"}

            Public Overloads Overrides Function GetStandardValuesSupported(ByVal context As ITypeDescriptorContext) As Boolean
                Return True
            End Function

            Public Overloads Overrides Function GetStandardValues(ByVal context As ITypeDescriptorContext) As StandardValuesCollection
                Return New StandardValuesCollection(pArr)
            End Function

            Public Overloads Overrides Function ConvertFrom(ByVal context As ITypeDescriptorContext, ByVal culture As System.Globalization.CultureInfo, ByVal value As Object) As Object

                ' A miss returns -1, which is not one of this table's codes. ConvertTo then finds
                ' no entry for it and shows the raw "-1" through the base conversion.
                Dim retVal As Short = -1
                For i As Integer = _codes.GetLowerBound(0) To _codes.GetUpperBound(0)
                    If pArr(i) = CStr(value) Then
                        retVal = _codes(i)
                        Exit For
                    End If
                Next i

                Return retVal
            End Function

            Public Overloads Overrides Function ConvertTo(ByVal context As ITypeDescriptorContext, ByVal culture As System.Globalization.CultureInfo, ByVal value As Object, _
             ByVal destinationType As Type) As Object

                Dim retVal As String = ""
                Dim found As Boolean = False
                For i As Integer = _codes.GetLowerBound(0) To _codes.GetUpperBound(0)
                    ' A stored 4 matches "4" and shows "mit Verlauf des Geländes"; a stored 5
                    ' falls through to the base conversion.
                    If _codes(i).ToString = CStr(value) Then
                        retVal = pArr(i)
                        found = True
                        Exit For
                    End If
                Next i

                If Not found Then
                    retVal = CType(MyBase.ConvertTo(context, culture, value, destinationType), String)
                End If
                Return retVal
            End Function
        End Class
        ''' <summary>
        ''' The codes are Integer here, not Short, so ConvertFrom returns a boxed Integer. ConvertTo
        ''' still matches a stored Short or Integer alike because it compares text.
        ''' </summary>
        Public Class DispOrderConverter
            Inherits System.ComponentModel.StringConverter
            Dim _codes As Integer() = {-1, 0, 1}
            Dim pArr As String() = {"nach unten", "Vorgabe (SOLID-Schraffuren nach unten)", "nach oben"}

            Public Overloads Overrides Function GetStandardValuesSupported(ByVal context As ITypeDescriptorContext) As Boolean
                Return True
            End Function

            Public Overloads Overrides Function GetStandardValues(ByVal context As ITypeDescriptorContext) As StandardValuesCollection

                Return New StandardValuesCollection(pArr)
            End Function

            Public Overloads Overrides Function ConvertFrom(ByVal context As ITypeDescriptorContext, ByVal culture As System.Globalization.CultureInfo, ByVal value As Object) As Object

                ' The miss value -1 equals the code of "nach unten", so unrecognized text selects
                ' that entry.
                Dim retVal As Integer = -1
                For i As Integer = _codes.GetLowerBound(0) To _codes.GetUpperBound(0)
                    If pArr(i) = CStr(value) Then
                        retVal = _codes(i)
                        Exit For
                    End If
                Next i

                Return retVal
            End Function

            Public Overloads Overrides Function ConvertTo(ByVal context As ITypeDescriptorContext, ByVal culture As System.Globalization.CultureInfo, ByVal value As Object, _
             ByVal destinationType As Type) As Object

                Dim retVal As String = ""
                Dim found As Boolean = False
                For i As Integer = _codes.GetLowerBound(0) To _codes.GetUpperBound(0)
                    ' A stored 0 matches "0" and shows "Vorgabe (SOLID-Schraffuren nach unten)".
                    If _codes(i).ToString = CStr(value) Then
                        retVal = pArr(i)
                        found = True
                        Exit For
                    End If
                Next i

                If Not found Then
                    retVal = CType(MyBase.ConvertTo(context, culture, value, destinationType), String)
                End If
                Return retVal
            End Function
        End Class
        ''' <summary>
        ''' Four scaling modes for block attributes, codes 0 to 3, looked up in the same way as the
        ''' other converters.
        ''' </summary>
        Public Class BlockScaleAddAttScaleTypeConverter
            Inherits System.ComponentModel.StringConverter
            Dim _codes As Short() = {0, 1, 2, 3}
            Dim pArr As String() = {"Vorgabe, normales Skalierverhalten", "nur Einfügepunkt wird skaliert", "nur Texthöhe wird skaliert", "keine Skalierungsanwendung"}

            Public Overloads Overrides Function GetStandardValuesSupported(ByVal context As ITypeDescriptorContext) As Boolean
                Return True
            End Function

            Public Overloads Overrides Function GetStandardValues(ByVal context As ITypeDescriptorContext) As StandardValuesCollection

                Return New StandardValuesCollection(pArr)
            End Function

            Public Overloads Overrides Function ConvertFrom(ByVal context As ITypeDescriptorContext, ByVal culture As System.Globalization.CultureInfo, ByVal value As Object) As Object

                ' The miss default here is 0, the code of the first label "Vorgabe, normales
                ' Skalierverhalten". Typed text that matches nothing therefore selects that entry
                ' and not a value outside the table.
                Dim retVal As Short = 0
                For i As Integer = _codes.GetLowerBound(0) To _codes.GetUpperBound(0)
                    If pArr(i) = CStr(value) Then
                        retVal = _codes(i)
                        Exit For
                    End If
                Next i

                Return retVal
            End Function

            Public Overloads Overrides Function ConvertTo(ByVal context As ITypeDescriptorContext, ByVal culture As System.Globalization.CultureInfo, ByVal value As Object, _
             ByVal destinationType As Type) As Object

                Dim retVal As String = ""
                Dim found As Boolean = False
                For i As Integer = _codes.GetLowerBound(0) To _codes.GetUpperBound(0)
                    ' For example, a stored 2 shows "nur Texthöhe wird skaliert"; any code above 3
                    ' falls back to the base conversion.
                    If _codes(i).ToString = CStr(value) Then
                        retVal = pArr(i)
                        found = True
                        Exit For
                    End If
                Next i

                If Not found Then
                    retVal = CType(MyBase.ConvertTo(context, culture, value, destinationType), String)
                End If
                Return retVal
            End Function
        End Class
        ''' <summary>
        ''' Two-entry table, codes 0 and 1. Only the exact second label produces 1; anything else
        ''' yields 0.
        ''' </summary>
        Public Class TextLesbarTypeConverter
            Inherits System.ComponentModel.StringConverter
            Dim _codes As Short() = {0, 1}
            Dim pArr As String() = {"keine Aktion", "Drehung Planlesbar (WCS)"}

            Public Overloads Overrides Function GetStandardValuesSupported(ByVal context As ITypeDescriptorContext) As Boolean
                Return True
            End Function

            Public Overloads Overrides Function GetStandardValues(ByVal context As ITypeDescriptorContext) As StandardValuesCollection

                Return New StandardValuesCollection(pArr)
            End Function

            Public Overloads Overrides Function ConvertFrom(ByVal context As ITypeDescriptorContext, ByVal culture As System.Globalization.CultureInfo, ByVal value As Object) As Object

                ' The miss default 0 equals the code of "keine Aktion", so unmatched text stores
                ' that choice.
                Dim retVal As Short = 0
                For i As Integer = _codes.GetLowerBound(0) To _codes.GetUpperBound(0)
                    If pArr(i) = CStr(value) Then
                        retVal = _codes(i)
                        Exit For
                    End If
                Next i

                Return retVal
            End Function

            Public Overloads Overrides Function ConvertTo(ByVal context As ITypeDescriptorContext, ByVal culture As System.Globalization.CultureInfo, ByVal value As Object, _
             ByVal destinationType As Type) As Object

                Dim retVal As String = ""
                Dim found As Boolean = False
                For i As Integer = _codes.GetLowerBound(0) To _codes.GetUpperBound(0)
                    If _codes(i).ToString = CStr(value) Then
                        retVal = pArr(i)
                        found = True
                        Exit For
                    End If
                Next i

                If Not found Then
                    retVal = CType(MyBase.ConvertTo(context, culture, value, destinationType), String)
                End If
                Return retVal
            End Function
        End Class
        ''' <summary>
        ''' Four rotation modes for attributes, codes 0 to 3. Codes 1 and 2 differ only in the
        ''' rotation centre named by their labels.
        ''' </summary>
        Public Class AttributLesbarTypeConverter
            Inherits System.ComponentModel.StringConverter
            Dim _codes As Short() = {0, 1, 2, 3}
            Dim pArr As String() = {"keine Aktion", "Drehung Planlesbar um Attributzentrum (WCS)", "Drehung Planlesbar um Blockbasispunkt (WCS)", "Drehung 0 (WCS)"}


            Public Overloads Overrides Function GetStandardValuesSupported(ByVal context As ITypeDescriptorContext) As Boolean
                Return True
            End Function

            Public Overloads Overrides Function GetStandardValues(ByVal context As ITypeDescriptorContext) As StandardValuesCollection

                Return New StandardValuesCollection(pArr)
            End Function

            Public Overloads Overrides Function ConvertFrom(ByVal context As ITypeDescriptorContext, ByVal culture As System.Globalization.CultureInfo, ByVal value As Object) As Object

                ' As with the text converter, the miss default 0 maps unknown text to "keine
                ' Aktion".
                Dim retVal As Short = 0
                For i As Integer = _codes.GetLowerBound(0) To _codes.GetUpperBound(0)
                    If pArr(i) = CStr(value) Then
                        retVal = _codes(i)
                        Exit For
                    End If
                Next i

                Return retVal
            End Function

            Public Overloads Overrides Function ConvertTo(ByVal context As ITypeDescriptorContext, ByVal culture As System.Globalization.CultureInfo, ByVal value As Object, _
             ByVal destinationType As Type) As Object

                Dim retVal As String = ""
                Dim found As Boolean = False
                For i As Integer = _codes.GetLowerBound(0) To _codes.GetUpperBound(0)
                    ' A stored 3 shows "Drehung 0 (WCS)"; a code outside 0..3 is shown through the
                    ' base conversion.
                    If _codes(i).ToString = CStr(value) Then
                        retVal = pArr(i)
                        found = True
                        Exit For
                    End If
                Next i

                If Not found Then
                    retVal = CType(MyBase.ConvertTo(context, culture, value, destinationType), String)
                End If
                Return retVal
            End Function
        End Class
        ''' <summary>
        ''' Code 2 names 'SymbVertexStart_Angle' only in its label; this converter reads no such
        ''' property, it only stores 2.
        ''' </summary>
        Public Class AngleTypeStartConverter
            Inherits System.ComponentModel.StringConverter
            Dim _codes As Integer() = {0, 1, 2}
            Dim pArr As String() = {"Segmentwinkel", "Winkelsymmetrale zwischen Segment aktuell und Segment letztem", "Absolutwert gegeben durch 'SymbVertexStart_Angle'"}

            Public Overloads Overrides Function GetStandardValuesSupported(ByVal context As ITypeDescriptorContext) As Boolean
                Return True
            End Function

            Public Overloads Overrides Function GetStandardValues(ByVal context As ITypeDescriptorContext) As StandardValuesCollection

                Return New StandardValuesCollection(pArr)
            End Function

            Public Overloads Overrides Function ConvertFrom(ByVal context As ITypeDescriptorContext, ByVal culture As System.Globalization.CultureInfo, ByVal value As Object) As Object

                ' -1 lies outside 0..2, so an unmatched label stores a code that ConvertTo cannot
                ' turn back into a label and shows as "-1".
                Dim retVal As Integer = -1
                For i As Integer = _codes.GetLowerBound(0) To _codes.GetUpperBound(0)
                    If pArr(i) = CStr(value) Then
                        retVal = _codes(i)
                        Exit For
                    End If
                Next i

                Return retVal
            End Function

            Public Overloads Overrides Function ConvertTo(ByVal context As ITypeDescriptorContext, ByVal culture As System.Globalization.CultureInfo, ByVal value As Object, _
             ByVal destinationType As Type) As Object

                Dim retVal As String = ""
                Dim found As Boolean = False
                For i As Integer = _codes.GetLowerBound(0) To _codes.GetUpperBound(0)
                    If _codes(i).ToString = CStr(value) Then
                        retVal = pArr(i)
                        found = True
                        Exit For
                    End If
                Next i

                If Not found Then
                    retVal = CType(MyBase.ConvertTo(context, culture, value, destinationType), String)
                End If
                Return retVal
            End Function
        End Class
        ''' <summary>
        ''' Mirrors the start converter: the same three codes, with the labels for codes 1 and 2
        ''' pointing at the next segment and at 'SymbVertexEnd_Angle'.
        ''' </summary>
        Public Class AngleTypeEndConverter
            Inherits System.ComponentModel.StringConverter
            Dim _codes As Integer() = {0, 1, 2}
            Dim pArr As String() = {"Segmentwinkel", "Winkelsymmetrale zwischen Segment aktuell und Segment nächstem", "Absolutwert gegeben durch 'SymbVertexEnd_Angle'"}

            Public Overloads Overrides Function GetStandardValuesSupported(ByVal context As ITypeDescriptorContext) As Boolean
                Return True
            End Function

            Public Overloads Overrides Function GetStandardValues(ByVal context As ITypeDescriptorContext) As StandardValuesCollection

                Return New StandardValuesCollection(pArr)
            End Function

            Public Overloads Overrides Function ConvertFrom(ByVal context As ITypeDescriptorContext, ByVal culture As System.Globalization.CultureInfo, ByVal value As Object) As Object

                ' As in the start converter, a miss gives -1, outside 0..2.
                Dim retVal As Integer = -1
                For i As Integer = _codes.GetLowerBound(0) To _codes.GetUpperBound(0)
                    If pArr(i) = CStr(value) Then
                        retVal = _codes(i)
                        Exit For
                    End If
                Next i

                Return retVal
            End Function

            Public Overloads Overrides Function ConvertTo(ByVal context As ITypeDescriptorContext, ByVal culture As System.Globalization.CultureInfo, ByVal value As Object, _
             ByVal destinationType As Type) As Object

                Dim retVal As String = ""
                Dim found As Boolean = False
                For i As Integer = _codes.GetLowerBound(0) To _codes.GetUpperBound(0)
                    If _codes(i).ToString = CStr(value) Then
                        retVal = pArr(i)
                        found = True
                        Exit For
                    End If
                Next i

                If Not found Then
                    retVal = CType(MyBase.ConvertTo(context, culture, value, destinationType), String)
                End If
                Return retVal
            End Function
        End Class
        ''' <summary>
        ''' Codes 1 to 4 carry the same labels as codes 1 to 4 of FollowLineTypeConverter. Code 0
        ''' here is "keine Korrektur", and there is no -1 entry and no "Auf Linie".
        ''' </summary>
        Public Class SymbAtVertexAlignmentTypeConverter
            Inherits System.ComponentModel.StringConverter
            Dim _codes As Short() = {0, 1, 2, 3, 4}
            Dim pArr As String() = {"keine Korrektur", "rechts", "links", "in Fläche nach innen gerichtet", "in Fläche nach aussen gerichtet"}

            Public Overloads Overrides Function GetStandardValuesSupported(ByVal context As ITypeDescriptorContext) As Boolean
                Return True
            End Function

            Public Overloads Overrides Function GetStandardValues(ByVal context As ITypeDescriptorContext) As StandardValuesCollection

                Return New StandardValuesCollection(pArr)
            End Function

            Public Overloads Overrides Function ConvertFrom(ByVal context As ITypeDescriptorContext, ByVal culture As System.Globalization.CultureInfo, ByVal value As Object) As Object

                ' A miss returns -1, which this table does not contain, so the grid would later
                ' show "-1".
                Dim retVal As Short = -1
                For i As Integer = _codes.GetLowerBound(0) To _codes.GetUpperBound(0)
                    If pArr(i) = CStr(value) Then
                        retVal = _codes(i)
                        Exit For
                    End If
                Next i

                Return retVal
            End Function

            Public Overloads Overrides Function ConvertTo(ByVal context As ITypeDescriptorContext, ByVal culture As System.Globalization.CultureInfo, ByVal value As Object, _
             ByVal destinationType As Type) As Object

                Dim retVal As String = ""
                Dim found As Boolean = False
                For i As Integer = _codes.GetLowerBound(0) To _codes.GetUpperBound(0)
                    If _codes(i).ToString = CStr(value) Then
                        retVal = pArr(i)
                        found = True
                        Exit For
                    End If
                Next i

                If Not found Then
                    retVal = CType(MyBase.ConvertTo(context, culture, value, destinationType), String)
                End If
                Return retVal
            End Function
        End Class
        ''' <summary>
        ''' Three modes for the destination height, codes 0 to 2: one absolute mode and two relative
        ''' to the highest or lowest point of the cut line.
        ''' </summary>
        Public Class DgmGradingDestHeightTypeConverter
            Inherits System.ComponentModel.StringConverter
            Dim _codes As Short() = {0, 1, 2}
            Dim pArr As String() = {"Absolut", "relativ vom höchsten Punkt der Schnittlinie", "relativ zum tiefsten Punkt der Schnittlinie"}

            Public Overloads Overrides Function GetStandardValuesSupported(ByVal context As ITypeDescriptorContext) As Boolean
                Return True
            End Function

            Public Overloads Overrides Function GetStandardValues(ByVal context As ITypeDescriptorContext) As StandardValuesCollection

                Return New StandardValuesCollection(pArr)
            End Function

            Public Overloads Overrides Function ConvertFrom(ByVal context As ITypeDescriptorContext, ByVal culture As System.Globalization.CultureInfo, ByVal value As Object) As Object

                ' The miss fallback -1 again lies outside the table.
                Dim retVal As Short = -1
                For i As Integer = _codes.GetLowerBound(0) To _codes.GetUpperBound(0)
                    If pArr(i) = CStr(value) Then
                        retVal = _codes(i)
                        Exit For
                    End If
                Next i

                Return retVal
            End Function

            Public Overloads Overrides Function ConvertTo(ByVal context As ITypeDescriptorContext, ByVal culture As System.Globalization.CultureInfo, ByVal value As Object, _
             ByVal destinationType As Type) As Object

                Dim retVal As String = ""
                Dim found As Boolean = False
                For i As Integer = _codes.GetLowerBound(0) To _codes.GetUpperBound(0)
                    If _codes(i).ToString = CStr(value) Then
                        retVal = pArr(i)
                        found = True
                        Exit For
                    End If
                Next i

                ' A stored -1 from a miss in ConvertFrom lands here and is shown as its plain
                ' text.
                If Not found Then
                    retVal = CType(MyBase.ConvertTo(context, culture, value, destinationType), String)
                End If
                Return retVal
            End Function
        End Class

#End Region

    End Class
    ''' <summary>
    ''' Holds the draw function and the OOCObjectDrawFuncPropA object read from it at construction,
    ''' plus three flags that only this object keeps. Every member is marked Browsable(False), so
    ''' only the properties that derived classes declare appear in the grid.
    ''' </summary>
    Public Class OOCObjectDrawFuncProps_Base0

        Private pDrawFunc As OOCConfigData.OOCObjectDrawFunc       'layer element's draw function
        ''' <summary>
        ''' Read once in New and cached. If DrawFunc.OOCDrawFuncPropsA is replaced later, this field
        ''' still refers to the earlier object.
        ''' </summary>
        Private pDrawFuncPropsA As OOCConfigData.OOCObjectDrawFuncPropA
        ''' <summary>
        ''' These flags are plain fields with no link to the draw function or its property object;
        ''' they start False and change only through their setters.
        ''' </summary>
        Private pIs3D As Boolean = False
        Private pIsForImport As Boolean = False
        Private pIsForExport As Boolean = False

        ''' <summary>
        ''' The constructor reads DrawFunc and never reassigns it. A DrawFunc of Nothing throws
        ''' NullReferenceException when OOCDrawFuncPropsA is read.
        ''' </summary>
        Public Sub New(ByRef DrawFunc As OOCConfigData.OOCObjectDrawFunc)
            pDrawFunc = DrawFunc
            pDrawFuncPropsA = DrawFunc.OOCDrawFuncPropsA
        End Sub
        ''' <summary>
        ''' Clears both references so this wrapper no longer holds the draw function or its property
        ''' object. Afterwards OOCDrawFuncPropsA returns Nothing, and any derived property that
        ''' reads through it throws.
        ''' </summary>
        Public Sub myFinalize()
            pDrawFuncPropsA = Nothing
            pDrawFunc = Nothing
        End Sub

        <Browsable(False)> _
        Public ReadOnly Property OOCDrawFuncPropsA() As OOCConfigData.OOCObjectDrawFuncPropA
            Get
                Return pDrawFuncPropsA
            End Get
        End Property

        ''' <summary>
        ''' Objekt wird 3D erzeugt oder nicht
        ''' </summary>
        <Browsable(False)> _
        Public Property Is3D() As Boolean
            Get
                Return pIs3D
            End Get
            Set(ByVal value As Boolean)
                pIs3D = value
            End Set
        End Property
        <Browsable(False)> _
        Public ReadOnly Property IsForExchange() As Boolean
            Get
                ' True when either flag is set. The Boolean Or evaluates both operands, which
                ' costs nothing here since both are fields.
                Return pIsForImport Or pIsForExport
            End Get
        End Property
        <Browsable(False)> _
        Public Property IsForImport() As Boolean
            Get
                Return pIsForImport
            End Get
            Set(ByVal value As Boolean)
                pIsForImport = value
            End Set
        End Property
        <Browsable(False)> _
        Public Property IsForExport() As Boolean
            Get
                Return pIsForExport
            End Get
            Set(ByVal value As Boolean)
                pIsForExport = value
            End Set
        End Property
    End Class


    ''' <summary>
    ''' Properties für die Darstellungssteurung der eigentlichen Linie und Zusatzsymbolik
    ''' </summary>
    Partial Public Class OOCObjectDrawFuncProps_Base
        Inherits OOCConfigData.OOCObjectDrawFuncProps_Base0
        ''' <summary>
        ''' Passes DrawFunc to Base0, which caches its OOCDrawFuncPropsA; every property below works
        ''' on that cached object.
        ''' </summary>
        Public Sub New(ByRef DrawFunc As OOCConfigData.OOCObjectDrawFunc)
            MyBase.New(DrawFunc)
        End Sub
        ''' <summary>
        ''' Declared Overloads with the same signature as Base0.myFinalize, so a call through a
        ''' variable of this type runs only this version. It finalizes the shared property object
        ''' and leaves Base0's two references set. A call through a Base0-typed variable runs
        ''' Base0's version instead.
        ''' </summary>
        Public Overloads Sub myFinalize()
            OOCDrawFuncPropsA.myFinalize()
        End Sub

#Region "Typ Eigenschaften"

        ''' <summary>
        ''' Read-only in the grid. It reaches the draw function through the property object's
        ''' OOCObjectDrawFunc member, because Base0's pDrawFunc field is private.
        ''' </summary>
        <Browsable(True), _
          DisplayName("Darstellungsreihenfolge"), _
          DefaultValue(""), _
          Description("Sortierungsstring für Darstellungsreihenfolge"), _
          Category("allgemein Element")> _
          Public ReadOnly Property DrawOrder() As String
            Get
                Return OOCDrawFuncPropsA.OOCObjectDrawFunc.DrawOrder
            End Get
        End Property

        ''' <summary>
        ''' Farbindex der Elemente
        ''' </summary>
        <Browsable(True), _
        DisplayName("Farbe")> _
        <DefaultValue(-1S), _
        Description("Farbe des Elements (AutoCAD-Farbindex, wenn -1 dann wird Truecolor, wenn 256 dann vonLayer übernommen)")> _
        <Category("allgemein Element")> _
        Public Property EntColor() As Short
            Get
                ' Straight pass-through: the grid edits the value on OOCObjectDrawFuncPropA
                ' directly, and nothing here checks the -1 or 256 meanings or any other range.
                Return OOCDrawFuncPropsA.EntColor
            End Get
            Set(ByVal value As Short)
                OOCDrawFuncPropsA.EntColor = value
            End Set
        End Property
        <Browsable(True), _
        DisplayName("Farbe_24")> _
        <DefaultValue(-1), _
        Description("Farbe des Elements (TrueColor, wenn -1 dann wird Layereinstellung übernommen)"), _
        Category("allgemein Element")> _
        Public Property EntTrueColor() As Color
            Get
                ' IIf returns Object and evaluates both branches, so the components are read and
                ' Color.FromArgb runs even when EntTrueColor is -1. Each component must then still
                ' lie in 0..255, or FromArgb throws. For -1, Nothing converts to the default
                ' Color, which is Color.Empty. A real color always comes back with alpha 255.
                Dim c As Color = IIf(OOCDrawFuncPropsA.EntTrueColor = -1, Nothing, Color.FromArgb(255, CInt(OOCDrawFuncPropsA.EntTrueColorR), CInt(OOCDrawFuncPropsA.EntTrueColorG), CInt(OOCDrawFuncPropsA.EntTrueColorB)))
                Return c
            End Get
            Set(ByVal value As Color)
                ' Packs the components as R * 65536 + G * 256 + B. For example, R=255, G=128, B=0
                ' gives 16711680 + 32768 = 16744448. The Byte components widen to Integer before
                ' multiplying, and the largest result, 16777215 for white, fits. Alpha is dropped.
                ' Color.Empty, which the getter gives for -1, stores -1 again.
                OOCDrawFuncPropsA.EntTrueColor = IIf(value.IsEmpty, -1, value.R * 256 * 256 + value.G * 256 + value.B)
            End Set
        End Property
        <Browsable(True), _
        DisplayName("Transparenz")> _
        <DefaultValue(256S), _
        Description("Transparenz des Elements (0-90, 256 / ab AutoCAD 2012)")> _
        <Category("allgemein Element")> _
        Public Property EntTransparency() As Short
            Get
                ' Passed through unchanged; the 0-90 and 256 values in the description are not
                ' enforced here.
                Return OOCDrawFuncPropsA.EntTransparency
            End Get
            Set(ByVal value As Short)
                ' Any Short, including a negative one, is written to the property object as given.
                OOCDrawFuncPropsA.EntTransparency = value
            End Set
        End Property
        ''' <summary>
        ''' Linientyp-Name der Elements
        ''' </summary>
        <Browsable(True), _
        DisplayName("LinienTyp")> _
        <DefaultValue(""), _
        Description("Linientyp-Name des Elements (muss in Zeichnung vorhanden sein)")> _
        <Category("allgemein Element")> _
        Public Property EntLineType() As String
            Get
                ' The name is stored as typed. Whether that line type exists in the drawing is not
                ' checked here, and an empty name passes through as well.
                Return OOCDrawFuncPropsA.EntLineType
            End Get
            Set(ByVal value As String)
                OOCDrawFuncPropsA.EntLineType = value
            End Set
        End Property


#End Region 'Typ Eigenschaften
    End Class

End Class
End Namespace
