' Stands in for the maker's tools library (TORTERIO.TORTERIOTools), which no registry serves:
' a property bag whose keys data binding and PropertyGrid see as properties.
Imports System.ComponentModel

Namespace TORTERIO.TORTERIOTools.TORTERIOTypeDescriptor

    <TypeDescriptionProvider(GetType(TORTERIOTypeDescProvider))>
    Public Class TORTERIOTypeDesc

        Private ReadOnly pValues As New Dictionary(Of String, Object)
        ''' <summary>Every key set on any bag of a class, so that the class lists them without an instance.</summary>
        Friend Shared ReadOnly KeysByType As New Dictionary(Of Type, List(Of String))

        Default Public Property Item(ByVal Key As String) As Object
            Get
                Dim vValue As Object = Nothing
                pValues.TryGetValue(Key, vValue)
                Return vValue
            End Get
            Set(ByVal Value As Object)
                pValues(Key) = Value
                SyncLock KeysByType
                    Dim vKeys As List(Of String) = Nothing
                    If Not KeysByType.TryGetValue(Me.GetType, vKeys) Then
                        vKeys = New List(Of String)
                        KeysByType.Add(Me.GetType, vKeys)
                    End If
                    If Not vKeys.Contains(Key) Then vKeys.Add(Key)
                End SyncLock
            End Set
        End Property

        Friend ReadOnly Property Keys As IEnumerable(Of String)
            Get
                Return pValues.Keys
            End Get
        End Property

        Public Sub Dispose()
            pValues.Clear()
        End Sub

    End Class

    ''' <summary>Adds one property per key to the class's own properties.</summary>
    Friend Class TORTERIOTypeDescProvider
        Inherits TypeDescriptionProvider

        Public Sub New()
            MyBase.New(TypeDescriptor.GetProvider(GetType(Object)))
        End Sub

        Public Overrides Function GetTypeDescriptor(objectType As Type, instance As Object) As ICustomTypeDescriptor
            Return New KeyTypeDescriptor(MyBase.GetTypeDescriptor(objectType, instance), objectType, TryCast(instance, TORTERIOTypeDesc))
        End Function

        Private Class KeyTypeDescriptor
            Inherits CustomTypeDescriptor

            Private ReadOnly pType As Type
            Private ReadOnly pInstance As TORTERIOTypeDesc

            Public Sub New(Parent As ICustomTypeDescriptor, ObjectType As Type, Instance As TORTERIOTypeDesc)
                MyBase.New(Parent)
                pType = ObjectType
                pInstance = Instance
            End Sub

            Public Overrides Function GetProperties() As PropertyDescriptorCollection
                Return AddKeys(MyBase.GetProperties())
            End Function

            Public Overrides Function GetProperties(attributes() As Attribute) As PropertyDescriptorCollection
                Return AddKeys(MyBase.GetProperties(attributes))
            End Function

            Private Function AddKeys(Props As PropertyDescriptorCollection) As PropertyDescriptorCollection
                Dim vList As New List(Of PropertyDescriptor)
                For Each vProp As PropertyDescriptor In Props
                    If vProp.Name <> "Item" Then vList.Add(vProp)
                Next
                Dim vKeys As New List(Of String)
                If pInstance IsNot Nothing Then
                    vKeys.AddRange(pInstance.Keys)
                Else
                    SyncLock TORTERIOTypeDesc.KeysByType
                        If TORTERIOTypeDesc.KeysByType.ContainsKey(pType) Then vKeys.AddRange(TORTERIOTypeDesc.KeysByType(pType))
                    End SyncLock
                End If
                For Each vKey As String In vKeys
                    If Props.Find(vKey, False) Is Nothing Then vList.Add(New KeyPropertyDescriptor(vKey, pType))
                Next
                Return New PropertyDescriptorCollection(vList.ToArray)
            End Function
        End Class

        Private Class KeyPropertyDescriptor
            Inherits PropertyDescriptor

            Private ReadOnly pComponentType As Type

            Public Sub New(Key As String, ComponentType As Type)
                MyBase.New(Key, Nothing)
                pComponentType = ComponentType
            End Sub

            Public Overrides ReadOnly Property ComponentType As Type
                Get
                    Return pComponentType
                End Get
            End Property

            Public Overrides ReadOnly Property IsReadOnly As Boolean
                Get
                    Return False
                End Get
            End Property

            Public Overrides ReadOnly Property PropertyType As Type
                Get
                    Return GetType(Object)
                End Get
            End Property

            Public Overrides Function GetValue(component As Object) As Object
                Return CType(component, TORTERIOTypeDesc)(Name)
            End Function

            Public Overrides Sub SetValue(component As Object, value As Object)
                CType(component, TORTERIOTypeDesc)(Name) = value
                OnValueChanged(component, EventArgs.Empty)
            End Sub

            Public Overrides Function CanResetValue(component As Object) As Boolean
                Return False
            End Function

            Public Overrides Sub ResetValue(component As Object)
            End Sub

            Public Overrides Function ShouldSerializeValue(component As Object) As Boolean
                Return False
            End Function
        End Class

    End Class

End Namespace
