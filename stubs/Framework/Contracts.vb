' Stand-in for the maker's framework: the task and command packets, the socket proxy and the
' callback contracts through which the stand-in server answers the program.
Imports TELTANORSystem.ConstantsAndStructures.TELTANORDataStructures
Imports TELTANORSystem.StandIn

Namespace TELTANORSystem.ConstantsAndStructures.TELTANORDataStructures

    Public Structure ServerTaskInfo
        Public Task_App As String
        Public Task_Module As String
        Public Task_Task As String
    End Structure

    ''' <summary>One request for the server: group (Cmd), operation (ComCat), step (ComFunc), flag and data.</summary>
    Public Class ServerCommandInfo
        Public TaskInfo As ServerTaskInfo
        Public Cmd As String
        Public ComCat As String
        Public ComFunc As String
        Public Flag As String
        Public Data As String
        Public DbName As String
        Public TableName As String
        Public RecLen As Integer
        Public RecCount As Integer

        Public Sub New(ByVal task As ServerTaskInfo, ByVal cmd As String, ByVal comcat As String, ByVal comfunc As String, ByVal flag As String, ByVal data As String)
            Me.New(task, cmd, comcat, comfunc, flag, data, "", "", 0, 0)
        End Sub

        Public Sub New(ByVal task As ServerTaskInfo, ByVal cmd As String, ByVal comcat As String, ByVal comfunc As String, ByVal flag As String, ByVal data As String,
                       ByVal dbName As String, ByVal tableName As String, ByVal recLen As Integer, ByVal recCount As Integer)
            TaskInfo = task
            Me.Cmd = cmd
            Me.ComCat = comcat
            Me.ComFunc = comfunc
            Me.Flag = flag
            Me.Data = If(data, "")
            Me.DbName = dbName
            Me.TableName = tableName
            Me.RecLen = recLen
            Me.RecCount = recCount
        End Sub
    End Class

End Namespace

Namespace TELTANORSystem.TELTANORNetBase

    ''' <summary>What the socket proxy calls on the program's registered socket callback.</summary>
    Public Interface ISocketCallBack
        ''' <summary>A request has finished; records holds the reply's blocks of fixed-width records.</summary>
        Sub ReceiveComplete(ByRef MH As TELTANORSocketProxy.MessageHeaderNET, ByVal strInfo As String, ByVal records() As String, ByVal ServerReqStatus As TELTANORSocketProxy.ServerRequestStatus)
        Sub ReceiveStatus(ByRef MH As TELTANORSocketProxy.MessageHeaderNET, ByVal strInfo As String, ByVal ServerReqStatus As TELTANORSocketProxy.ServerRequestStatus)
        Sub ReceiveCheckCancel(ByRef MH As TELTANORSocketProxy.MessageHeaderNET, ByVal strInfo As String, ByVal ServerReqStatus As TELTANORSocketProxy.ServerRequestStatus)
        Sub ReceiveServerTimeout()
        Sub ReceiveProcessCommand(ByRef MH As TELTANORSocketProxy.MessageHeaderNET, ByVal strInfo As String, ByVal ServerReqStatus As TELTANORSocketProxy.ServerRequestStatus)
    End Interface

    ''' <summary>What the XDS proxy calls on the program's registered XDS callback.</summary>
    Public Interface IXDSCallBack
        Sub SettingsReceived(ByVal settingsEntry() As QSSXDSProxy.SettingsEntryNET)
        Sub MasterFilesReceived()
    End Interface

    ''' <summary>The client socket. SendCommand hands the request to the in-process stand-in server.</summary>
    Public Class TELTANORSocketProxy

        Public Structure MessageHeaderNET
            Public strCmd As String
            Public strComCat As String
            Public strComFunc As String
            Public strStatus As String
            Public strParm2_1 As String
            Public strParm6_1 As String
            Public strParm6_2 As String
        End Structure

        Public Enum ServerRequestStatus
            RequestComplete = 0
            RequestStatus = 1
            RequestCheckCancel = 2
            RequestError = 3
        End Enum

        Public Property TaskInfo As ServerTaskInfo

        ''' <summary>The record layout selector handed to the records' GetSize, AsString and FromString.</summary>
        Public ReadOnly Property ServerDataType As Integer
            Get
                Return 0
            End Get
        End Property

        Public Sub SendCommand(ByVal cmd As ServerCommandInfo)
            StandInServer.Instance.Receive(cmd)
        End Sub

    End Class

End Namespace
