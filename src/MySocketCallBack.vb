Imports TELTANORSystem.TELTANORNetBase

''' <summary>
''' The program's socket callback: caches the reply records and turns the framework's calls into
''' the events the Info classes wait on.
''' </summary>
Public Class MySocketCallBack
    Implements ISocketCallBack

    ''' <summary>
    ''' NO_CACHE ignores the records passed to ReceiveComplete, and CACHE_RECORDS appends them to
    ''' the list that Records returns.
    ''' </summary>
    Public Enum CACHING_MODE
        NO_CACHE = 0
        CACHE_RECORDS = 1
    End Enum

    ''' <summary>
    ''' Blocks build up across ReceiveComplete calls and are dropped only by ResetRecords, so it
    ''' must run before a new request or older blocks stay in Records.
    ''' </summary>
    Private ReadOnly _records As New List(Of String)

    Public Property Caching As CACHING_MODE = CACHING_MODE.NO_CACHE

    ''' <summary>
    ''' MH is ByRef in each event, so a change a handler makes to the header reaches whoever called
    ''' the interface method.
    ''' </summary>
    Public Event NotifyReceiveComplete(ByVal sender As Object, ByRef MH As TELTANORSocketProxy.MessageHeaderNET, ByVal strInfo As String, ByVal ServerReqStatus As TELTANORSocketProxy.ServerRequestStatus)
    Public Event NotifyReceiveStatus(ByVal sender As Object, ByRef MH As TELTANORSocketProxy.MessageHeaderNET, ByVal strInfo As String, ByVal ServerReqStatus As TELTANORSocketProxy.ServerRequestStatus)
    Public Event NotifyReceiveCheckCancel(ByVal sender As Object, ByRef MH As TELTANORSocketProxy.MessageHeaderNET, ByVal strInfo As String, ByVal ServerReqStatus As TELTANORSocketProxy.ServerRequestStatus)
    Public Event NotifyServerTimeout(ByVal sender As Object)
    Public Event NotifyProcessCommand(ByVal sender As Object, ByRef MH As TELTANORSocketProxy.MessageHeaderNET, ByVal strInfo As String, ByVal ServerReqStatus As TELTANORSocketProxy.ServerRequestStatus)

    Public Sub ResetRecords()
        _records.Clear()
    End Sub

    ''' <summary>The record blocks received since ResetRecords; element 0 is Nothing when none came.</summary>
    Public ReadOnly Property Records As String()
        Get
            ' Length is 1 both with no blocks and with exactly one, so callers must test element 0
            ' for Nothing rather than the length.
            If _records.Count = 0 Then Return New String() {Nothing}
            Return _records.ToArray
        End Get
    End Property

    Public Sub ReceiveComplete(ByRef MH As TELTANORSocketProxy.MessageHeaderNET, ByVal strInfo As String, ByVal records() As String, ByVal ServerReqStatus As TELTANORSocketProxy.ServerRequestStatus) Implements ISocketCallBack.ReceiveComplete
        ' Nothing elements are skipped, e.g. {"A", Nothing, "B"} adds two blocks. Caching happens
        ' before the event is raised, so NotifyReceiveComplete handlers already see these blocks
        ' in Records.
        If Caching = CACHING_MODE.CACHE_RECORDS AndAlso records IsNot Nothing Then
            _records.AddRange(records.Where(Function(r) r IsNot Nothing))
        End If
        RaiseEvent NotifyReceiveComplete(Me, MH, strInfo, ServerReqStatus)
    End Sub

    ''' <summary>
    ''' This and the remaining handlers only pass the framework's call on as an event, with this
    ''' object as sender. With no subscriber, the notice is dropped.
    ''' </summary>
    Public Sub ReceiveStatus(ByRef MH As TELTANORSocketProxy.MessageHeaderNET, ByVal strInfo As String, ByVal ServerReqStatus As TELTANORSocketProxy.ServerRequestStatus) Implements ISocketCallBack.ReceiveStatus
        RaiseEvent NotifyReceiveStatus(Me, MH, strInfo, ServerReqStatus)
    End Sub

    Public Sub ReceiveCheckCancel(ByRef MH As TELTANORSocketProxy.MessageHeaderNET, ByVal strInfo As String, ByVal ServerReqStatus As TELTANORSocketProxy.ServerRequestStatus) Implements ISocketCallBack.ReceiveCheckCancel
        RaiseEvent NotifyReceiveCheckCancel(Me, MH, strInfo, ServerReqStatus)
    End Sub

    ''' <summary>
    ''' A timeout carries no header or status, only the sender.
    ''' </summary>
    Public Sub ReceiveServerTimeout() Implements ISocketCallBack.ReceiveServerTimeout
        RaiseEvent NotifyServerTimeout(Me)
    End Sub

    Public Sub ReceiveProcessCommand(ByRef MH As TELTANORSocketProxy.MessageHeaderNET, ByVal strInfo As String, ByVal ServerReqStatus As TELTANORSocketProxy.ServerRequestStatus) Implements ISocketCallBack.ReceiveProcessCommand
        RaiseEvent NotifyProcessCommand(Me, MH, strInfo, ServerReqStatus)
    End Sub

End Class
