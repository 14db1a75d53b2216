' Stands in for the maker's tools library (TORTERIO.TORTERIOTools), which no registry serves:
' one numbered message log for all message types.
Imports System.Windows.Forms

Namespace TORTERIO.TORTERIOTools

    Public Module TORTERIOMessaging

        Public Enum MsgTypes
            All = 0
            OocConfig
            Err
            ErrorMsg
            Warning
            Wrong_config
        End Enum

        Private Class Message
            Public ID As Long
            Public Text As String
            Public Source As String
            Public MsgType As MsgTypes
        End Class

        Private ReadOnly pMessages As New List(Of Message)

        ''' <summary>Logs a message; ErrorInfo is an Exception, the ErrObject or Nothing. Show displays it at once.</summary>
        Public Sub MessageAdd(ByVal Text As String, ByVal Source As String, Optional ByVal ErrorInfo As Object = Nothing,
                              Optional ByVal MsgType As MsgTypes = MsgTypes.Err, Optional ByVal Show As Boolean = False,
                              Optional ByVal Owner As IWin32Window = Nothing)
            Dim vMsg As New Message With {.Text = Text, .Source = Source, .MsgType = MsgType}
            If TypeOf ErrorInfo Is Exception Then
                vMsg.Text &= " (" & CType(ErrorInfo, Exception).Message & ")"
            ElseIf TypeOf ErrorInfo Is ErrObject AndAlso CType(ErrorInfo, ErrObject).Number <> 0 Then
                vMsg.Text &= " (" & CType(ErrorInfo, ErrObject).Description & ")"
            End If
            SyncLock pMessages
                vMsg.ID = pMessages.Count + 1
                pMessages.Add(vMsg)
            End SyncLock
            If Show Then MessagesShow(vMsg.ID - 1, MsgType, Owner)
        End Sub

        ''' <summary>MessageAdd without a source.</summary>
        Public Sub MessageAdd2(ByVal Text As String, Optional ByVal ErrorInfo As Object = Nothing,
                               Optional ByVal MsgType As MsgTypes = MsgTypes.Err, Optional ByVal Show As Boolean = False,
                               Optional ByVal Owner As IWin32Window = Nothing)
            MessageAdd(Text, "", ErrorInfo, MsgType, Show, Owner)
        End Sub

        ''' <summary>The ID of the newest message; all types share one log, so every type gives the same ID.</summary>
        Public Function MessagesLastID(Optional ByVal MsgType As MsgTypes = MsgTypes.All) As Long
            SyncLock pMessages
                Return pMessages.Count
            End SyncLock
        End Function

        ''' <summary>Whether an error message, not a warning, was logged after SinceID.</summary>
        Public Function MessagesErrOccured(ByVal SinceID As Long) As Boolean
            SyncLock pMessages
                Return pMessages.Exists(Function(m) m.ID > SinceID AndAlso m.MsgType <> MsgTypes.Warning)
            End SyncLock
        End Function

        ''' <summary>
        ''' Shows the messages of MsgType (All: every type) logged after SinceID in a dialog. The
        ''' callers' three further flags are all False and select nothing special here.
        ''' </summary>
        Public Sub MessagesShow(ByVal SinceID As Long, Optional ByVal MsgType As MsgTypes = MsgTypes.All,
                                Optional ByVal Owner As IWin32Window = Nothing, Optional ByVal Flag1 As Boolean = False,
                                Optional ByVal Flag2 As Boolean = False, Optional ByVal Flag3 As Boolean = False)
            Dim vText As New Text.StringBuilder
            SyncLock pMessages
                For Each vMsg As Message In pMessages
                    If vMsg.ID > SinceID AndAlso (MsgType = MsgTypes.All OrElse vMsg.MsgType = MsgType) Then
                        vText.AppendLine(vMsg.Text & If(String.IsNullOrEmpty(vMsg.Source), "", "  [" & vMsg.Source & "]"))
                    End If
                Next
            End SyncLock
            If vText.Length > 0 Then MessageBox.Show(Owner, vText.ToString, "Messages")
        End Sub

    End Module

End Namespace
