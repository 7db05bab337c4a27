''' <summary>
''' Runs account, general-ledger account and budget lookups and updates over a socket proxy and
''' holds the results for the form. Each request method attaches completion and timeout handlers to
''' _SocketCallBack, sets a busy flag, sends ServerCommandInfo commands and spins on DoEvents until
''' a handler clears that flag. The search handlers detach themselves, record the server's message
''' and error state, and parse the cached records. Budget records also fill an editable DataSet,
''' which UpdateBudgetData reads back and sends in batches. All requests share one set of flags and
''' handlers, so they must run one at a time.
''' </summary>
Public Class InfoAccounts

    ''' <summary>
    ''' Last server message from a search, padded or cut to 120 characters by the handlers.
    ''' SearchAccount resets it to empty. The GL handler overwrites it only when the status is not
    ''' 03.
    ''' </summary>
    Private _Server_Error As String = ""
    ''' <summary>
    ''' Starts True, so a caller that reads results before any successful search sees an error state
    ''' and RecordCount reports 0. Clear and SearchAccount set it back to True. The handlers set it
    ''' False only on success or warning statuses.
    ''' </summary>
    Private _Have_Account_Error As Boolean = True
    ''' <summary>
    ''' _IsSearching, _IsUpdating and _IsProcessing are the handshake between the request methods
    ''' and the socket handlers. A request method sets the first or second flag and loops until a
    ''' handler clears it, then loops again while _IsProcessing shows a handler is still parsing.
    ''' </summary>
    Private _IsSearching As Boolean = False
    Private _IsUpdating As Boolean = False
    Private _IsProcessing As Boolean = False

    ''' <summary>
    ''' Copies of the search key, taken when SearchAccount or SearchBudget starts, so they keep the
    ''' request's values even if SearchParms is replaced afterwards.
    ''' </summary>
    Private _AcctClass As String
    Private _Model As String
    Private _District As String
    Private _Year As String

    ''' <summary>
    ''' Key used by the next search or update. AccountSearchParms is a Structure, so assigning it
    ''' stores a copy, and later changes to the caller's variable do not reach this class.
    ''' </summary>
    Public Property SearchParms() As AccountSearchParms
        Get
            Return _SearchParms
        End Get
        Set(ByVal Value As AccountSearchParms)
            _SearchParms = Value
        End Set
    End Property
    ''' <summary>
    ''' Number of budget records parsed by the last ProcessBudgetSearch, or rows seen by
    ''' UpdateBudgetData. Reading it while _Have_Account_Error is True also zeroes the stored count.
    ''' The flag is set by the account searches and not by SearchBudget, so a budget count reads as
    ''' 0 whenever the last account search ended in error.
    ''' </summary>
    Public ReadOnly Property RecordCount() As Integer
        Get
            If _Have_Account_Error = True Then
                _RecordCount = 0
            End If
            Return (_RecordCount)
        End Get
    End Property
    Public ReadOnly Property Server_Error() As String
        Get
            Return (_Server_Error)
        End Get
    End Property
    Public ReadOnly Property Have_Account_Error() As Boolean
        Get
            Return (_Have_Account_Error)
        End Get
    End Property
    ''' <summary>
    ''' Parsed general-ledger record from the last SearchGLAccount, or a record built from blanks
    ''' when the reply was an error.
    ''' </summary>
    Public ReadOnly Property Result_GLAccount() As TELTANORSystem.Databases.GLDSYS.ACCOUNT
        Get
            Return (_SearchGLAccountData.Account)
        End Get
    End Property
    ''' <summary>
    ''' Parsed account record from the last SearchAccount. The setter lets a caller edit it before
    ''' UpdateAccountData, whose Status1 value selects delete-all, delete or update.
    ''' </summary>
    Public Property Result_Account() As TELTANORSystem.Databases.BDEVOL.D_ACCOUNT
        Get
            Return (_SearchAccountData.Account)
        End Get
        Set(ByVal Value As TELTANORSystem.Databases.BDEVOL.D_ACCOUNT)
            _SearchAccountData.Account = Value
        End Set
    End Property
    ''' <summary>
    ''' Default indexed property, so an instance can be indexed directly as obj(i). The array is
    ''' zero-based. After a search with no data it holds one blank record while RecordCount is 0, so
    ''' loops should run on RecordCount.
    ''' </summary>
    Default Public ReadOnly Property Result_Budget(ByVal idx As Integer) As TELTANORSystem.Databases.BDEVOL.D_BUDGET
        Get
            Return (_SearchBudgetData(idx).Budget)
        End Get
    End Property
    ''' <summary>
    ''' DataSet that ProcessBudgetSearch builds for editing. Its single table is named Table1
    ''' because it is added without a name, and UpdateBudgetData looks it up by that name. It is
    ''' Nothing if building the table threw.
    ''' </summary>
    Public Property SearchBudgetDataAsDataset() As DataSet
        Get
            Return _SearchBudgetData_DataSet
        End Get
        Set(ByVal Value As DataSet)
            _SearchBudgetData_DataSet = Value
        End Set
    End Property
    ''' <summary>
    ''' True from the moment a search request is sent until its completion or timeout handler runs.
    ''' </summary>
    Protected Friend ReadOnly Property IsSearching() As Boolean
        Get
            Return (_IsSearching)
        End Get
    End Property
    '------------------------------------------------------------------------------------
    ' Local search variables
    '------------------------------------------------------------------------------------
    Private _SearchGLAccountData As AccountSearchGLAccountData
    Private _SearchAccountData As AccountSearchAccountData
    Private _SearchParms As AccountSearchParms
    ''' <summary>
    ''' One entry per budget record. Erase in SearchBudget empties it before a new request, and
    ''' ProcessBudgetSearch re-dimensions it.
    ''' </summary>
    Private _SearchBudgetData() As AccountSearchBudgetData
    Private _SearchBudgetData_DataSet As New DataSet
    Private _RecordCount As Integer = 0
    ''' <summary>
    ''' Search key sent to the server. Both ToString methods build fixed-width strings so each field
    ''' sits at a fixed position.
    ''' </summary>
    Structure AccountSearchParms
        Dim District As String
        Dim Year As String
        Dim Model As String
        Dim AcctClass As String
        ''' <summary>
        ''' Builds District (2) + Year (2) + stripped AcctClass (50), each padded with spaces or cut
        ''' to its width, 54 characters in all. For District "5" and Year "07" the first four
        ''' characters are "5 07", followed by the class padded to 50.
        ''' </summary>
        Function ToStringAcctSearchParms() As String
            Dim sb As New System.Text.StringBuilder()
            sb.Append(Left(Me.District & Space(2), 2))
            sb.Append(Left(Me.Year & Space(2), 2))
            sb.Append(Left(StripAcct(AcctClass) & Space(50), 50))
            Return sb.ToString
        End Function
        ''' <summary>
        ''' Same layout with Model (2) inserted after Year, 56 characters in all; the budget search
        ''' sends this form.
        ''' </summary>
        Function ToStringBudgetSearchParms() As String
            Dim sb As New System.Text.StringBuilder()
            sb.Append(Left(Me.District & Space(2), 2))
            sb.Append(Left(Me.Year & Space(2), 2))
            sb.Append(Left(Me.Model & Space(2), 2))
            sb.Append(Left(StripAcct(AcctClass) & Space(50), 50))
            Return sb.ToString
        End Function
    End Structure
    ''' <summary>
    ''' Wrapper that holds the parsed general-ledger record.
    ''' </summary>
    Structure AccountSearchGLAccountData
        Friend Account As TELTANORSystem.Databases.GLDSYS.ACCOUNT
        ''' <summary>
        ''' A Structure cannot declare a parameterless Sub New, so this unused string parameter is
        ''' what lets a constructor run and create the record.
        ''' </summary>
        Public Sub New(ByVal dummy As String)
            'bypass warning message
            Account = New TELTANORSystem.Databases.GLDSYS.ACCOUNT("New")
        End Sub
    End Structure
    ''' <summary>
    ''' Wrapper for the parsed account record, built the same way as the general-ledger wrapper.
    ''' </summary>
    Structure AccountSearchAccountData
        Friend Account As TELTANORSystem.Databases.BDEVOL.D_ACCOUNT
        Public Sub New(ByVal dummy As String)
            'bypass warning message
            Account = New TELTANORSystem.Databases.BDEVOL.D_ACCOUNT("New")
        End Sub
    End Structure
    '------------------------------------------------------------------------------------
    'The following structure is used to return budget record requests
    '------------------------------------------------------------------------------------
    Structure AccountSearchBudgetData
        ''' <summary>
        ''' One budget record, filled from the server data by ProcessBudgetSearch.
        ''' </summary>
        Dim Budget As TELTANORSystem.Databases.BDEVOL.D_BUDGET
        Public Sub New(ByVal dummy As String)
            'bypass warning message
            Budget = New TELTANORSystem.Databases.BDEVOL.D_BUDGET("New")
        End Sub
    End Structure
    ''' <summary>
    ''' Puts the result state back to no valid account, so RecordCount reads 0 until a later search
    ''' succeeds. Parsed records and the DataSet are left as they are.
    ''' </summary>
    Sub Clear()
        _Have_Account_Error = True
        _RecordCount = 0
    End Sub
    ''' <summary>
    ''' Timeout handler for SearchBudget. Detaches the completion and timeout handlers so a late
    ''' reply is not parsed, then clears both flags to end SearchBudget's wait loops.
    ''' _SearchBudgetData stays as Erase left it.
    ''' </summary>
    Private Sub HandleBudgetTimeout(ByVal sender As Object)
        ' Each removal sits in its own Try, so a failure on one still lets the flags be cleared.
        Try
            RemoveHandler _SocketCallBack.NotifyReceiveComplete, AddressOf Me.ProcessBudgetSearch
        Catch ex As Exception
        End Try
        Try
            RemoveHandler _SocketCallBack.NotifyServerTimeout, AddressOf Me.HandleBudgetTimeout
        Catch ex As Exception
        End Try
        _IsSearching = False
        _IsProcessing = False
        _mainForm.DisplayStatus("Server timed out")
    End Sub
    ''' <summary>
    ''' Shared timeout handler for SearchAccount, SearchGLAccount, UpdateAccountData and
    ''' UpdateBudgetData. It does not look at sender and removes all three completion handlers those
    ''' methods may have attached, whichever request timed out.
    ''' </summary>
    Private Sub HandleAccountTimeout(ByVal sender As Object)
        Try
            RemoveHandler _SocketCallBack.NotifyReceiveComplete, AddressOf Me.ProcessAccountSearch
            RemoveHandler _SocketCallBack.NotifyReceiveComplete, AddressOf Me.AccountUpdateDone
            RemoveHandler _SocketCallBack.NotifyReceiveComplete, AddressOf Me.ProcessGLAccountSearch
        Catch ex As Exception
        End Try
        Try
            RemoveHandler _SocketCallBack.NotifyServerTimeout, AddressOf Me.HandleAccountTimeout
        Catch ex As Exception
        End Try
        ' Clearing the flags releases the wait loops in SearchAccount, SearchGLAccount and the
        ' two updates.
        _IsSearching = False
        _IsUpdating = False
        _IsProcessing = False
        _mainForm.DisplayStatus("Server timed out")
    End Sub

    ''' <summary>
    ''' Sends one three-step command sequence (init, data, done) chosen by Status1 of the held
    ''' account record, then blocks until AccountUpdateDone or HandleAccountTimeout clears
    ''' _IsUpdating. Status1 "X" uses the 04 sequence labelled delete from all models, "D" uses the
    ''' 03 delete sequence, and any other value sends the whole record as an 02 update.
    ''' </summary>
    Protected Friend Sub UpdateAccountData(ByRef UpdateSocket As TELTANORSystem.TELTANORNetBase.TELTANORSocketProxy)
        Dim sData As String

        ' Handlers are attached before any command goes out, so a fast reply cannot arrive with no
        ' handler listening.
        AddHandler _SocketCallBack.NotifyReceiveComplete, AddressOf Me.AccountUpdateDone
        AddHandler _SocketCallBack.NotifyServerTimeout, AddressOf Me.HandleAccountTimeout
        _IsUpdating = True
        _mainForm.DisplayStatus("Processing Account Update")
        Call TELTANORSystem.TELTANORNetBase.TELTANORGlobal.ShowProgress(TELTANORSystem.TELTANORNetBase.TELTANORGlobal.ApplicationFriendlyName, "Processing Accounts" & ShowStopWatch(myStopWatch, 4), 1, True, False, 0)

        ' Both delete sequences send the key as a plain concatenation of District, Year, Model and
        ' AcctClass, without the fixed widths used by the search strings.
        If _SearchAccountData.Account.Status1 = "X" Then
            sData = _SearchParms.District & _SearchParms.Year & _SearchParms.Model & _SearchParms.AcctClass
            UpdateSocket.SendCommand(New TELTANORSystem.ConstantsAndStructures.TELTANORDataStructures.ServerCommandInfo(UpdateSocket.TaskInfo, "06", "04", "01", "Y", "Init Delete from all models"))
            UpdateSocket.SendCommand(New TELTANORSystem.ConstantsAndStructures.TELTANORDataStructures.ServerCommandInfo(UpdateSocket.TaskInfo, "06", "04", "02", "Y", sData))
            UpdateSocket.SendCommand(New TELTANORSystem.ConstantsAndStructures.TELTANORDataStructures.ServerCommandInfo(UpdateSocket.TaskInfo, "06", "04", "03", "Y", "Done"))
        ElseIf _SearchAccountData.Account.Status1 = "D" Then
            sData = _SearchParms.District & _SearchParms.Year & _SearchParms.Model & _SearchParms.AcctClass
            UpdateSocket.SendCommand(New TELTANORSystem.ConstantsAndStructures.TELTANORDataStructures.ServerCommandInfo(UpdateSocket.TaskInfo, "06", "03", "01", "Y", "Init Delete"))
            UpdateSocket.SendCommand(New TELTANORSystem.ConstantsAndStructures.TELTANORDataStructures.ServerCommandInfo(UpdateSocket.TaskInfo, "06", "03", "02", "Y", sData))
            UpdateSocket.SendCommand(New TELTANORSystem.ConstantsAndStructures.TELTANORDataStructures.ServerCommandInfo(UpdateSocket.TaskInfo, "06", "03", "03", "Y", "Done"))
        Else
            ' The update sends the record serialized in the server's data format.
            sData = _SearchAccountData.Account.AsString(_MySocketProxy.ServerDataType)
            UpdateSocket.SendCommand(New TELTANORSystem.ConstantsAndStructures.TELTANORDataStructures.ServerCommandInfo(UpdateSocket.TaskInfo, "06", "02", "01", "Y", "Init Update"))
            UpdateSocket.SendCommand(New TELTANORSystem.ConstantsAndStructures.TELTANORDataStructures.ServerCommandInfo(UpdateSocket.TaskInfo, "06", "02", "02", "Y", sData))
            UpdateSocket.SendCommand(New TELTANORSystem.ConstantsAndStructures.TELTANORDataStructures.ServerCommandInfo(UpdateSocket.TaskInfo, "06", "02", "03", "Y", "Done"))
        End If
        ' Pumps messages until the completion or timeout handler clears _IsUpdating, then waits
        ' out any handler still marked as processing.
        Do While _IsUpdating
            Windows.Forms.Application.DoEvents()
        Loop
        Do While _IsProcessing = True
            Windows.Forms.Application.DoEvents()
        Loop
        ' Closes the progress window here as well, so it also closes after a timeout, when
        ' AccountUpdateDone never ran.
        TELTANORSystem.TELTANORNetBase.TELTANORGlobal.CloseProgress()
    End Sub
    ''' <summary>
    ''' Completion handler for both update methods. It detaches itself first so a later reply to
    ''' another request is not taken for this one, then clears _IsUpdating. The reply's status and
    ''' text are not examined.
    ''' </summary>
    Protected Friend Sub AccountUpdateDone(ByVal sender As Object, ByRef MH As TELTANORSystem.TELTANORNetBase.TELTANORSocketProxy.MessageHeaderNET, ByVal strInfo As String, ByVal ServerReqStatus As TELTANORSystem.TELTANORNetBase.TELTANORSocketProxy.ServerRequestStatus)
        RemoveHandler _SocketCallBack.NotifyReceiveComplete, AddressOf Me.AccountUpdateDone
        RemoveHandler _SocketCallBack.NotifyServerTimeout, AddressOf Me.HandleAccountTimeout
        ' _IsProcessing goes up before _IsUpdating drops, so the waiting method never sees both
        ' flags false while this handler is still running.
        _IsProcessing = True
        _IsUpdating = False
        _mainForm.DisplayStatus("")
        Call TELTANORSystem.TELTANORNetBase.TELTANORGlobal.CloseProgress()
        _IsProcessing = False
    End Sub
    ''' <summary>
    ''' Completion handler for SearchGLAccount. Status 04 is an error and yields a blank record.
    ''' Status 03 leaves the error flag at its value from before the request. Any other status is a
    ''' warning: its text is reworded and the record is still parsed.
    ''' </summary>
    Protected Friend Sub ProcessGLAccountSearch(ByVal sender As Object, ByRef MH As TELTANORSystem.TELTANORNetBase.TELTANORSocketProxy.MessageHeaderNET, ByVal strInfo As String, ByVal ServerReqStatus As TELTANORSystem.TELTANORNetBase.TELTANORSocketProxy.ServerRequestStatus)
        RemoveHandler _SocketCallBack.NotifyReceiveComplete, AddressOf Me.ProcessGLAccountSearch
        RemoveHandler _SocketCallBack.NotifyServerTimeout, AddressOf Me.HandleAccountTimeout
        If MH.strStatus = "03" Then
        ElseIf MH.strStatus = "04" Then
            ' strInfo from index 2 on is padded or cut to exactly 120 characters.
            _Server_Error = "GL Acctclass error: " & Left(strInfo.Substring(2).PadRight(120), 120)
            _Have_Account_Error = True
        Else
            ' Worked example: text "Account is not on file; check district" after the first two
            ' characters loses everything up to and including the phrase with its semicolon. That
            ' leaves "check district", which ends up as "GL Acctclass warning: Check district"
            ' plus trailing padding.
            _Server_Error = Left(strInfo.Substring(2).PadRight(120), 120)
            If _Server_Error.Contains("Account is not on file;") Then
                _Server_Error = _Server_Error.Substring(_Server_Error.IndexOf("Account is not on file;") + "Account is not on file;".Length).TrimStart()
            End If
            ' The phrase is still present here only when it appeared without the semicolon or more
            ' than once. The result then carries both prefixes, as in "GL Acctclass warning:
            ' Acctclass warning: ...".
            If _Server_Error.Contains("Account is not on file") Then
                _Server_Error = "Acctclass warning: " & _Server_Error.Substring(_Server_Error.IndexOf("Account is not on file") + "Account is not on file".Length).TrimStart()
            End If
            ' Capitalizes the first character of whatever remains and adds the GL prefix.
            _Server_Error = "GL Acctclass warning: " & Left(_Server_Error, 1).ToUpper() & Mid(_Server_Error, 2)
            _Have_Account_Error = False
        End If
        ' _IsProcessing goes up before _IsSearching drops, so SearchGLAccount's second wait loop
        ' covers the parsing below.
        _IsProcessing = True
        _IsSearching = False
        Dim recLen As Integer = TELTANORSystem.Databases.GLDSYS.ACCOUNT.GetSize(_MySocketProxy.ServerDataType)
        Dim records As String() = _SocketCallBack.Records

        ' The wrapper is rebuilt on every reply. On error it holds a record parsed from recLen
        ' spaces, so callers get a blank record of the right shape instead of the previous result.
        _SearchGLAccountData = New AccountSearchGLAccountData("dummy")
        If _Have_Account_Error = False Then
            ' Only the first cached record is used; records(0) must exist whenever the status is
            ' not an error.
            _SearchGLAccountData.Account = _SearchGLAccountData.Account.FromString(records(0).ToString, _MySocketProxy.ServerDataType)
        Else
            _SearchGLAccountData.Account = _SearchGLAccountData.Account.FromString(Space(recLen), _MySocketProxy.ServerDataType)
        End If
        _IsProcessing = False
    End Sub
    ''' <summary>
    ''' Completion handler for SearchAccount. SearchAccount has already set _Have_Account_Error to
    ''' True, so status 01 leaves it an error and a blank record results. Status 03 is success with
    ''' no message. Status 04 is an error, and any other status is a warning that still keeps the
    ''' record.
    ''' </summary>
    Protected Friend Sub ProcessAccountSearch(ByVal sender As Object, ByRef MH As TELTANORSystem.TELTANORNetBase.TELTANORSocketProxy.MessageHeaderNET, ByVal strInfo As String, ByVal ServerReqStatus As TELTANORSystem.TELTANORNetBase.TELTANORSocketProxy.ServerRequestStatus)
        RemoveHandler _SocketCallBack.NotifyReceiveComplete, AddressOf Me.ProcessAccountSearch
        RemoveHandler _SocketCallBack.NotifyServerTimeout, AddressOf Me.HandleAccountTimeout
        If MH.strStatus = "01" Then
        ElseIf MH.strStatus = "03" Then
            _Have_Account_Error = False
        ElseIf MH.strStatus = "04" Then
            ' The message is split into 80-character pieces by its trimmed length, and each piece
            ' goes through SetupMessage. A 100-character message gives piece one, a comma and four
            ' spaces, then the last 20 characters. Above 160, a third piece follows after " - ".
            If strInfo.Substring(0).Trim.Length > 160 Then
                _Server_Error = SetupMessage(strInfo.Substring(0, 80)) & ",    " & SetupMessage(strInfo.Substring(80, 80)) & " - " & SetupMessage(strInfo.Substring(160))
            ElseIf strInfo.Substring(0).Trim.Length > 80 Then
                _Server_Error = SetupMessage(strInfo.Substring(0, 80)) & ",    " & SetupMessage(strInfo.Substring(80))
            Else
                _Server_Error = SetupMessage(strInfo.Substring(0))
            End If
            ' The joined text is padded or cut to 120 characters, so a three-piece message loses
            ' most of its second and third pieces.
            _Server_Error = Left(_Server_Error & StrDup(120, " "), 120)
            _Have_Account_Error = True
        Else
            ' Same formatting as the 04 branch; only the error flag differs.
            If strInfo.Substring(0).Trim.Length > 160 Then
                _Server_Error = SetupMessage(strInfo.Substring(0, 80)) & ",    " & SetupMessage(strInfo.Substring(80, 80)) & " - " & SetupMessage(strInfo.Substring(160))
            ElseIf strInfo.Substring(0).Trim.Length > 80 Then
                _Server_Error = SetupMessage(strInfo.Substring(0, 80)) & ",    " & SetupMessage(strInfo.Substring(80))
            Else
                _Server_Error = SetupMessage(strInfo.Substring(0))
            End If
            _Server_Error = Left(_Server_Error & StrDup(120, " "), 120)
            _Have_Account_Error = False
        End If
        _IsProcessing = True
        _IsSearching = False
        ' recLen is the record size in the server's data format and only shapes the blank record
        ' used on error.
        Dim recLen As Integer = TELTANORSystem.Databases.BDEVOL.D_ACCOUNT.GetSize(_MySocketProxy.ServerDataType)
        Dim records As String() = _SocketCallBack.Records

        _SearchAccountData = New AccountSearchAccountData("dummy")
        If _Have_Account_Error = False Then
            _SearchAccountData.Account = _SearchAccountData.Account.FromString(records(0).ToString, _MySocketProxy.ServerDataType)
        Else
            _SearchAccountData.Account = _SearchAccountData.Account.FromString(Space(recLen), _MySocketProxy.ServerDataType)
        End If
        _IsProcessing = False
    End Sub
    ''' <summary>
    ''' Shows each status message from the budget search on the form's status bar. SearchBudget
    ''' attaches this handler and ProcessBudgetSearch detaches it.
    ''' </summary>
    Protected Friend Sub ProcessBudgetSearchStatus(ByVal sender As Object, ByRef MH As TELTANORSystem.TELTANORNetBase.TELTANORSocketProxy.MessageHeaderNET, ByVal strInfo As String, ByVal ServerReqStatus As TELTANORSystem.TELTANORNetBase.TELTANORSocketProxy.ServerRequestStatus)
        _mainForm.DisplayStatus(strInfo)
    End Sub
    ''' <summary>
    ''' Completion handler for SearchBudget. It splits the cached reply into fixed-size budget
    ''' records, parses each into _SearchBudgetData, and builds a one-table DataSet that the form
    ''' edits and UpdateBudgetData reads back. In each row the entry columns gACAmount and gACFTE
    ''' start as DBNull with their mode flags False, and both the New and Original columns get the
    ''' server value.
    ''' </summary>
    Protected Friend Sub ProcessBudgetSearch(ByVal sender As Object, ByRef MH As TELTANORSystem.TELTANORNetBase.TELTANORSocketProxy.MessageHeaderNET, ByVal strInfo As String, ByVal ServerReqStatus As TELTANORSystem.TELTANORNetBase.TELTANORSocketProxy.ServerRequestStatus)
        RemoveHandler _SocketCallBack.NotifyReceiveComplete, AddressOf Me.ProcessBudgetSearch
        RemoveHandler _SocketCallBack.NotifyReceiveStatus, AddressOf Me.ProcessBudgetSearchStatus
        RemoveHandler _SocketCallBack.NotifyServerTimeout, AddressOf Me.HandleBudgetTimeout

        _IsProcessing = True
        _IsSearching = False
        Dim records As String() = _SocketCallBack.Records

        ' _RecordCount drives the DataTable loop below, so it stays 0 on the empty path and no
        ' rows are built.
        _RecordCount = 0
        Dim dt As DataTable
        Dim dr As DataRow
        Dim dc As DataColumn
        ' A Nothing first entry means the server returned no records. A single blank record is
        ' kept so the array is not left empty.
        If records(LBound(records)) Is Nothing Then
            ReDim _SearchBudgetData(0)
            _SearchBudgetData(0).Budget = _SearchBudgetData(0).Budget.FromString(Space(TELTANORSystem.Databases.BDEVOL.D_BUDGET.GetSize(_MySocketProxy.ServerDataType)), _
                                                                    _MySocketProxy.ServerDataType)
        Else
            ' SplitRecords cuts the cached strings into pieces of one budget record's size, and
            ' the number of pieces becomes RecordCount.
            Dim tmpRecords As String() = SplitRecords(records, TELTANORSystem.Databases.BDEVOL.D_BUDGET.GetSize(_MySocketProxy.ServerDataType))
            _RecordCount = tmpRecords.Length
            ReDim _SearchBudgetData(tmpRecords.Length - 1)
            For loopCntr As Integer = 0 To tmpRecords.Length - 1
                _SearchBudgetData(loopCntr) = New AccountSearchBudgetData("dummy")
                ' Progress is (n+1)/total*100 rounded by CInt. Record 3 of 8 gives 37.5, which
                ' CInt rounds to the even value 38.
                TELTANORSystem.TELTANORNetBase.TELTANORGlobal.ShowProgress(TELTANORSystem.TELTANORNetBase.TELTANORGlobal.ApplicationFriendlyName, "Processing " & loopCntr + 1 & " of " & tmpRecords.Length & " records" & ShowStopWatch(myStopWatch, 4), CInt(((loopCntr + 1) / (tmpRecords.Length)) * 100), True, False, 0)
                _mainForm.DisplayStatus("Processing " & loopCntr + 1 & " of " & tmpRecords.Length & " records")
                _SearchBudgetData(loopCntr).Budget = _SearchBudgetData(loopCntr).Budget.FromString(tmpRecords(loopCntr).ToString, _
                                                                    _MySocketProxy.ServerDataType)
            Next
        End If
        ' The table is given no name. Adding it to the new DataSet names it Table1, which is the
        ' name UpdateBudgetData asks for.
        dt = New DataTable
        Try
            _SearchBudgetData_DataSet = New DataSet

            dc = New DataColumn
            dc.ColumnName = "gACAmount"
            dc.DataType = System.Type.GetType("System.Decimal")
            dt.Columns.Add(dc)

            dc = New DataColumn
            dc.ColumnName = "gACAmountMode"
            dc.DataType = System.Type.GetType("System.Boolean")
            dt.Columns.Add(dc)

            dc = New DataColumn
            dc.ColumnName = "gACAmountNew"
            dc.DataType = System.Type.GetType("System.Decimal")
            dt.Columns.Add(dc)

            dc = New DataColumn
            dc.ColumnName = "gACAmountOriginal"
            dc.DataType = System.Type.GetType("System.Decimal")
            dt.Columns.Add(dc)

            dc = New DataColumn
            dc.ColumnName = "gACFTE"
            dc.DataType = System.Type.GetType("System.Decimal")
            dt.Columns.Add(dc)

            dc = New DataColumn
            dc.ColumnName = "gACFTEMode"
            dc.DataType = System.Type.GetType("System.Boolean")
            dt.Columns.Add(dc)

            dc = New DataColumn
            dc.ColumnName = "gACFTENew"
            dc.DataType = System.Type.GetType("System.Decimal")
            dt.Columns.Add(dc)

            dc = New DataColumn
            dc.ColumnName = "gACFTEOriginal"
            dc.DataType = System.Type.GetType("System.Decimal")
            dt.Columns.Add(dc)

            dc = New DataColumn
            dc.ColumnName = "gACDesc"
            dc.DataType = System.Type.GetType("System.String")
            dc.MaxLength = 30
            dt.Columns.Add(dc)

            dc = New DataColumn
            dc.ColumnName = "gACDesc2"
            dc.DataType = System.Type.GetType("System.String")
            dc.MaxLength = 30
            dt.Columns.Add(dc)

            dc = New DataColumn
            ' No DataType is set, so the column defaults to String and holds the words Closed,
            ' Locked or Open.
            dc.ColumnName = "gACStatus"
            dt.Columns.Add(dc)

            dc = New DataColumn
            dc.ColumnName = "gACAuditID"
            dc.DataType = System.Type.GetType("System.String")
            dt.Columns.Add(dc)

            dc = New DataColumn
            dc.ColumnName = "gACAuditDateandTime"
            dc.DataType = System.Type.GetType("System.DateTime")
            dt.Columns.Add(dc)

            dc = New DataColumn
            dc.ColumnName = "gACSourceID"
            dc.DataType = System.Type.GetType("System.String")
            dt.Columns.Add(dc)

            dc = New DataColumn
            dc.ColumnName = "gACLine"
            dc.DataType = System.Type.GetType("System.Decimal")
            dt.Columns.Add(dc)

            dc = New DataColumn
            dc.ColumnName = "gACStatus2"
            dc.DataType = System.Type.GetType("System.String")
            dt.Columns.Add(dc)

            dc = New DataColumn
            dc.ColumnName = "gACAuditDate"
            dc.DataType = System.Type.GetType("System.DateTime")
            dt.Columns.Add(dc)

            dc = New DataColumn
            dc.ColumnName = "gACAuditTime"
            dc.DataType = System.Type.GetType("System.Decimal")
            dt.Columns.Add(dc)

            dc = New DataColumn
            dc.ColumnName = "gACOdometer"
            dc.DataType = System.Type.GetType("System.Decimal")
            dt.Columns.Add(dc)
            ' Each row gets its own Try. A field that fails to convert leaves the rest of that
            ' row's columns unset, but the row is still added.
            For loopCntr As Integer = 0 To (_RecordCount - 1)
                dr = dt.NewRow()
                Try
                    ' gACAmount and gACFTE hold the user's entries, and DBNull means nothing
                    ' entered. The mode flags decide whether an entry replaces the value (True) or
                    ' is added to it (False) when UpdateBudgetData runs.
                    dr.Item("gACAmount") = System.DBNull.Value
                    dr.Item("gACAmountMode") = False
                    dr.Item("gACAmountNew") = _SearchBudgetData(loopCntr).Budget.Amount
                    dr.Item("gACAmountOriginal") = _SearchBudgetData(loopCntr).Budget.Amount
                    dr.Item("gACFTE") = System.DBNull.Value
                    dr.Item("gACFTEMode") = False
                    dr.Item("gACFTENew") = _SearchBudgetData(loopCntr).Budget.Fte
                    dr.Item("gACFTEOriginal") = _SearchBudgetData(loopCntr).Budget.Fte


                    ' Status1 C and L map to Closed and Locked; any other value, blank included,
                    ' shows as Open. UpdateBudgetData sends back the first letter, so the codes C,
                    ' L and O go back to the server.
                    Select Case _SearchBudgetData(loopCntr).Budget.Status1
                        Case "C"
                            dr.Item("gACStatus") = "Closed"
                        Case "L"
                            dr.Item("gACStatus") = "Locked"
                        Case Else
                            dr.Item("gACStatus") = "Open"
                    End Select
                    ' IIf turns a Nothing text into a single space, so the string cells are never
                    ' DBNull from these fields.
                    dr.Item("gACDesc") = IIf(_SearchBudgetData(loopCntr).Budget.Desc Is Nothing, " ", _SearchBudgetData(loopCntr).Budget.Desc)
                    dr.Item("gACDesc2") = IIf(_SearchBudgetData(loopCntr).Budget.Desc2 Is Nothing, " ", _SearchBudgetData(loopCntr).Budget.Desc2)
                    dr.Item("gACAuditID") = IIf(_SearchBudgetData(loopCntr).Budget.AuditId Is Nothing, " ", _SearchBudgetData(loopCntr).Budget.AuditId)
                    dr.Item("gACSourceID") = IIf(_SearchBudgetData(loopCntr).Budget.SourceId Is Nothing, " ", _SearchBudgetData(loopCntr).Budget.SourceId)
                    Try
                        ' A combined audit timestamp is shown only when MakeDateAndTime yields
                        ' something IsDate accepts. Otherwise, or if it throws, the cell is
                        ' DBNull.
                        If IsDate(MakeDateAndTime(_SearchBudgetData(loopCntr).Budget.AuditDate, _SearchBudgetData(loopCntr).Budget.AuditTime)) = False Then
                            dr.Item("gACAuditDateandTime") = System.DBNull.Value
                        Else
                            dr.Item("gACAuditDateandTime") = CDate(MakeDateAndTime(_SearchBudgetData(loopCntr).Budget.AuditDate, _SearchBudgetData(loopCntr).Budget.AuditTime))
                        End If
                    Catch ex As Exception
                        dr.Item("gACAuditDateandTime") = System.DBNull.Value
                    End Try
                    dr.Item("gACLine") = _SearchBudgetData(loopCntr).Budget.Line
                    dr.Item("gACStatus2") = IIf(_SearchBudgetData(loopCntr).Budget.Status2 Is Nothing, " ", _SearchBudgetData(loopCntr).Budget.Status2)
                    dr.Item("gACAuditDate") = _SearchBudgetData(loopCntr).Budget.AuditDate
                    dr.Item("gACAuditTime") = CDec(_SearchBudgetData(loopCntr).Budget.AuditTime)
                    dr.Item("gACOdometer") = _SearchBudgetData(loopCntr).Budget.OdoNumber

                Catch ex As Exception
                End Try
                dt.Rows.Add(dr)
            Next
            ' AcceptChanges marks every loaded row Unchanged, so the row states UpdateBudgetData
            ' sees reflect only the user's edits.
            dt.AcceptChanges()
            _SearchBudgetData_DataSet.Tables.Add(dt)
        Catch ex As Exception
            ' On any failure building the table, the DataSet property becomes Nothing.
            _SearchBudgetData_DataSet = Nothing
        End Try

        _mainForm.DisplayStatus("")
        TELTANORSystem.TELTANORNetBase.TELTANORGlobal.ShowProgress(TELTANORSystem.TELTANORNetBase.TELTANORGlobal.ApplicationFriendlyName, "Done processing Accounts" & ShowStopWatch(myStopWatch, 4), 76, True, False, 0)

        ' Dropped last, after all parsing and the final progress update, which releases
        ' SearchBudget's second wait loop.
        _IsProcessing = False
    End Sub
    ''' <summary>
    ''' Sends the fixed-width account key as command 06/01 and blocks until ProcessAccountSearch or
    ''' HandleAccountTimeout clears _IsSearching. The error flag and message are reset first, so the
    ''' handler's status alone decides this request's outcome.
    ''' </summary>
    Protected Friend Sub SearchAccount(ByRef SearchSocket As TELTANORSystem.TELTANORNetBase.TELTANORSocketProxy)
        Dim strs As String = _SearchParms.ToStringAcctSearchParms()
        _Have_Account_Error = True
        _Server_Error = ""
        _District = _SearchParms.District
        _Year = _SearchParms.Year
        _Model = _SearchParms.Model
        _AcctClass = _SearchParms.AcctClass
        ' Records are cached on the callback object and the cache is emptied first, so the
        ' handler's records(0) is this reply's first record and not one left from an earlier
        ' request.
        _SocketCallBack.Caching = MySocketCallBack.CACHING_MODE.CACHE_RECORDS
        _SocketCallBack.ResetRecords()
        AddHandler _SocketCallBack.NotifyReceiveComplete, AddressOf Me.ProcessAccountSearch
        AddHandler _SocketCallBack.NotifyServerTimeout, AddressOf Me.HandleAccountTimeout
        _IsSearching = True
        ' Starts from a default wrapper, which ProcessAccountSearch replaces on completion.
        _SearchAccountData = New AccountSearchAccountData
        SearchSocket.SendCommand(New TELTANORSystem.ConstantsAndStructures.TELTANORDataStructures.ServerCommandInfo(SearchSocket.TaskInfo, "06", "01", "00", "Y", strs))
        ' DoEvents keeps the window processing messages while this loop waits for the handler.
        Do While _IsSearching = True
            Windows.Forms.Application.DoEvents()
        Loop
        Do While _IsProcessing = True
            Windows.Forms.Application.DoEvents()
        Loop
    End Sub
    ''' <summary>
    ''' Same pattern as SearchAccount, with command 08/01 and ProcessGLAccountSearch, except that
    ''' neither the error flag nor _Server_Error is reset before sending.
    ''' </summary>
    Protected Friend Sub SearchGLAccount(ByRef SearchSocket As TELTANORSystem.TELTANORNetBase.TELTANORSocketProxy)
        Dim strs As String = _SearchParms.ToStringAcctSearchParms()
        _SocketCallBack.Caching = MySocketCallBack.CACHING_MODE.CACHE_RECORDS
        _SocketCallBack.ResetRecords()
        AddHandler _SocketCallBack.NotifyReceiveComplete, AddressOf Me.ProcessGLAccountSearch
        AddHandler _SocketCallBack.NotifyServerTimeout, AddressOf Me.HandleAccountTimeout
        _IsSearching = True
        _SearchGLAccountData = New AccountSearchGLAccountData
        SearchSocket.SendCommand(New TELTANORSystem.ConstantsAndStructures.TELTANORDataStructures.ServerCommandInfo(SearchSocket.TaskInfo, "08", "01", "00", "Y", strs))
        Do While _IsSearching = True
            Windows.Forms.Application.DoEvents()
        Loop
        Do While _IsProcessing = True
            Windows.Forms.Application.DoEvents()
        Loop
    End Sub
    ''' <summary>
    ''' Sends the 56-character budget key as command 07/01. Three handlers are attached: completion,
    ''' the running status messages, and the budget timeout.
    ''' </summary>
    Protected Friend Sub SearchBudget(ByRef SearchSocket As TELTANORSystem.TELTANORNetBase.TELTANORSocketProxy)
        Dim strs As String = _SearchParms.ToStringBudgetSearchParms()
        _District = _SearchParms.District
        _Year = _SearchParms.Year
        _Model = _SearchParms.Model
        _AcctClass = _SearchParms.AcctClass
        _SocketCallBack.Caching = MySocketCallBack.CACHING_MODE.CACHE_RECORDS
        _SocketCallBack.ResetRecords()
        AddHandler _SocketCallBack.NotifyReceiveComplete, AddressOf Me.ProcessBudgetSearch
        AddHandler _SocketCallBack.NotifyReceiveStatus, AddressOf Me.ProcessBudgetSearchStatus
        AddHandler _SocketCallBack.NotifyServerTimeout, AddressOf Me.HandleBudgetTimeout

        _IsSearching = True
        ' Erase empties the result array, so no earlier records survive a timeout.
        Erase _SearchBudgetData
        SearchSocket.SendCommand(New TELTANORSystem.ConstantsAndStructures.TELTANORDataStructures.ServerCommandInfo(SearchSocket.TaskInfo, "07", "01", "00", "Y", strs))
        Do While _IsSearching = True
            Windows.Forms.Application.DoEvents()
        Loop
        Do While _IsProcessing = True
            Windows.Forms.Application.DoEvents()
        Loop
    End Sub
    ''' <summary>
    ''' Turns the edited Table1 rows into D_BUDGET records and sends them: a 07/02/01 header, one or
    ''' more 07/02/02 data batches, then a 07/02/03 closing command carrying the key. Rows are
    ''' written back as they are processed so the grid shows the saved values. Afterwards it blocks
    ''' until AccountUpdateDone or HandleAccountTimeout clears _IsUpdating.
    ''' </summary>
    Protected Friend Sub UpdateBudgetData(ByRef UpdateSocket As TELTANORSystem.TELTANORNetBase.TELTANORSocketProxy)
        '------------------------------------------------------------------------------------
        'This routine builds an array built with the changes.
        '------------------------------------------------------------------------------------
        Dim dt As New DataTable
        ' The new DataTable is replaced at once by the table looked up by name. If no table is
        ' named Table1, dt is Nothing and the data batches are skipped, while the header and
        ' closing commands still go out.
        dt = _SearchBudgetData_DataSet.Tables("Table1")
        Dim dc As New DataColumn
        Dim recLen As Integer = TELTANORSystem.Databases.BDEVOL.D_BUDGET.GetSize(_MySocketProxy.ServerDataType)
        Dim sData As String = ""

        AddHandler _SocketCallBack.NotifyReceiveComplete, AddressOf Me.AccountUpdateDone
        AddHandler _SocketCallBack.NotifyServerTimeout, AddressOf Me.HandleAccountTimeout
        _IsUpdating = True
        _mainForm.DisplayStatus("Processing Account Update")
        Call TELTANORSystem.TELTANORNetBase.TELTANORGlobal.ShowProgress(TELTANORSystem.TELTANORNetBase.TELTANORGlobal.ApplicationFriendlyName, "Processing Accounts" & ShowStopWatch(myStopWatch, 4), 1, True, False, 0)
        UpdateSocket.SendCommand(New TELTANORSystem.ConstantsAndStructures.TELTANORDataStructures.ServerCommandInfo(UpdateSocket.TaskInfo, "07", "02", "01", "Y", " ", "BDEVOL", "D_BUDGET", 100, 0))

        Dim dr As DataRow
        Dim recCount As Integer
        Dim data As TELTANORSystem.Databases.BDEVOL.D_BUDGET()

        If dt Is Nothing Then
        Else
            sData = ""
            recCount = 0
            ' data has one slot per table row, deleted rows included, so recCount matches the
            ' row's position in the table during this first loop.
            ReDim data(dt.Rows.Count - 1)
            _RecordCount = dt.Rows.Count
            For Each dr In dt.Rows
                data(recCount) = New TELTANORSystem.Databases.BDEVOL.D_BUDGET("dummy")
                ' Each record starts as a blank record of the server's size, then gets the search
                ' key copied into all its key fields.
                data(recCount) = data(recCount).FromString(Space(TELTANORSystem.Databases.BDEVOL.D_BUDGET.GetSize(_MySocketProxy.ServerDataType)), _
                                                                        _MySocketProxy.ServerDataType)

                data(recCount).Acctclass = StripAcct(_SearchParms.AcctClass.ToString)
                data(recCount).Acctclass2 = StripAcct(_SearchParms.AcctClass.ToString)

                data(recCount).DiNo = _SearchParms.District
                data(recCount).DiNo2 = _SearchParms.District
                data(recCount).DiNo3 = _SearchParms.District
                data(recCount).YrNo = _SearchParms.Year
                data(recCount).YrNo2 = _SearchParms.Year
                data(recCount).YrNo3 = _SearchParms.Year
                data(recCount).Model = _SearchParms.Model
                data(recCount).Model3 = _SearchParms.Model

                ' A deleted row's current values cannot be read, so the row only gets an empty
                ' Acctclass, which makes the send loop drop it.
                If dr.RowState = DataRowState.Deleted Then
                    data(recCount).Acctclass = "" ' set acctclass to nothing, and don't add the row
                Else
                    ' Null mode flags are set to False first, so the ToString checks below see
                    ' "false".
                    If dr("gACAmountMode") Is DBNull.Value Then dr("gACAmountMode") = False
                    If dr("gACFTEMode") Is DBNull.Value Then dr("gACFTEMode") = False
                    Dim NewAmount As Boolean = True
                    If dr("gACAmountMode").ToString.ToLower() = "false" Or dr("gACAmountMode") Is DBNull.Value Then NewAmount = False
                    Dim NewFte As Boolean = True
                    If dr("gACFTEMode").ToString.ToLower() = "false" Or dr("gACFTEMode") Is DBNull.Value Then NewFte = False
                    ' The recalculation path runs only for added or modified rows that have a
                    ' non-zero entry, a mode flag set, or description text. Other rows resend
                    ' their stored original values with their old audit fields.
                    If dr.RowState <> DataRowState.Unchanged And (Val(dr("gACAmount").ToString) <> 0 Or (Val(dr("gACAmount").ToString) = 0 And NewAmount) _
                            Or (Val(dr("gACFTE").ToString) <> 0 Or (Val(dr("gACFTE").ToString) = 0 And NewFte)) _
                            Or dr("gACDesc").ToString.Length > 0 Or dr("gACDesc2").ToString.Length > 0) Then

                        Try
                            Try
                                ' With no entry, the original value is sent. In replace mode the
                                ' entry becomes the value. In add mode it is added: original
                                ' 100.00 plus entry 25 sends 125.00. The new total becomes the
                                ' original and the entry is cleared, so saving again does not add
                                ' 25 a second time.
                                If dr("gACAmount") Is DBNull.Value Then
                                    data(recCount).Amount = CDec(String.Format("{0:F2}", dr("gACAmountOriginal").ToString()))
                                Else
                                    If dr("gACAmountMode").ToString = "True" Then
                                        data(recCount).Amount = CDec(String.Format("{0:F2}", CDbl(dr("gACAmount")).ToString()))
                                        dr("gACAmountOriginal") = CDbl(dr("gACAmount"))
                                    Else
                                        data(recCount).Amount = CDec(String.Format("{0:F2}", (CDbl(dr("gACAmountOriginal")) + CDbl(dr("gACAmount"))).ToString()))
                                        dr("gACAmountOriginal") = (CDbl(dr("gACAmountOriginal")) + CDbl(dr("gACAmount")))
                                    End If
                                    dr("gACAmount") = System.DBNull.Value
                                    dr("gACAmountMode") = False
                                    dr("gACAmountNew") = dr("gACAmountOriginal")
                                End If
                            Catch ex As Exception
                                data(recCount).Amount = 0
                                dr("gACAmount") = System.DBNull.Value
                                dr("gACAmountMode") = False
                                dr("gACAmountNew") = System.DBNull.Value
                                dr("gACAmountOriginal") = System.DBNull.Value
                            End Try
                            ' FTE follows the same rules with four decimals: original 0.5000 plus
                            ' entry 0.25 sends 0.7500.
                            Try
                                If dr("gACFTE") Is DBNull.Value Then
                                    data(recCount).Fte = CDec(String.Format("{0:F4}", dr("gACFTEOriginal").ToString()))
                                Else
                                    If dr("gACFTEMode").ToString = "True" Then
                                        data(recCount).Fte = CDec(String.Format("{0:F4}", CDbl(dr("gACFTE")).ToString()))
                                        dr("gACFTEOriginal") = CDbl(dr("gACFTE"))
                                    Else
                                        data(recCount).Fte = CDec(String.Format("{0:F4}", (CDbl(dr("gACFTEOriginal")) + CDbl(dr("gACFTE"))).ToString()))
                                        dr("gACFTEOriginal") = (CDbl(dr("gACFTEOriginal")) + CDbl(dr("gACFTE")))
                                    End If
                                    dr("gACFTE") = System.DBNull.Value
                                    dr("gACFTEMode") = False
                                    dr("gACFTENew") = dr("gACFTEOriginal")
                                End If
                            Catch ex As Exception
                                data(recCount).Fte = 0
                                dr("gACFTE") = System.DBNull.Value
                                dr("gACFTEMode") = False
                                dr("gACFTENew") = System.DBNull.Value
                                dr("gACFTEOriginal") = System.DBNull.Value
                            End Try

                            data(recCount).Desc = dr("gACDesc").ToString
                            data(recCount).Desc2 = dr("gACDesc2").ToString
                            ' Recalculated rows are stamped with today's date, time 0 and source
                            ' ACCTMNT, and the same stamp is written back to the row.
                            data(recCount).AuditDate = Today
                            data(recCount).AuditTime = 0
                            Try
                                dr("gACAuditDateandTime") = DBNull.Value
                            Catch ex As Exception
                            End Try
                            dr("gACAuditDate") = data(recCount).AuditDate
                            dr("gACAuditTime") = 0
                            data(recCount).Status2 = " "
                            data(recCount).OdoNumber = CInt(dr("gACOdometer"))
                            ' Line numbers follow table order starting at 1, with deleted rows
                            ' counted.
                            data(recCount).Line = recCount + 1
                            ' First letter of the status word: Closed gives C, Locked gives L,
                            ' Open gives O.
                            data(recCount).Status1 = Left(dr("gACStatus").ToString, 1)
                            data(recCount).AuditId = "    "
                            data(recCount).SourceId = "ACCTMNT"
                            dr("gACSourceID") = "ACCTMNT"
                        Catch
                        End Try
                    Else
                        ' Rows without new entries resend their stored values. Empty audit fields
                        ' fall back to today, time 0, status O, four spaces and ACCTMNT.
                        Try
                            data(recCount).Amount = CDec(String.Format("{0:F2}", dr("gACAmountOriginal").ToString()))
                        Catch ex As Exception
                            data(recCount).Amount = 0
                        End Try
                        Try
                            data(recCount).Fte = CDec(String.Format("{0:F4}", dr("gACFTEOriginal").ToString()))
                        Catch ex As Exception
                            data(recCount).Fte = 0
                        End Try
                        data(recCount).Desc = dr("gACDesc").ToString
                        data(recCount).Desc2 = dr("gACDesc2").ToString
                        data(recCount).AuditDate = CDate(IIf(dr("gACAuditDate").ToString.Length > 0, dr("gACAuditDate"), Today))
                        data(recCount).AuditTime = CInt(IIf(dr("gACAuditTime").ToString.Length > 0, dr("gACAuditTime"), 0))
                        data(recCount).Status2 = " "
                        data(recCount).OdoNumber = CInt(IIf(dr("gACOdometer").ToString.Length > 0, dr("gACOdometer"), 0))
                        data(recCount).Line = recCount + 1
                        data(recCount).Status1 = IIf(dr("gACStatus").ToString.Length > 0, dr("gACStatus").ToString, "O").ToString
                        data(recCount).AuditId = IIf(dr("gACAuditID").ToString.Length > 0, dr("gACAuditID").ToString, "    ").ToString
                        data(recCount).SourceId = IIf(dr("gACSourceID").ToString.Length > 0, dr("gACSourceID").ToString, "ACCTMNT").ToString
                    End If
                End If
                recCount = recCount + 1
            Next
            sData = ""
            recCount = 0
            ' Keeps records with a non-empty Acctclass and some amount, FTE or description,
            ' appending each to sData. Once sData passes 7600 characters, a 07/02/02 batch goes
            ' out with the record size and count. With 200-character records, the 39th record
            ' makes sData 7800 long and those 39 go out together, so a batch can exceed 7600 by up
            ' to one record.
            For loopCntr As Integer = 0 To data.Length - 1
                If data(loopCntr).Acctclass.ToString.Length > 0 And (data(loopCntr).Amount <> 0 Or data(loopCntr).Fte <> 0 Or data(loopCntr).Desc.Trim.Length <> 0) Then
                    sData = sData & data(loopCntr).AsString(_MySocketProxy.ServerDataType)
                    recCount = recCount + 1
                    If sData.Length > 7600 Then
                        TELTANORSystem.TELTANORNetBase.TELTANORGlobal.ShowProgress(TELTANORSystem.TELTANORNetBase.TELTANORGlobal.ApplicationFriendlyName, "Processing Models" & ShowStopWatch(myStopWatch, 4), loopCntr, True, False, 0)
                        UpdateSocket.SendCommand(New TELTANORSystem.ConstantsAndStructures.TELTANORDataStructures.ServerCommandInfo(UpdateSocket.TaskInfo, "07", "02", "02", "Y", sData, "BDEVOL", "D_BUDGET", TELTANORSystem.Databases.BDEVOL.D_BUDGET.GetSize(_MySocketProxy.ServerDataType), recCount))
                        ' recCount now counts records in the current batch and restarts at 0 after
                        ' each send.
                        recCount = 0
                        sData = ""
                    End If
                End If
            Next
            ' Whatever is left after the loop goes out as the final, shorter batch.
            If sData.Length > 0 Then
                TELTANORSystem.TELTANORNetBase.TELTANORGlobal.ShowProgress(TELTANORSystem.TELTANORNetBase.TELTANORGlobal.ApplicationFriendlyName, "Processing Models" & ShowStopWatch(myStopWatch, 4), recCount, True, False, 0)
                UpdateSocket.SendCommand(New TELTANORSystem.ConstantsAndStructures.TELTANORDataStructures.ServerCommandInfo(UpdateSocket.TaskInfo, "07", "02", "02", "Y", sData, "BDEVOL", "D_BUDGET", TELTANORSystem.Databases.BDEVOL.D_BUDGET.GetSize(_MySocketProxy.ServerDataType), recCount))
            End If
        End If


        ' The closing command carries District, Year, the first two characters of Model and the
        ' full AcctClass.
        sData = String.Format("{0:00}", _SearchParms.District) & _
                String.Format("{0:00}", _SearchParms.Year) & _
                String.Format("{0:00}", Left(_SearchParms.Model, 2)) & _
                _SearchParms.AcctClass.ToString

        UpdateSocket.SendCommand(New TELTANORSystem.ConstantsAndStructures.TELTANORDataStructures.ServerCommandInfo(UpdateSocket.TaskInfo, "07", "02", "03", "Y", sData, "BDEVOL", "D_BUDGET", 56, 0))
        ' Runs right after the last command is queued and before the reply arrives. Deleted rows
        ' leave the table and every row becomes Unchanged, whatever the server's reply or a
        ' timeout.
        _SearchBudgetData_DataSet.AcceptChanges()

        ' Waits for AccountUpdateDone or the timeout, as in UpdateAccountData.
        Do While _IsUpdating
            Windows.Forms.Application.DoEvents()
        Loop
        Do While _IsProcessing = True
            Windows.Forms.Application.DoEvents()
        Loop
    End Sub

End Class
