' Stand-in for the absent TELTANORSystem framework: the client socket and its callback objects.
' Requests go to the in-process server stand-in (StandInServer); replies are posted to the UI
' thread's message queue and raised there, as a socket reply would arrive.
Imports TELTANORSystem.ConstantsAndStructures.TELTANORDataStructures

Namespace TELTANORNetBase

    Public Class TELTANORSocketProxy

        Public Structure MessageHeaderNET
            Public strTask_App, strTask_Module, strTask_Task, strCmd, strOption, strStatus, strRec_Size As String
        End Structure

        Public Enum ServerRequestStatus
            Completed
            Failed
        End Enum

        Public Property ServerDataType As String = StandInServer.Setting("SERVERDATATYPE", "IBM")
        Public Property TaskInfo As ServerTaskInfo

        Public Sub SendCommand(ByVal sci As ServerCommandInfo)
            SendCommand(sci.TaskInfo, sci)
        End Sub

        ''' <summary>Sends one request; unless the callback's SuppressStatus asks for quiet (it holds for this request only), its progress is reported to the status callback.</summary>
        Public Sub SendCommand(ByVal sti As ServerTaskInfo, ByVal sci As ServerCommandInfo)
            Dim packets As List(Of StandInServer.Reply) = StandInServer.Handle(sti, sci, ServerDataType)
            Dim cb As MySocketCallBack = TELTANORGlobal._SocketCallBack
            Dim status As MyServerStatusCallBack = If(cb.SuppressStatus, Nothing, TELTANORGlobal._StatusCallBack)
            cb.SuppressStatus = False
            If status IsNot Nothing Then status.Report(0, "Request sent to " & Trim(sti.Task_Module))
            StandInServer.Post(Sub() cb.Deliver(Me, sti, sci, packets, status))
        End Sub

    End Class

    Public Class MySocketCallBack

        Public Enum CACHING_MODE
            NO_CACHING
            CACHE_RECORDS
        End Enum

        Public Event NotifyReceiveComplete(ByVal sender As Object, ByRef MH As TELTANORSocketProxy.MessageHeaderNET, ByVal strInfo As String, ByVal ServerReqStatus As TELTANORSocketProxy.ServerRequestStatus)
        Public Event NotifyProcessCommand(ByVal sender As Object, ByRef MH As TELTANORSocketProxy.MessageHeaderNET, ByVal strInfo As String, ByVal ServerReqStatus As TELTANORSocketProxy.ServerRequestStatus)
        Public Event NotifyServerTimeout(ByVal sender As Object)

        Private _records As New List(Of String)
        Public Property Caching As CACHING_MODE
        Public Property SuppressStatus As Boolean

        Public ReadOnly Property Records As String()
            Get
                If _records.Count = 0 Then Return New String() {Nothing}
                Return _records.ToArray
            End Get
        End Property

        Public Sub ResetRecords()
            _records.Clear()
        End Sub

        ''' <summary>Raises the reply packets of one request: a timeout when the server gave none.</summary>
        Friend Sub Deliver(ByVal proxy As TELTANORSocketProxy, ByVal sti As ServerTaskInfo, ByVal sci As ServerCommandInfo, ByVal packets As List(Of StandInServer.Reply), ByVal status As MyServerStatusCallBack)
            If packets Is Nothing Then
                RaiseEvent NotifyServerTimeout(proxy)
                If status IsNot Nothing Then status.Report(100, "No reply")
                Return
            End If
            For i As Integer = 0 To packets.Count - 1
                Dim p As StandInServer.Reply = packets(i)
                Dim MH As New TELTANORSocketProxy.MessageHeaderNET With {.strTask_App = sti.Task_App, .strTask_Module = sti.Task_Module, .strTask_Task = sti.Task_Task,
                    .strCmd = If(p.Cmd, sci.Command), .strOption = If(p.CmdOption, sci.CommandOption), .strStatus = p.Status, .strRec_Size = CStr(Math.Max(p.RecSize, 1))}
                If Caching = CACHING_MODE.CACHE_RECORDS Then
                    If p.Records IsNot Nothing Then _records.AddRange(p.Records)
                    RaiseEvent NotifyReceiveComplete(proxy, MH, p.Info, TELTANORSocketProxy.ServerRequestStatus.Completed)
                Else
                    RaiseEvent NotifyProcessCommand(proxy, MH, p.Info, TELTANORSocketProxy.ServerRequestStatus.Completed)
                End If
                If status IsNot Nothing Then status.Report((i + 1) * 100 \ packets.Count, "Received reply " & (i + 1) & " of " & packets.Count)
            Next
        End Sub

    End Class

    Public Class MyXDSCallBack
        Public Event DoneGettingSettings(ByVal sender As Object, ByVal settingsEntry() As QSSXDSProxy.SettingsEntryNET)
        Public Event DoneGettingMF(ByVal sender As Object)

        Friend Sub RaiseDoneGettingSettings(ByVal entries() As QSSXDSProxy.SettingsEntryNET)
            RaiseEvent DoneGettingSettings(Me, entries)
        End Sub

        Friend Sub RaiseDoneGettingMF()
            RaiseEvent DoneGettingMF(Me)
        End Sub
    End Class

    Public Class MyServerTimerCallBack
    End Class

    Public Class MyServerStatusCallBack
        Public Event StartProgress(ByVal sender As Object)
        Public Event Progress(ByVal sender As Object, ByVal progress As Integer, ByVal msg As String)
        Public Event CloseProgress(ByVal sender As Object)

        ''' <summary>Reports the progress of a server conversation: 0 starts, 100 closes.</summary>
        Friend Sub Report(ByVal percent As Integer, ByVal msg As String)
            If percent <= 0 Then RaiseEvent StartProgress(Me)
            RaiseEvent Progress(Me, Math.Min(Math.Max(percent, 0), 100), msg)
            If percent >= 100 Then RaiseEvent CloseProgress(Me)
        End Sub
    End Class

End Namespace
