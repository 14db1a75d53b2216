' Stands in for the maker's tools library (TORTERIO.TORTERIOTools), which no registry serves:
' the meta layer that fills configuration classes from database rows.
Imports System.Globalization
Imports System.Reflection

Namespace TORTERIO.TORTERIOTools.TORTERIOMeta

    Public Class ConfigDB

        Private ReadOnly pDBConn_Meta As ISHDBObject
        ''' <summary>Per "DBName|ClassName": the property names and the columns they are read from.</summary>
        Private pMapping As Dictionary(Of String, List(Of KeyValuePair(Of String, String)))

        Public Sub New(ByVal DBConn_Meta As ISHDBObject)
            pDBConn_Meta = DBConn_Meta
        End Sub

        ''' <summary>
        ''' Sets each property that the meta database maps for DBName and ClassName from its column
        ''' in Row: a writable property of that name takes the value converted to its type, otherwise
        ''' a property bag takes it under that name. A DBNull leaves the default. DBConn is the
        ''' connection the row came from.
        ''' </summary>
        Public Sub PropertiesFillValues(ByVal DestClass As Object, ByVal DBName As String, ByVal ClassName As String,
                                        ByVal Row As DataRow, ByVal DBConn As ISHDBObject)
            Dim vMap As List(Of KeyValuePair(Of String, String)) = Nothing
            If Not Mapping.TryGetValue(DBName & "|" & ClassName, vMap) Then
                Throw New ArgumentException("No meta mapping for " & DBName & "/" & ClassName)
            End If
            For Each vPair As KeyValuePair(Of String, String) In vMap
                Dim vValue As Object = Row(vPair.Value)
                If vValue Is DBNull.Value Then Continue For
                Dim vProp As PropertyInfo = DestClass.GetType.GetProperty(vPair.Key, BindingFlags.Public Or BindingFlags.Instance, Nothing, Nothing, Type.EmptyTypes, Nothing)
                If vProp IsNot Nothing AndAlso vProp.CanWrite Then
                    vProp.SetValue(DestClass, Convert.ChangeType(vValue, vProp.PropertyType, CultureInfo.InvariantCulture), Nothing)
                ElseIf TypeOf DestClass Is TORTERIOTypeDescriptor.TORTERIOTypeDesc Then
                    CType(DestClass, TORTERIOTypeDescriptor.TORTERIOTypeDesc)(vPair.Key) = vValue
                Else
                    Throw New ArgumentException(ClassName & " has no writable property " & vPair.Key)
                End If
            Next
        End Sub

        Private ReadOnly Property Mapping As Dictionary(Of String, List(Of KeyValuePair(Of String, String)))
            Get
                If pMapping Is Nothing Then
                    Dim vMapping As New Dictionary(Of String, List(Of KeyValuePair(Of String, String)))(StringComparer.OrdinalIgnoreCase)
                    Dim vWasOpen As Boolean = (pDBConn_Meta.State = ConnectionState.Open)
                    If Not vWasOpen Then pDBConn_Meta.Open()
                    Try
                        Dim vCmd As New ISHDBObject.TORTERIODbCommand("SELECT DBName, ClassName, PropertyName, ColumnName FROM T_Meta_PropertyColumns ORDER BY Sort", pDBConn_Meta)
                        Using vReader As IDataReader = vCmd.ExecuteReader()
                            While vReader.Read()
                                Dim vKey As String = vReader.GetString(0) & "|" & vReader.GetString(1)
                                If Not vMapping.ContainsKey(vKey) Then vMapping.Add(vKey, New List(Of KeyValuePair(Of String, String)))
                                vMapping(vKey).Add(New KeyValuePair(Of String, String)(vReader.GetString(2), vReader.GetString(3)))
                            End While
                        End Using
                        vCmd.Dispose()
                    Finally
                        If Not vWasOpen Then pDBConn_Meta.Close()
                    End Try
                    pMapping = vMapping
                End If
                Return pMapping
            End Get
        End Property

    End Class

End Namespace
