' Nested configuration classes of OOCConfigData that wrap database rows as type-descriptor objects
' and give them to grid and tree views. Each definition or attribute class keeps its ConfigDB, its
' owner and its row, and fills its own property values in its constructor through the shared
' FillFromRow helper. OOCGridLine builds a two-level grid: a header line for an object, with
' detail lines that group draw functions by definition and draw order. Some classes build a
' TreeNode tagged with themselves through CreateNode, and Node and Nodes return Nothing until that
' call succeeds. myFinalize releases the references and disposes the base descriptor, so it must
' be the last call made on an instance.
Option Explicit On
Option Strict On
Option Compare Binary


Imports System.Drawing
Imports TORTERIO.TORTERIOTools
Imports TORTERIO.TORTERIOTools.TORTERIOTypeDescriptor
Imports TORTERIO.TORTERIOTools.TORTERIOMeta
Imports TORTERIO.TORTERIOTools.TORTERIOMessaging

Namespace OOCConfig

    ''' <summary>
    ''' holds the OOC Configuration Data
    ''' </summary>
    ''' <remarks></remarks>
    <CLSCompliant(True)> _
    Partial Public Class OOCConfigData

#Region "public classes"

        ''' <summary>
        ''' Fills a definition or attribute from its row, as OOCBaseClass.myNew does; a failure is
        ''' logged and the object stays as far as it was filled.
        ''' </summary>
        Private Shared Sub FillFromRow(ByVal DestClass As Object, ByVal ClassName As String, ByVal MetaConfig As ConfigDB, ByVal OOCConfigData As OOCConfigData, ByVal Row As System.Data.DataRow)
            Try
                ' Values are looked up under the fixed "OOCConfig" group and the class name each
                ' constructor passes, using the owner's DBConn_Config connection. If OOCConfigData
                ' is Nothing, reading that connection throws, and the error goes to the logged
                ' path below.
                MetaConfig.PropertiesFillValues(DestClass, "OOCConfig", ClassName, Row, OOCConfigData.DBConn_Config)
            Catch ex As Exception
                ' The source name is built from the runtime type, so each nested class that calls
                ' this helper logs under its own class name.
                MessageAdd("Error creating " & ClassName, "TORTERIO.OOC.OOCConfigData." & DestClass.GetType.Name & ".New", ex, MsgTypes.OocConfig, False, Nothing)
            End Try
        End Sub

        Partial Public Class OOCGridLine
            Inherits TORTERIO.TORTERIOTools.TORTERIOTypeDescriptor.TORTERIOTypeDesc

            ''' <summary>
            ''' The owning configuration, passed on to every detail line that DrawFuncAdd creates.
            ''' </summary>
            Private pOOCConfigData As OOCConfigData
            Private pOOCObject As OOCConfigData.OOCObject
            Private pOOCDefDrawFunc As OOCConfigData.OOCDefDrawFunc
            ''' <summary>The detail lines that DrawFuncAdd created below this line.</summary>
            Private pDetailLineColl As New Collection
            ''' <summary>
            ''' Starts True, so a new header line shows "-" until GridDetailStatusInvert is first
            ''' called.
            ''' </summary>
            Private pDetailsStatus As Boolean = True
            ''' <summary>
            ''' Compared by exact string equality in DrawFuncAdd when deciding whether a draw
            ''' function can join an existing detail line.
            ''' </summary>
            Private pDrawOrder As String = ""

            ''' <summary>
            ''' A line built without a definition draw function counts as a header (see IsHeader),
            ''' and a header's detail lines go in pDetailLineColl.
            ''' </summary>
            Public Sub New(ByRef OOCConfigData As OOCConfigData)
                Me.pOOCConfigData = OOCConfigData
            End Sub

            Public Sub New(ByRef OOCConfigData As OOCConfigData, ByRef OOCObject As OOCConfigData.OOCObject)
                Me.New(OOCConfigData)
                Me.pOOCObject = OOCObject
            End Sub

            Public Sub New(ByRef OOCConfigData As OOCConfigData, ByRef OOCObject As OOCConfigData.OOCObject, ByRef OOCDefDrawFunc As OOCConfigData.OOCDefDrawFunc)
                Me.New(OOCConfigData, OOCObject)
                Me.pOOCDefDrawFunc = OOCDefDrawFunc
            End Sub


            ''' <summary>
            ''' Empties and drops the detail collection before the references are released, so any
            ''' later DrawFuncAdd call on this line would fail. The detail lines are not finalized
            ''' here.
            ''' </summary>
            Public Sub myFinalize()

                Me.pDetailLineColl.Clear()
                Me.pDetailLineColl = Nothing

                Me.pOOCDefDrawFunc = Nothing
                Me.pOOCObject = Nothing
                Me.pOOCConfigData = Nothing
                MyBase.Dispose()

            End Sub

            ''' <summary>
            ''' Puts a draw function into the first detail line with the same definition ID and draw
            ''' order whose slot for its display representation is still empty, or else into a new
            ''' line. Example: functions with DefDrawFuncVID 5 and DrawOrder "1" for representations
            ''' 2 then 3 share one line (slots DispRepName_2 and DispRepName_3). A second function
            ''' for representation 2 finds that slot taken and gets a new line.
            ''' </summary>
            Public Function DrawFuncAdd(ByRef OOCDrawFunc As OOCObjectDrawFunc) As OOCGridLine
                Dim vOOCGridLine As OOCGridLine = Nothing
                Dim vCreate As Boolean = True

                If Me.pDetailLineColl.Count > 0 Then
                    For Each vExistingLine As OOCGridLine In Me.pDetailLineColl
                        ' Header lines have no definition draw function, so reading its "ID" would
                        ' fail; they are skipped.
                        If vExistingLine.IsHeader = False Then
                            If CInt(vExistingLine.OOCDefDrawFunc("ID")) = OOCDrawFunc.DefDrawFuncVID Then
                                If vExistingLine.DrawOrderStr = OOCDrawFunc.DrawOrder Then
                                    ' Only an empty slot is filled. A slot that is already filled
                                    ' is never overwritten, and the search goes on to later lines.
                                    If vExistingLine("DispRepName_" & OOCDrawFunc.DispReprVID.ToString & "Obj") Is Nothing Then
                                        vExistingLine("DispRepName_" & OOCDrawFunc.DispReprVID.ToString & "Obj") = OOCDrawFunc
                                        vExistingLine("DispRepName_" & OOCDrawFunc.DispReprVID.ToString & "Txt") = OOCDrawFunc.GridTxt
                                        vCreate = False
                                        Exit For
                                    End If
                                End If
                            End If
                        End If
                    Next
                End If

                If vCreate = True Then
                    ' The new line takes its object and definition from the draw function, so it
                    ' is a detail line unless that definition is Nothing.
                    vOOCGridLine = New OOCConfigData.OOCGridLine(Me.pOOCConfigData, OOCDrawFunc.OOCObject, OOCDrawFunc.OOCDefDrawFunc)
                    vOOCGridLine("DispRepName_" & OOCDrawFunc.DispReprVID.ToString & "Obj") = OOCDrawFunc
                    vOOCGridLine("DispRepName_" & OOCDrawFunc.DispReprVID.ToString & "Txt") = OOCDrawFunc.GridTxt
                    vOOCGridLine.DrawOrderStr = OOCDrawFunc.DrawOrder

                    Me.pDetailLineColl.Add(vOOCGridLine)
                End If

                ' Nothing when the function was merged into an existing line; callers get a line
                ' back only when a new row was added.
                Return vOOCGridLine
            End Function

            ''' <summary>
            ''' The only mark of a header: whether the line was built without a definition draw
            ''' function.
            ''' </summary>
            Public ReadOnly Property IsHeader As Boolean
                Get
                    Return Me.pOOCDefDrawFunc Is Nothing
                End Get
            End Property

            Public ReadOnly Property OOCObject As OOCConfigData.OOCObject
                Get
                    Return Me.pOOCObject
                End Get
            End Property
            Public ReadOnly Property OOCDefDrawFunc As OOCConfigData.OOCDefDrawFunc
                Get
                    Return Me.pOOCDefDrawFunc
                End Get
            End Property
            Public Property DrawOrderStr As String
                Get
                    Return Me.pDrawOrder
                End Get
                Set(value As String)
                    Me.pDrawOrder = value
                End Set
            End Property
            ''' <summary>
            ''' Headers return "-" while pDetailsStatus is True and "+" after an odd number of
            ''' inversions; detail lines always return an empty string.
            ''' </summary>
            Public ReadOnly Property GridDetailStatusStr As String
                Get
                    If Me.pOOCDefDrawFunc Is Nothing Then
                        If Me.pDetailsStatus = True Then
                            Return "-"
                        Else
                            Return "+"
                        End If

                    End If

                    Return ""
                End Get
            End Property

            ''' <summary>
            ''' Headers show the object's Name. Detail lines show the definition's "Name" field,
            ''' read through the descriptor's string indexer.
            ''' </summary>
            Public ReadOnly Property GridObjName As String
                Get
                    If Me.pOOCDefDrawFunc Is Nothing Then
                        Return Me.pOOCObject.Name
                    Else
                        Return Me.pOOCDefDrawFunc("Name").ToString
                    End If
                End Get
            End Property

            ''' <summary>
            ''' Only flips the flag. The header's displayed sign changes on the next
            ''' GridDetailStatusStr read, and detail lines are not touched here.
            ''' </summary>
            Public Sub GridDetailStatusInvert()
                Me.pDetailsStatus = Not Me.pDetailsStatus
            End Sub

        End Class


        ''' <summary>
        ''' holds the OOC Object Attribute information
        ''' </summary>
        ''' <remarks></remarks>
        Partial Public Class OOCObjectAttribute
            Inherits TORTERIO.TORTERIOTools.TORTERIOTypeDescriptor.TORTERIOTypeDesc

            ''' <summary>
            ''' Set only by CreateNode, and reset to Nothing when node creation fails.
            ''' </summary>
            Private pNode As TreeNode
            Private pRow As System.Data.DataRow
            Private pMetaConfig As ConfigDB
            Private pOOCObject As OOCConfigData.OOCObject

            ''' <summary>
            ''' Leaves every reference Nothing and fills no values, so MetaConfig, OOCObject and Row
            ''' all return Nothing.
            ''' </summary>
            Public Sub New()
            End Sub

            ''' <summary>
            ''' OOCObject must not be Nothing, because the row is filled through that object's
            ''' OOCConfigData.
            ''' </summary>
            Public Sub New(ByRef MetaConfig As ConfigDB, ByRef OOCObject As OOCConfigData.OOCObject, ByVal Row As System.Data.DataRow)
                Me.pMetaConfig = MetaConfig
                Me.pOOCObject = OOCObject
                Me.pRow = Row
                FillFromRow(Me, "OOCObject_Attribute", MetaConfig, OOCObject.OOCConfigData, Row)
            End Sub


            ''' <summary>
            ''' Errors from clearing or disposing are ignored, and On Error GoTo 0 turns normal
            ''' error raising back on before returning.
            ''' </summary>
            Public Sub myFinalize()
                On Error Resume Next

                Me.pNode = Nothing
                Me.pRow = Nothing
                Me.pMetaConfig = Nothing
                Me.pOOCObject = Nothing
                MyBase.Dispose()
                On Error GoTo 0
            End Sub

            Public ReadOnly Property MetaConfig As ConfigDB
                Get
                    Return Me.pMetaConfig
                End Get
            End Property
            Public ReadOnly Property OOCObject As OOCConfigData.OOCObject
                Get
                    Return Me.pOOCObject
                End Get
            End Property

            Public ReadOnly Property Node As TreeNode
                Get
                    Return Me.pNode
                End Get
            End Property


            ''' <summary>
            ''' Nothing until CreateNode has succeeded, so callers must check the result before
            ''' adding children.
            ''' </summary>
            Public ReadOnly Property Nodes As TreeNodeCollection
                Get
                    If Me.pNode Is Nothing Then Return Nothing
                    Return Me.pNode.Nodes
                End Get
            End Property
            Public ReadOnly Property Row As System.Data.DataRow
                Get
                    Return Me.pRow
                End Get
            End Property

            ''' <summary>
            ''' Errors are caught inline through Err rather than thrown. A failed label read is
            ''' logged and leaves no node.
            ''' </summary>
            Public Sub CreateNode(ByRef Nodes As TreeNodeCollection)


                On Error Resume Next


                ' A repeated call builds a fresh node. The previous node is only dereferenced here
                ' and is not taken out of the collection it was added to.
                If Me.pNode Is Nothing = False Then
                    Me.pNode = Nothing
                End If

                Me.pNode = New TreeNode(Me("Name").ToString)
                ' Err is set if reading the "Name" field or its ToString failed. In that case the
                ' constructor did not run, and pNode stays Nothing from the step above.
                If Err.Number <> 0 Then
                    Me.pNode = Nothing
                    Call MessageAdd("Failed to add node", "TORTERIO.OOC.OOCConfigData.OOCObjectAttribute.CreateNode", Err, MsgTypes.ErrorMsg, False, Nothing)
                Else
                    ' The tag points back at this attribute, so tree event handlers can reach it
                    ' from the selected node.
                    Me.pNode.Tag = Me
                    Nodes.Add(Me.pNode)
                End If
                On Error GoTo 0
            End Sub


        End Class
        ''' <summary>
        ''' holds the OOC Object ThemeType information
        ''' </summary>
        ''' <remarks></remarks>
        Partial Public Class OOCDefThemeType
            Inherits TORTERIO.TORTERIOTools.TORTERIOTypeDescriptor.TORTERIOTypeDesc

            Private pNode As TreeNode
            Private pRow As System.Data.DataRow
            Private pMetaConfig As ConfigDB
            Private pOOCConfigData As OOCConfigData

            ''' <summary>
            ''' Fills values under the "OOCDef_ThemeType" key. A failed fill is logged and leaves
            ''' the object partly filled rather than throwing.
            ''' </summary>
            Public Sub New(ByRef MetaConfig As ConfigDB, ByRef OOCConfigData As OOCConfigData, ByVal Row As System.Data.DataRow)
                Me.pMetaConfig = MetaConfig
                Me.pOOCConfigData = OOCConfigData
                Me.pRow = Row
                FillFromRow(Me, "OOCDef_ThemeType", MetaConfig, OOCConfigData, Row)
            End Sub

            Public Sub myFinalize()
                On Error Resume Next

                Me.pNode = Nothing
                Me.pRow = Nothing

                Me.pMetaConfig = Nothing

                Me.pOOCConfigData = Nothing

                MyBase.Dispose()
                On Error GoTo 0
            End Sub

            Public ReadOnly Property MetaConfig As ConfigDB
                Get
                    Return Me.pMetaConfig
                End Get
            End Property

            Public ReadOnly Property OOCConfigData As OOCConfigData
                Get
                    Return Me.pOOCConfigData
                End Get
            End Property

            Public ReadOnly Property Node As TreeNode
                Get
                    Return Me.pNode
                End Get
            End Property

            ''' <summary>
            ''' Returns Nothing while pNode is unset.
            ''' </summary>
            Public ReadOnly Property Nodes As TreeNodeCollection
                Get
                    If Me.pNode Is Nothing Then Return Nothing
                    Return Me.pNode.Nodes
                End Get
            End Property

            Public ReadOnly Property Row As System.Data.DataRow
                Get
                    Return Me.pRow
                End Get
            End Property

        End Class

        ''' <summary>
        ''' holds the OOC DefDrawFunc information
        ''' </summary>
        ''' <remarks></remarks>
        Partial Public Class OOCDefDrawFunc
            Inherits TORTERIO.TORTERIOTools.TORTERIOTypeDescriptor.TORTERIOTypeDesc

            Private pNode As TreeNode
            Private pRow As System.Data.DataRow
            Private pMetaConfig As ConfigDB
            Private pOOCConfigData As OOCConfigData

            ''' <summary>
            ''' Fills values under the "OOCDef_DrawFunction" key. OOCGridLine later reads this
            ''' object's "ID" and "Name" fields through the indexer.
            ''' </summary>
            Public Sub New(ByRef MetaConfig As ConfigDB, ByRef OOCConfigData As OOCConfigData, ByVal Row As System.Data.DataRow)
                Me.pMetaConfig = MetaConfig
                Me.pOOCConfigData = OOCConfigData
                Me.pRow = Row
                FillFromRow(Me, "OOCDef_DrawFunction", MetaConfig, OOCConfigData, Row)
            End Sub

            ''' <summary>
            ''' The same teardown as the other definitions: it drops the node, row, ConfigDB and
            ''' owner, then disposes the base with errors ignored.
            ''' </summary>
            Public Sub myFinalize()
                On Error Resume Next

                Me.pNode = Nothing
                Me.pRow = Nothing

                Me.pMetaConfig = Nothing

                Me.pOOCConfigData = Nothing

                MyBase.Dispose()
                On Error GoTo 0
            End Sub

            Public ReadOnly Property MetaConfig As ConfigDB
                Get
                    Return Me.pMetaConfig
                End Get
            End Property

            Public ReadOnly Property OOCConfigData As OOCConfigData
                Get
                    Return Me.pOOCConfigData
                End Get
            End Property

            Public ReadOnly Property Node As TreeNode
                Get
                    Return Me.pNode
                End Get
            End Property

            Public ReadOnly Property Nodes As TreeNodeCollection
                Get
                    If Me.pNode Is Nothing Then Return Nothing
                    Return Me.pNode.Nodes
                End Get
            End Property

            Public ReadOnly Property Row As System.Data.DataRow
                Get
                    Return Me.pRow
                End Get
            End Property

        End Class

        ''' <summary>
        ''' Holds the DefDrawProp Information
        ''' </summary>
        ''' <remarks></remarks>
        Partial Public Class OOCDefDrawProp
            Inherits TORTERIO.TORTERIOTools.TORTERIOTypeDescriptor.TORTERIOTypeDesc

            Private pNode As TreeNode
            Private pRow As System.Data.DataRow
            Private pMetaConfig As ConfigDB
            Private pOOCConfigData As OOCConfigData

            ''' <summary>
            ''' Fills values under the "OOCDef_DrawProperty" key. A failed fill is logged, and
            ''' construction still finishes.
            ''' </summary>
            Public Sub New(ByRef MetaConfig As ConfigDB, ByRef OOCConfigData As OOCConfigData, ByVal Row As System.Data.DataRow)
                Me.pMetaConfig = MetaConfig
                Me.pOOCConfigData = OOCConfigData
                Me.pRow = Row
                FillFromRow(Me, "OOCDef_DrawProperty", MetaConfig, OOCConfigData, Row)
            End Sub

            Public Sub myFinalize()
                On Error Resume Next

                Me.pNode = Nothing
                Me.pRow = Nothing

                Me.pMetaConfig = Nothing

                Me.pOOCConfigData = Nothing

                MyBase.Dispose()
                On Error GoTo 0
            End Sub

            Public ReadOnly Property MetaConfig As ConfigDB
                Get
                    Return Me.pMetaConfig
                End Get
            End Property

            Public ReadOnly Property OOCConfigData As OOCConfigData
                Get
                    Return Me.pOOCConfigData
                End Get
            End Property

            Public ReadOnly Property Node As TreeNode
                Get
                    Return Me.pNode
                End Get
            End Property

            Public ReadOnly Property Nodes As TreeNodeCollection
                Get
                    If Me.pNode Is Nothing Then Return Nothing
                    Return Me.pNode.Nodes
                End Get
            End Property

            Public ReadOnly Property Row As System.Data.DataRow
                Get
                    Return Me.pRow
                End Get
            End Property

        End Class


        ''' <summary>
        ''' holds the display scale information
        ''' </summary>
        ''' <remarks></remarks>
        Partial Public Class OOCDispScale
            Inherits TORTERIO.TORTERIOTools.TORTERIOTypeDescriptor.TORTERIOTypeDesc

            Private pNode As TreeNode
            Private pRow As System.Data.DataRow
            Private pMetaConfig As ConfigDB
            Private pOOCConfigData As OOCConfigData

            ''' <summary>
            ''' Fills values under the "OOCDisplayScale" key. The "DispScale" field filled here
            ''' becomes the tree node label.
            ''' </summary>
            Public Sub New(ByRef MetaConfig As ConfigDB, ByRef OOCConfigData As OOCConfigData, ByVal Row As System.Data.DataRow)
                Me.pMetaConfig = MetaConfig
                Me.pOOCConfigData = OOCConfigData
                Me.pRow = Row
                FillFromRow(Me, "OOCDisplayScale", MetaConfig, OOCConfigData, Row)
            End Sub

            Public Sub myFinalize()
                On Error Resume Next

                Me.pNode = Nothing
                Me.pRow = Nothing

                Me.pMetaConfig = Nothing

                Me.pOOCConfigData = Nothing

                MyBase.Dispose()
                On Error GoTo 0
            End Sub

            Public ReadOnly Property MetaConfig As ConfigDB
                Get
                    Return Me.pMetaConfig
                End Get
            End Property

            Public ReadOnly Property OOCConfigData As OOCConfigData
                Get
                    Return Me.pOOCConfigData
                End Get
            End Property

            Public ReadOnly Property Node As TreeNode
                Get
                    Return Me.pNode
                End Get
            End Property

            Public ReadOnly Property Nodes As TreeNodeCollection
                Get
                    If Me.pNode Is Nothing Then Return Nothing
                    Return Me.pNode.Nodes
                End Get
            End Property
            Public ReadOnly Property Row As System.Data.DataRow
                Get
                    Return Me.pRow
                End Get
            End Property

            ''' <summary>
            ''' Works like OOCObjectAttribute.CreateNode, but also returns the node. A repeated call
            ''' replaces pNode without taking the old node out of its collection.
            ''' </summary>
            Public Function CreateNode(ByRef Nodes As TreeNodeCollection) As TreeNode
                On Error Resume Next


                If Me.pNode Is Nothing = False Then
                    Me.pNode = Nothing
                End If

                ' The node is labelled with the "DispScale" field. A missing or null value is logged
                ' and leaves pNode Nothing.
                Me.pNode = New TreeNode(Me("DispScale").ToString)
                If Err.Number <> 0 Then
                    Me.pNode = Nothing
                    Call MessageAdd("Failed to add node", "TORTERIO.OOC.OOCConfigData.OOCTheme.CreateNode", Err, MsgTypes.ErrorMsg, False, Nothing)
                Else
                    Me.pNode.Tag = Me
                    Nodes.Add(Me.pNode)
                End If
                On Error GoTo 0
                ' Nothing when node creation failed, so the result must be checked before it is
                ' used.
                Return Me.pNode
            End Function
        End Class


#End Region

    End Class


End Namespace
