' Stand-in for the maker's application server. It runs in the program's own process behind
' TELTANORSocketProxy.SendCommand, keeps its tables as text files in DataFolder (DataStore.vb)
' and answers through the registered ISocketCallBack.
'
' Replies are posted through the WinForms synchronization context captured when the command
' arrives, so they reach the program on the UI thread after SendCommand has returned. Without
' such a context (a console or a test thread) they are queued and delivered, in order, when the
' outermost Receive call finishes.
'
' Completion rule: exactly one ReceiveComplete per search (F=00) and per 01..02..03 sequence, on
' the 03; none for 01, 02 or 07. A 03 with no 01 before it (import save with no rows) is still
' answered. Records go with the completion as blocks of whole fixed-width records (at most 7600
' characters each); an empty result is an array whose element 0 is Nothing.
'
' Tables (one record a line, in the record's AsString layout, or the plain layouts below):
'   districts     GLDSYS.DISTRICT          cssf_option  GLDSYS.CSSF_OPTION
'   glchart       GLDSYS.ACCOUNT           accounts     BDEVOL.D_ACCOUNT
'   budget        BDEVOL.D_BUDGET          models       BDEVOL.D_MDL_CONTROL
'   ba_lines      BDEVOL.D_BUDGET_ACTION   ben_row_amt  BDEVOL.D_BEN_ROW_AMT
'   ba_headers    DiNo 2, YrNo 2, Model 2, No 6, Desc 30, Date 8 (yyyyMMdd)           = 50
'   ben_acct_col  DiNo 2, YrNo 2, Column 2, Acctclass 50                              = 56
'   ben_obj_row   DiNo 2, YrNo 2, Row 2, Name 16, Object 8, Mask 8                    = 38
'   options       DiNo 2, BA auto-number flag 1 (Y/N), next BA number 6 (000001..)    = 9
Imports System.Threading
Imports TELTANORSystem.ConstantsAndStructures.TELTANORDataStructures
Imports TELTANORSystem.TELTANORNetBase

Namespace TELTANORSystem.StandIn

    Public Class StandInServer
        Private Shared ReadOnly _instance As New StandInServer()
        Private ReadOnly _queue As New Queue(Of Action)
        Private _draining As Boolean
        Private ReadOnly _sequences As New Dictionary(Of String, Sequence)
        ''' <summary>Long searches waiting for the program's answer (xx/xx/07) to a cancel check.</summary>
        Friend ReadOnly Held As New Dictionary(Of String, Action(Of Reply, Boolean))

        Public Shared ReadOnly Property Instance As StandInServer
            Get
                Return _instance
            End Get
        End Property

        Public Shared Property SocketCallBack As ISocketCallBack
        Public Shared Property DataFolder As String

        Public Sub Receive(ByVal cmd As ServerCommandInfo)
            Dim r As New Reply(Me, cmd, TryCast(SynchronizationContext.Current, WindowsFormsSynchronizationContext))
            Try
                Dispatch(cmd, r)
            Catch ex As Exception
                If cmd.ComFunc = "00" OrElse cmd.ComFunc = "03" Then r.Complete("04", ex.Message)
            End Try
            If r.Context Is Nothing AndAlso Not _draining Then
                _draining = True
                Try
                    While _queue.Count > 0
                        _queue.Dequeue()()
                    End While
                Finally
                    _draining = False
                End Try
            End If
        End Sub

        Friend Sub Enqueue(ByVal a As Action)
            _queue.Enqueue(a)
        End Sub

        Private Sub Dispatch(ByVal cmd As ServerCommandInfo, ByVal r As Reply)
            Dim key As String = cmd.Cmd & "/" & cmd.ComCat
            Dim seq As Sequence = Nothing
            Select Case cmd.ComFunc
                Case "01"
                    _sequences(key) = New Sequence(cmd.Data)
                    Return
                Case "02"
                    If Not _sequences.TryGetValue(key, seq) Then seq = New Sequence("") : _sequences(key) = seq
                    seq.Items.Add(cmd.Data)
                    Return
                Case "07"
                    Dim waiting As Action(Of Reply, Boolean) = Nothing
                    If Held.TryGetValue(key, waiting) Then
                        Held.Remove(key)
                        waiting(r, cmd.Data.Trim().ToUpperInvariant() = "STOP")
                    End If
                    Return
                Case "03"
                    If _sequences.TryGetValue(key, seq) Then _sequences.Remove(key) Else seq = New Sequence("")
            End Select
            Select Case key & "/" & cmd.ComFunc
                Case "03/01/00" : Models.Search(cmd, r)
                Case "03/02/03" : Models.Save(seq, r)
                Case "04/01/00" : Quick.Search(cmd, r)
                Case "04/02/03" : Quick.Save(seq, r)
                Case "05/01/00" : Quick.FieldNames(cmd, r)
                Case "06/01/00" : Accounts.Search(cmd, r)
                Case "06/02/03" : Accounts.Save(seq, r)
                Case "06/03/03", "06/04/03" : Accounts.Delete(seq, r)
                Case "07/01/00" : Accounts.BudgetSearch(cmd, r)
                Case "07/02/03" : Accounts.BudgetReplace(cmd, seq, r)
                Case "08/01/00" : Accounts.GLSearch(cmd, r)
                Case "09/01/03" : Import.Check(seq, r)
                Case "09/02/03" : Import.Save(seq, r)
                Case "10/01/00" : Benefits.AcctToColumnSearch(cmd, r)
                Case "10/02/03" : Benefits.AcctToColumnSave(seq, r)
                Case "11/01/00" : Benefits.AmountToRowSearch(cmd, r)
                Case "11/02/03" : Benefits.AmountToRowSave(seq, r)
                Case "12/01/00" : Benefits.ObjectToRowSearch(cmd, r)
                Case "12/02/03" : Benefits.ObjectToRowSave(seq, r)
                Case "13/01/00" : BudgetActions.SearchAll(cmd, r)
                Case "13/02/00" : BudgetActions.SearchOne(cmd, r)
                Case Else : r.Complete("04", "Unknown command " & key & "/" & cmd.ComFunc)
            End Select
        End Sub
    End Class

    ''' <summary>The 01 payload and the 02 payloads of one update sequence.</summary>
    Friend Class Sequence
        Public ReadOnly Header As String
        Public ReadOnly Items As New List(Of String)

        Public Sub New(ByVal header As String)
            Me.Header = If(header, "")
        End Sub

        ''' <summary>The 02 payloads cut into records of the given width; blank records are dropped.</summary>
        Public Function Records(ByVal width As Integer) As List(Of String)
            Dim result As New List(Of String)
            For Each item As String In Items
                For p As Integer = 0 To item.Length - 1 Step width
                    Dim rec As String = item.Substring(p, Math.Min(width, item.Length - p)).PadRight(width)
                    If rec.Trim().Length > 0 Then result.Add(rec)
                Next
            Next
            Return result
        End Function
    End Class

    ''' <summary>Sends the replies to one command through the registered socket callback.</summary>
    Friend Class Reply
        Private ReadOnly _server As StandInServer
        Public ReadOnly Cmd As ServerCommandInfo
        Public ReadOnly Context As SynchronizationContext
        Public Parm2_1 As String = " "
        Public Parm6_1 As String = ""
        Public Parm6_2 As String = ""

        Public Sub New(ByVal server As StandInServer, ByVal cmd As ServerCommandInfo, ByVal context As SynchronizationContext)
            _server = server : Me.Cmd = cmd : Me.Context = context
        End Sub

        Public Sub Complete(ByVal status As String, ByVal info As String, Optional ByVal records As IList(Of String) = Nothing)
            Dim mh As TELTANORSocketProxy.MessageHeaderNET = Header(status)
            Dim blocks() As String = ToBlocks(records)
            Post(Sub(cb) cb.ReceiveComplete(mh, If(info, ""), blocks, TELTANORSocketProxy.ServerRequestStatus.RequestComplete))
        End Sub

        Public Sub Status(ByVal info As String)
            Dim mh As TELTANORSocketProxy.MessageHeaderNET = Header("02")
            Post(Sub(cb) cb.ReceiveStatus(mh, info, TELTANORSocketProxy.ServerRequestStatus.RequestStatus))
        End Sub

        Public Sub CheckCancel(ByVal info As String)
            Dim mh As TELTANORSocketProxy.MessageHeaderNET = Header("02")
            Post(Sub(cb) cb.ReceiveCheckCancel(mh, info, TELTANORSocketProxy.ServerRequestStatus.RequestCheckCancel))
        End Sub

        ''' <summary>Completes a long search. Past 100 records the server asks the program whether to
        ''' go on and holds the rest until the xx/xx/07 answer: "Stop" gives the first 100 records,
        ''' anything else all of them.</summary>
        Public Sub CompleteLong(ByVal records As List(Of String), ByVal counts As String)
            Dim key As String = Cmd.Cmd & "/" & Cmd.ComCat
            _server.Held.Remove(key)
            If records.Count <= 100 Then Complete("03", "", records) : Return
            ' A server asks once it has read past the first 100; here that reading takes a second,
            ' in which the user can cancel the search.
            If Context Is Nothing Then
                CheckCancel(counts)
            Else
                Dim reading As New System.Windows.Forms.Timer With {.Interval = 1000}
                AddHandler reading.Tick, Sub()
                                             reading.Dispose()
                                             CheckCancel(counts)
                                         End Sub
                reading.Start()
            End If
            _server.Held(key) = Sub(answer, stopNow) Call New Reply(_server, Cmd, answer.Context).Complete("03", "", If(stopNow, records.GetRange(0, 100), records))
        End Sub

        Private Function Header(ByVal status As String) As TELTANORSocketProxy.MessageHeaderNET
            Dim mh As New TELTANORSocketProxy.MessageHeaderNET
            mh.strCmd = If(Cmd.Cmd, "") : mh.strComCat = If(Cmd.ComCat, "") : mh.strComFunc = If(Cmd.ComFunc, "")
            mh.strStatus = status : mh.strParm2_1 = If(Parm2_1, " ") : mh.strParm6_1 = If(Parm6_1, "") : mh.strParm6_2 = If(Parm6_2, "")
            Return mh
        End Function

        Private Sub Post(ByVal send As Action(Of ISocketCallBack))
            Dim a As Action = Sub()
                                  Dim cb As ISocketCallBack = StandInServer.SocketCallBack
                                  If cb IsNot Nothing Then send(cb)
                              End Sub
            If Context IsNot Nothing Then Context.Post(Sub(o) a(), Nothing) Else _server.Enqueue(a)
        End Sub

        ''' <summary>Whole records in blocks of at most 7600 characters; {Nothing} when there are none.</summary>
        Private Shared Function ToBlocks(ByVal records As IList(Of String)) As String()
            Dim blocks As New List(Of String)
            Dim sb As New System.Text.StringBuilder
            If records IsNot Nothing Then
                For Each rec As String In records
                    If sb.Length > 0 AndAlso sb.Length + rec.Length > 7600 Then blocks.Add(sb.ToString()) : sb.Clear()
                    sb.Append(rec)
                Next
            End If
            If sb.Length > 0 Then blocks.Add(sb.ToString())
            If blocks.Count = 0 Then Return New String() {Nothing}
            Return blocks.ToArray()
        End Function
    End Class

    ''' <summary>Small helpers shared by the command groups.</summary>
    Friend Module Util
        ''' <summary>A district, year or model key: trimmed, a single digit zero-padded.</summary>
        Public Function Key2(ByVal s As String) As String
            Dim t As String = If(s, "").Trim()
            If t.Length = 1 AndAlso Char.IsDigit(t(0)) Then t = "0" & t
            Return t
        End Function

        ''' <summary>District, year and model from the first six characters of a payload.</summary>
        Public Sub DYM(ByVal payload As String, ByRef d As String, ByRef y As String, ByRef m As String)
            Dim p As String = If(payload, "").PadRight(6)
            d = Key2(p.Substring(0, 2)) : y = Key2(p.Substring(2, 2)) : m = Key2(p.Substring(4, 2))
        End Sub

        ''' <summary>Lenient number: blanks are 0; "." or "," as the decimal mark.</summary>
        Public Function Num(ByVal s As String) As Decimal
            Dim t As String = If(s, "").Trim().Replace(" ", "")
            If t.Contains(",") AndAlso t.Contains(".") Then t = t.Replace(",", "") Else t = t.Replace(",", ".")
            Dim v As Decimal
            Decimal.TryParse(t, Globalization.NumberStyles.Number, Globalization.CultureInfo.InvariantCulture, v)
            Return v
        End Function

        ''' <summary>A yyyyMMdd text as a date; blank, invalid or before 1900 gives Nothing.</summary>
        Public Function YMD(ByVal s As String) As Date?
            Dim v As Date
            If Date.TryParseExact(If(s, "").Trim(), "yyyyMMdd", Globalization.CultureInfo.InvariantCulture, Globalization.DateTimeStyles.None, v) AndAlso v.Year >= 1900 Then Return v
            Return Nothing
        End Function

        ''' <summary>Counts as 8-digit fields, the layout of the status events.</summary>
        Public Function Counts(ParamArray n() As Integer) As String
            Return String.Concat(n.Select(Function(x) x.ToString("00000000")))
        End Function

        Public Function Fixed(ByVal s As String, ByVal width As Integer) As String
            Dim v As String = If(s, "")
            Return If(v.Length >= width, v.Substring(0, width), v.PadRight(width))
        End Function

        ''' <summary>The audit id: the signed-on user, cut to the 4 characters of the audit fields.</summary>
        Public Function User() As String
            Return Fixed(If(TELTANORClass.UserName, "").Trim(), 4).TrimEnd()
        End Function

        Public Function TimeNow() As Integer
            Return CInt(Date.Now.ToString("HHmmss"))
        End Function
    End Module

End Namespace
