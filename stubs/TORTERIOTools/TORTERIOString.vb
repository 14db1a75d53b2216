' Stands in for the maker's tools library (TORTERIO.TORTERIOTools), which no registry serves.

Namespace TORTERIO.TORTERIOTools

    Public Class TORTERIOString

        ''' <summary>The Index-th part (from 0) of Text split at Separator; -1 gives the last part.</summary>
        Public Shared Function TORTERIO_StringPart(ByVal Text As String, ByVal Index As Integer, ByVal Separator As String) As String
            Dim vParts() As String = Split(Text, Separator)
            If Index < 0 Then Index += vParts.Length
            If Index < 0 OrElse Index >= vParts.Length Then Return ""
            Return vParts(Index)
        End Function

    End Class

End Namespace
