' Runs budget action searches and updates against the server through the shared socket callback in
' EntryPoint, and keeps the results as arrays and DataSets for the form. Each search or update
' attaches its reply, status, timeout and cancel-check handlers to EntryPoint._SocketCallBack and
' sends a fixed-width command. It then pumps Windows messages until a handler clears _IsSearching
' or _IsUpdating, and after that _IsProcessing. Reply handlers detach themselves, split the cached
' records, fill SearchAllData or SearchOneData entries and rebuild the matching table, then clear
' _Have_BA_Error so the record counts become visible. UpdateData sends the rows of the
' BudgetActionOne table, so SearchBudgetActionOne or SetupNewAdd must build that table first.
Option Explicit On
Imports TELTANORSystem
Imports TELTANORSystem.Databases.BDEVOL
Imports TELTANORSystem.Databases.GLDSYS

Public Class InfoBudgetAction
    Private _Server_Error As String = ""
    ''' <summary>
    ''' Starts True so both record counts read 0 until a search reply handler or SetupNewAdd
    ''' clears it. Clear sets it back to True.
    ''' </summary>
    Private _Have_BA_Error As Boolean = True
    ''' <summary>
    ''' Set to True just before a search command is sent and cleared by the reply handler or a
    ''' timeout handler. The search methods spin on it.
    ''' </summary>
    Private _IsSearching As Boolean = False
    ''' <summary>
    ''' Set by UpdateData and cleared by UpdateDone or the search-one timeout handler. UpdateData
    ''' waits on it.
    ''' </summary>
    Private _IsUpdating As Boolean = False
    ''' <summary>
    ''' True while a reply handler is parsing records or reporting an update result. The waiting
    ''' method therefore also waits for that work to end, not only for the reply to arrive.
    ''' </summary>
    Private _IsProcessing As Boolean = False
    Private _AcctClass As String
    ''' <summary>
    ''' Model, District and Year copies are taken from _SearchParms at the start of each search
    ''' method.
    ''' </summary>
    Private _Model As String
    Private _District As String
    Private _Year As String

    Private _SearchGLAccountData As AccountSearchGLAccountData
    Private _SearchAccountData As AccountSearchAccountData

    Private _SearchParms As BASearchParms
    ''' <summary>
    ''' Holds one entry per record from the last search-one reply. After a reply with no records it
    ''' holds one blank entry while _RecordCountOne stays 0.
    ''' </summary>
    Private _SearchOneData() As SearchOneData
    ''' <summary>
    ''' Holds the BudgetActionOne table that UpdateData reads. It becomes Nothing if building or
    ''' filling the table throws.
    ''' </summary>
    Private _SearchOneData_DataSet As New DataSet
    Private _RecordCountOne As Integer = 0
    ''' <summary>
    ''' Holds one entry per record from the last search-all reply. After an empty reply it holds one
    ''' blank entry, and after a timeout it stays erased.
    ''' </summary>
    Private _SearchAllData() As SearchAllData
    ''' <summary>
    ''' Replaced by a new DataSet on every search-all reply, holding the BudgetActionAll table. It
    ''' is set to Nothing if building that table throws.
    ''' </summary>
    Private _SearchAllData_DataSet As New DataSet
    Private _RecordCountAll As Integer = 0
    ''' <summary>
    ''' These are the header values sent by UpdateData. A search-one reply overwrites them from the
    ''' last record it parses.
    ''' </summary>
    Private _BudgetActionDescription As String
    Private _BudgetActionDate As Date
    Public Property BudgetActionDescription() As String
        Get
            Return (_BudgetActionDescription)
        End Get
        Set(ByVal Value As String)
            _BudgetActionDescription = Value
        End Set
    End Property
    Public Property BudgetActionDate() As Date
        Get
            Return (_BudgetActionDate)
        End Get
        Set(ByVal Value As Date)
            _BudgetActionDate = Value
        End Set
    End Property
    Public Property SearchParms() As BASearchParms
        Get
            Return (_SearchParms)
        End Get
        Set(ByVal Value As BASearchParms)
            _SearchParms = Value
        End Set
    End Property
    Public ReadOnly Property RecordCountOne() As Integer
        Get
            ' This count reads 0 until a search reply or SetupNewAdd has cleared the error flag.
            If _Have_BA_Error Then
                _RecordCountOne = 0
            End If
            Return (_RecordCountOne)
        End Get
    End Property
    Public ReadOnly Property RecordCountAll() As Integer
        Get
            If _Have_BA_Error Then
                _RecordCountAll = 0
            End If
            Return (_RecordCountAll)
        End Get
    End Property
    Public ReadOnly Property Server_Error() As String
        Get
            Return (_Server_Error)
        End Get
    End Property
    Public ReadOnly Property Have_BA_Error() As Boolean
        Get
            Return (_Have_BA_Error)
        End Get
    End Property
    Public ReadOnly Property Result_GLAccount() As ACCOUNT
        Get
            Result_GLAccount = _SearchGLAccountData.Account
        End Get
    End Property
    Public Property Result_Account() As D_ACCOUNT
        Get
            Result_Account = _SearchAccountData.Account
        End Get
        Set(ByVal Value As D_ACCOUNT)
            _SearchAccountData.Account = Value
        End Set
    End Property
    ''' <summary>
    ''' Indexes the search-all results from 0 to RecordCountAll - 1. After an empty reply, index 0
    ''' is a blank record, and any index outside the array throws.
    ''' </summary>
    Default Public ReadOnly Property Result_BA(ByVal idx As Integer) As D_BUDGET_ACTION
        Get
            Result_BA = _SearchAllData(idx).BA
        End Get
    End Property
    Public Property SearchAllDataAsDataset() As DataSet
        Get
            Return (_SearchAllData_DataSet)
        End Get
        Set(ByVal Value As DataSet)
            _SearchAllData_DataSet = Value
        End Set
    End Property
    Public Property SearchOneDataAsDataset() As DataSet
        Get
            Return (_SearchOneData_DataSet)
        End Get
        Set(ByVal Value As DataSet)
            _SearchOneData_DataSet = Value
        End Set
    End Property
    ''' <summary>
    ''' Lets friend code check whether a search command is still waiting for its reply.
    ''' </summary>
    Protected Friend ReadOnly Property IsSearching() As Boolean
        Get
            IsSearching = _IsSearching
        End Get
    End Property
    ''' <summary>
    ''' Holds the search inputs as text. Each ToString method packs them into the fixed-width layout
    ''' one server command expects, padding short values with spaces and cutting long ones.
    ''' </summary>
    Public Structure BASearchParms
        Public District As String
        Public Year As String
        Public Model As String
        Public BAFrom As String
        Public BATo As String
        Public DateFrom As String
        Public DateTo As String
        Public MaxRecords As String
        Public AcctClass As String

        Public Function ToStringAcctSearchParms() As String
            ' Account search parms 
            Dim sbParm As New System.Text.StringBuilder
            ' Left(value & Space(n), n) pads or truncates to exactly n characters, so district "5"
            ' becomes "5 " and "123" becomes "12". The result is 54 characters.
            sbParm.Append(Left(Me.District & Space(2), 2)) ' district
            sbParm.Append(Left(Me.Year & Space(2), 2)) ' year 
            ' The account class passes through modMain.StripAcct before it is fit to 50
            ' characters.
            sbParm.Append(Left(modMain.StripAcct(Me.AcctClass) & Space(50), 50)) ' acct  
            Return sbParm.ToString
        End Function
        Public Function ToStringSearchOneParms() As String
            ' BA search one parms
            Dim sbParm As New System.Text.StringBuilder
            sbParm.Append(Left(Me.District & Space(2), 2)) ' district 1-2
            sbParm.Append(Left(Me.Year & Space(2), 2)) ' year 3-4
            sbParm.Append(Left(Me.Model & Space(2), 2)) ' model 5-6
            ' Val turns BAFrom into a number and Format zero-fills it to six digits, so "42"
            ' becomes "000042" and non-numeric text gives "000000". The whole string is 12
            ' characters.
            sbParm.Append(Left(Format(Val(Me.BAFrom), "000000") & Space(6), 6)) ' begin 7-12
            Return (sbParm.ToString)
        End Function
        Public Function ToStringSearchAllParms() As String
            ' BA search all parms
            Dim sbParm As New System.Text.StringBuilder
            sbParm.Append(Left(Me.District & Space(2), 2)) ' district 1-2
            sbParm.Append(Left(Me.Year & Space(2), 2)) ' year 3-4
            sbParm.Append(Left(Me.Model & Space(2), 2)) ' model 5-6
            ' Unlike the search-one string, BAFrom and BATo are copied as typed, only padded or
            ' cut to six characters.
            sbParm.Append(Left(Me.BAFrom & Space(6), 6)) ' begin 7-12
            sbParm.Append(Left(Me.BATo & Space(6), 6)) ' end 13-18
            sbParm.Append(Left(Me.DateFrom & Space(8), 8)) ' begin change date 19-26
            sbParm.Append(Left(Me.DateTo & Space(8), 8)) ' end change date 27-34
            ' MaxRecords is right-aligned: 15 spaces are put in front and the last 8 characters
            ' kept. "500" becomes five spaces then "500", and a value longer than 8 keeps only its
            ' last 8 characters. The full string is 42 characters.
            sbParm.Append(Right(Space(15) & Me.MaxRecords, 8)) ' max records 35-42
            ToStringSearchAllParms = sbParm.ToString
        End Function
    End Structure
    ''' <summary>
    ''' Holds one parsed search-one record: the 30-character description and 8-character date that
    ''' come before each record in the reply, plus the budget action record itself.
    ''' </summary>
    Public Structure SearchOneData
        Friend BA As D_BUDGET_ACTION ' budget action record 
        Public MainDesc As String
        Public MainDate As String
        ''' <summary>
        ''' Visual Basic structures cannot declare a parameterless constructor. The string argument
        ''' only selects this constructor, which fills the fields with a new record and empty
        ''' strings.
        ''' </summary>
        Public Sub New(ByVal dummy As String)
            Me.BA = New D_BUDGET_ACTION("New")
            Me.MainDesc = ""
            Me.MainDate = ""
        End Sub
    End Structure
    Public Structure SearchAllData
        Public BA As D_BUDGET_ACTION ' budget action record 
        Public MainDesc As String
        Public MainDate As String
        Public Sub New(ByVal dummy As String)
            Me.BA = New D_BUDGET_ACTION("New")
            Me.MainDesc = ""
            Me.MainDate = ""
        End Sub
    End Structure
    Public Structure AccountSearchGLAccountData
        Friend Account As ACCOUNT
        Sub New(ByVal dummy As String)
            Me.Account = New ACCOUNT("New")
        End Sub
    End Structure
    Public Structure AccountSearchAccountData
        Friend Account As D_ACCOUNT
        Sub New(ByVal dummy As String)
            Me.Account = New D_ACCOUNT("New")
        End Sub
    End Structure
    ''' <summary>
    ''' Resets only the error flag and both counts. The result arrays and DataSets keep their
    ''' contents.
    ''' </summary>
    Public Sub Clear()
        _Have_BA_Error = True
        _RecordCountOne = 0
        _RecordCountAll = 0
    End Sub
    ''' <summary>
    ''' Raised by the callback when the server does not answer a search-all command. It detaches the
    ''' same four handlers SearchBudgetActionAll attached and clears both wait flags, which ends
    ''' that method's wait loops.
    ''' </summary>
    Private Sub HandleBudgetActionAllTimeout(ByVal sender As Object)
        ' Any exception from detaching is ignored, so the flags below are still cleared.
        Try
            RemoveHandler EntryPoint._SocketCallBack.NotifyReceiveComplete, AddressOf Me.ProcessBudgetActionAllSearch
            RemoveHandler EntryPoint._SocketCallBack.NotifyReceiveStatus, AddressOf Me.ProcessBudgetActionAllSearchStatus
            RemoveHandler EntryPoint._SocketCallBack.NotifyServerTimeout, AddressOf Me.HandleBudgetActionAllTimeout
            RemoveHandler EntryPoint._SocketCallBack.NotifyReceiveCheckCancel, AddressOf Me.ProcessQuickSearchCheckCancelAll
        Catch e As Exception

        End Try
        _IsSearching = False
        _IsProcessing = False
        EntryPoint._mainForm.DisplayStatus("Server timed out")
    End Sub
    ''' <summary>
    ''' Also attached as the timeout handler by UpdateData. It detaches the search-one handlers
    ''' and UpdateDone, and clears the update flag.
    ''' </summary>
    Private Sub HandleBudgetActionOneTimeout(ByVal sender As Object)
        ' RemoveHandler for a handler that is not attached does nothing, so one method can serve
        ' both the search-one wait and the update wait.
        Try
            RemoveHandler EntryPoint._SocketCallBack.NotifyReceiveComplete, AddressOf Me.ProcessBudgetActionOneSearch
            RemoveHandler EntryPoint._SocketCallBack.NotifyReceiveStatus, AddressOf Me.ProcessBudgetActionOneSearchStatus
            RemoveHandler EntryPoint._SocketCallBack.NotifyServerTimeout, AddressOf Me.HandleBudgetActionOneTimeout
            RemoveHandler EntryPoint._SocketCallBack.NotifyReceiveCheckCancel, AddressOf Me.ProcessQuickSearchCheckCancel
            RemoveHandler EntryPoint._SocketCallBack.NotifyReceiveComplete, AddressOf Me.UpdateDone
        Catch e As Exception

        End Try
        _IsUpdating = False
        _IsSearching = False
        _IsProcessing = False
        EntryPoint._mainForm.DisplayStatus("Server timed out")
    End Sub
    ''' <summary>
    ''' Raised through NotifyReceiveCheckCancel during a search-one reply. It answers the server
    ''' with a last argument of "01" when the main form's search button is enabled and "Stop"
    ''' otherwise, clearing the status text in the second case.
    ''' </summary>
    Protected Friend Sub ProcessQuickSearchCheckCancel(ByVal sender As Object, ByRef MH As TELTANORNetBase.TELTANORSocketProxy.MessageHeaderNET, ByVal strInfo As String, ByVal ServerReqStatus As TELTANORNetBase.TELTANORSocketProxy.ServerRequestStatus)
        'in case user wants to cancel
        If EntryPoint._mainForm.tsbSearch.Enabled = True Then
            EntryPoint._MySocketProxy.SendCommand(New ConstantsAndStructures.TELTANORDataStructures.ServerCommandInfo(EntryPoint._MySocketProxy.TaskInfo, "13", "02", "07", "N", "01"))
        Else
            EntryPoint._MySocketProxy.SendCommand(New ConstantsAndStructures.TELTANORDataStructures.ServerCommandInfo(EntryPoint._MySocketProxy.TaskInfo, "13", "02", "07", "N", "Stop"))
            EntryPoint._mainForm.DisplayStatus("")
        End If
    End Sub
    ''' <summary>
    ''' Works like ProcessQuickSearchCheckCancel, but sends "01" as the second code, the same code
    ''' SearchBudgetActionAll uses for its search command.
    ''' </summary>
    Protected Friend Sub ProcessQuickSearchCheckCancelAll(ByVal sender As Object, ByRef MH As TELTANORNetBase.TELTANORSocketProxy.MessageHeaderNET, ByVal strInfo As String, ByVal ServerReqStatus As TELTANORNetBase.TELTANORSocketProxy.ServerRequestStatus)
        'in case user wants to cancel
        If EntryPoint._mainForm.tsbSearch.Enabled = True Then
            EntryPoint._MySocketProxy.SendCommand(New ConstantsAndStructures.TELTANORDataStructures.ServerCommandInfo(EntryPoint._MySocketProxy.TaskInfo, "13", "01", "07", "N", "01"))
        Else
            EntryPoint._MySocketProxy.SendCommand(New ConstantsAndStructures.TELTANORDataStructures.ServerCommandInfo(EntryPoint._MySocketProxy.TaskInfo, "13", "01", "07", "N", "Stop"))
            EntryPoint._mainForm.DisplayStatus("")
        End If
    End Sub
    ''' <summary>
    ''' Sends the BudgetActionOne rows as a new budget action in three stages: one header command,
    ''' one or more data commands carrying packed rows, and a final "Done" command. It blocks,
    ''' pumping messages, until UpdateDone or the search-one timeout clears _IsUpdating and then
    ''' _IsProcessing.
    ''' </summary>
    Protected Friend Sub UpdateData(ByRef UpdateSocket As TELTANORNetBase.TELTANORSocketProxy)
        Dim dt As New System.Data.DataTable
        ' Precondition: the table must already exist from SearchBudgetActionOne or SetupNewAdd.
        ' Otherwise dt is Nothing and reading its rows throws.
        dt = _SearchOneData_DataSet.Tables.Item("BudgetActionOne")

        Dim dc As System.Data.DataColumn = New DataColumn()
        Dim dr As DataRow
        Dim i As Integer
        ' The handlers are attached before any command is sent, so a fast reply is not missed.
        AddHandler EntryPoint._SocketCallBack.NotifyReceiveComplete, AddressOf Me.UpdateDone
        AddHandler EntryPoint._SocketCallBack.NotifyServerTimeout, AddressOf Me.HandleBudgetActionOneTimeout
        _IsUpdating = True
        Dim ns As String
        i = 0
        EntryPoint._mainForm.DisplayStatus("Processing Budget Action Update")
        TELTANORNetBase.TELTANORGlobal.ShowProgress(TELTANORNetBase.TELTANORGlobal.ApplicationFriendlyName, "Processing Budget Action Update" & modMain.ShowStopWatch(modMain.myStopWatch, 4), 1, True, False, 0)
        ' The header holds district, year and the first two characters of the model, each
        ' Val-converted and zero-filled to two digits (district "5" gives "05"). Then come the
        ' literal "Y000000", the action date as yyyyMMdd, the description and 30 trailing spaces.
        ns = Format(Val(_SearchParms.District), "00") & Format(Val(_SearchParms.Year), "00") & Format(Val(Left(_SearchParms.Model, 2)), "00") & "Y000000" & Format((_BudgetActionDate), "yyyyMMdd") & _BudgetActionDescription & StrDup(30, " ").Substring(0, 30)
        UpdateSocket.SendCommand(New ConstantsAndStructures.TELTANORDataStructures.ServerCommandInfo(UpdateSocket.TaskInfo, "04", "02", "01", "Y", ns, "QUICK", "QUICK", 130, 0))
        ns = ""
        For Each dr In dt.Rows
            ' Each row becomes a 137-character record: account 50, amount 17, 9 spaces,
            ' description 30, "N", then 30 spaces. 137 is also the record length passed with each
            ' data command.
            Dim sBAUpdate As New System.Text.StringBuilder
            sBAUpdate.Append(Left(StripAcct(CStr(dr.Item("gBAAcct"))) & Space(50), 50)) 'Account
            ' The amount is written with two decimals and right-aligned in 17 characters, so
            ' 1234.5 becomes ten spaces then "1234.50".
            sBAUpdate.Append(Right(StrDup(17, " ") & String.Format("{0:F2}", CType(dr.Item("gBAAmount"), Double)), 17)) 'Available
            sBAUpdate.Append(StrDup(9, " "))
            sBAUpdate.Append(Left(dr.Item("gBADesc").ToString & Space(30), 30)) 'Description
            sBAUpdate.Append("N")
            sBAUpdate.Append(StrDup(30, " "))
            ns = ns & sBAUpdate.ToString
            i = i + 1
            ' The test runs after the row is appended, so a batch is sent once one more row would
            ' pass 7600 characters. With 137-character rows, 54 rows make 7398, and adding 137
            ' gives 7535, so the batch is kept. 55 rows make 7535, and adding 137 gives 7672, so
            ' those 55 rows are sent, with i as the row count of that batch.
            If (ns.Length + sBAUpdate.Length) > 7600 Then
                TELTANORNetBase.TELTANORGlobal.ShowProgress(TELTANORNetBase.TELTANORGlobal.ApplicationFriendlyName, "Processing Budget Action" & modMain.ShowStopWatch(modMain.myStopWatch, 4), i, True, False, 0)
                UpdateSocket.SendCommand(New ConstantsAndStructures.TELTANORDataStructures.ServerCommandInfo(UpdateSocket.TaskInfo, "04", "02", "02", "Y", ns, "QUICK", "QUICK", 137, i))
                i = 0
                ns = ""
            End If
        Next
        ' Sends the remaining rows. An empty table sends no data command at all, only the header
        ' and the done flag.
        If ns.Length > 0 Then
            TELTANORNetBase.TELTANORGlobal.ShowProgress(TELTANORNetBase.TELTANORGlobal.ApplicationFriendlyName, "Processing Budget Action" & modMain.ShowStopWatch(modMain.myStopWatch, 4), i, True, False, 0)
            UpdateSocket.SendCommand(New ConstantsAndStructures.TELTANORDataStructures.ServerCommandInfo(UpdateSocket.TaskInfo, "04", "02", "02", "Y", ns, "QUICK", "QUICK", 137, i))
        End If

        'now send the done flag to the server
        UpdateSocket.SendCommand(New ConstantsAndStructures.TELTANORDataStructures.ServerCommandInfo(UpdateSocket.TaskInfo, "04", "02", "03", "Y", "Done", "QUICK", "QUICK", 100, 0))
        ' DoEvents keeps window and socket events flowing so the reply handlers can run while this
        ' method waits.
        While _IsUpdating
            System.Windows.Forms.Application.DoEvents()
        End While
        While _IsProcessing
            System.Windows.Forms.Application.DoEvents()
        End While
    End Sub
    ''' <summary>
    ''' Reply handler for the update. It detaches itself and the timeout handler, closes the
    ''' progress display and reports the outcome. It then clears _IsProcessing, which releases
    ''' UpdateData's second wait loop.
    ''' </summary>
    Protected Friend Sub UpdateDone(ByVal sender As Object, ByRef MH As TELTANORNetBase.TELTANORSocketProxy.MessageHeaderNET, ByVal strInfo As String, ByVal ServerReqStatus As TELTANORNetBase.TELTANORSocketProxy.ServerRequestStatus)
        RemoveHandler EntryPoint._SocketCallBack.NotifyReceiveComplete, AddressOf Me.UpdateDone
        RemoveHandler EntryPoint._SocketCallBack.NotifyServerTimeout, AddressOf Me.HandleBudgetActionOneTimeout
        _IsProcessing = True
        _IsUpdating = False
        EntryPoint._mainForm.DisplayStatus("")
        TELTANORNetBase.TELTANORGlobal.CloseProgress()
        ' A status of "04" takes the failure branch and shows the server's text. Otherwise a
        ' message appears only when strParm6_1 is not blank and not "000000". It shows one number
        ' if strParm6_2 is blank or equal, and a range otherwise: "000101" and "000103" give
        ' "Budget Actions created - Number:000101 - 000103".
        If MH.strStatus <> "04" Then
            If MH.strParm6_1.Trim.Length > 0 And MH.strParm6_1 <> "000000" Then
                If MH.strParm6_2.Trim.Length > 0 Then
                    If MH.strParm6_1.Trim = MH.strParm6_2.Trim Then
                        MsgBox("Budget Action created - Number:" & MH.strParm6_1, MsgBoxStyle.Information, "Create Budget Action")
                    Else
                        MsgBox("Budget Actions created - Number:" & MH.strParm6_1 & " - " & MH.strParm6_2, MsgBoxStyle.Information, "Create Budget Action")
                    End If
                Else
                    MsgBox("Budget Action created - Number:" & MH.strParm6_1, MsgBoxStyle.Information, "Create Budget Action")
                End If
            End If
        Else
            EntryPoint._mainForm.DisplayStatus(strInfo)
            MsgBox("There was a problem updating the Budget Action records.  " & strInfo, MsgBoxStyle.Critical, "Create Budget Action")
            EntryPoint._mainForm.DisplayStatus("")
        End If
        _IsProcessing = False
    End Sub
    Private Sub ProcessBudgetActionAllSearchStatus(ByVal sender As Object, ByRef MH As TELTANORNetBase.TELTANORSocketProxy.MessageHeaderNET, ByVal strInfo As String, ByVal ServerReqStatus As TELTANORNetBase.TELTANORSocketProxy.ServerRequestStatus)
        ' strInfo carries three 8-character counts back to back: found at 0, read at 8 and
        ' qualified at 16. Val drops the leading zeros, so "00000120" shows as 120. Text shorter
        ' than 24 characters makes Substring throw.
        EntryPoint._mainForm.DisplayStatus("Records Found: " & Format(Val(strInfo.Substring(0, 8)), "#######0") & " Read: " & Format(Val(strInfo.Substring(8, 8)), "#######0") & " Qualified: " & Format(Val(strInfo.Substring(16, 8)), "#######0"))
        ' DoEvents lets the status bar repaint between status messages.
        System.Windows.Forms.Application.DoEvents()
    End Sub
    Private Sub ProcessBudgetActionOneSearchStatus(ByVal sender As Object, ByRef MH As TELTANORNetBase.TELTANORSocketProxy.MessageHeaderNET, ByVal strInfo As String, ByVal ServerReqStatus As TELTANORNetBase.TELTANORSocketProxy.ServerRequestStatus)
        EntryPoint._mainForm.DisplayStatus(strInfo)
    End Sub
    ''' <summary>
    ''' Reply handler for the search-all command. It first detaches the four search handlers so
    ''' later events do not run it again, and marks the search done but still processing. It then
    ''' parses the cached records into _SearchAllData, rebuilds the BudgetActionAll table, and
    ''' finally clears _IsProcessing and the error flag.
    ''' </summary>
    Private Sub ProcessBudgetActionAllSearch(ByVal sender As Object, ByRef MH As TELTANORNetBase.TELTANORSocketProxy.MessageHeaderNET, ByVal strInfo As String, ByVal ServerReqStatus As TELTANORNetBase.TELTANORSocketProxy.ServerRequestStatus)
        Dim liRecords As String()
        Dim lsRecords As String()
        RemoveHandler EntryPoint._SocketCallBack.NotifyReceiveComplete, AddressOf Me.ProcessBudgetActionAllSearch
        RemoveHandler EntryPoint._SocketCallBack.NotifyReceiveStatus, AddressOf Me.ProcessBudgetActionAllSearchStatus
        RemoveHandler EntryPoint._SocketCallBack.NotifyServerTimeout, AddressOf Me.HandleBudgetActionAllTimeout
        RemoveHandler EntryPoint._SocketCallBack.NotifyReceiveCheckCancel, AddressOf Me.ProcessQuickSearchCheckCancelAll
        _IsProcessing = True
        _IsSearching = False
        ' The search switched on record caching and reset the cache before sending, so Records
        ' holds this reply's data.
        liRecords = EntryPoint._SocketCallBack.Records
        _RecordCountAll = 0
        Dim Dr As DataRow
        Dim Dt As DataTable
        Dim Dc As DataColumn
        ' A first element of Nothing means the reply carried no data. One blank record built from
        ' spaces is stored, and _RecordCountAll stays 0, so that record never becomes a table row.
        If liRecords(LBound(liRecords)) Is Nothing Then
            ReDim _SearchAllData(0)
            _SearchAllData(0).BA = _SearchAllData(0).BA.FromString(Space(D_BUDGET_ACTION.GetSize(EntryPoint._MySocketProxy.ServerDataType)), EntryPoint._MySocketProxy.ServerDataType)
        Else
            ' Each reply record is a 30-character description, an 8-character date and then the
            ' budget action record, hence the record size plus 38. The substrings below cut at 0,
            ' 30 and 38.
            lsRecords = modMain.SplitRecords(liRecords, CInt(D_BUDGET_ACTION.GetSize(EntryPoint._MySocketProxy.ServerDataType) + 38))
            _RecordCountAll = UBound(lsRecords) + 1
            ReDim _SearchAllData(UBound(lsRecords))
            For J As Integer = 0 To UBound(lsRecords)
                _SearchAllData(J) = New SearchAllData("dummy")
                ' Progress is the share done as a percent: record 1 of 4 gives 25 and record 4 of
                ' 4 gives 100.
                TELTANORNetBase.TELTANORGlobal.ShowProgress(TELTANORNetBase.TELTANORGlobal.ApplicationFriendlyName, "Processing " & CStr(J + 1) & " of " & CStr(UBound(lsRecords) + 1) & " records" & modMain.ShowStopWatch(modMain.myStopWatch, 4), CInt(((J + 1) / (UBound(lsRecords) + 1)) * 100), True, False, 0)
                EntryPoint._mainForm.DisplayStatus("Processing " & CStr(J + 1) & " of " & CStr(UBound(lsRecords) + 1) & " records")
                _SearchAllData(J).MainDesc = lsRecords(J).ToString.Substring(0, 30)
                _SearchAllData(J).MainDate = lsRecords(J).ToString.Substring(30, 8)
                _SearchAllData(J).BA = _SearchAllData(J).BA.FromString(lsRecords(J).ToString.Substring(38), EntryPoint._MySocketProxy.ServerDataType)
            Next
        End If
        Dt = New DataTable
        Dt.TableName = "BudgetActionAll"
        Try
            ' A fresh DataSet is built each time, so the previous BudgetActionAll table is dropped
            ' rather than emptied.
            _SearchAllData_DataSet = New DataSet
            Dc = New DataColumn
            Dc.ColumnName = "gBASearchNumber"
            Dc.DataType = System.Type.GetType("System.String")
            Dt.Columns.Add(Dc)

            Dc = New DataColumn
            Dc.ColumnName = "gBASearchDate"
            Dc.DataType = System.Type.GetType("System.String")
            Dt.Columns.Add(Dc)

            Dc = New DataColumn
            Dc.ColumnName = "gBASearchMainDesc"
            Dc.DataType = System.Type.GetType("System.String")
            Dt.Columns.Add(Dc)

            Dc = New DataColumn
            Dc.ColumnName = "gBASearchAuditID"
            Dc.DataType = System.Type.GetType("System.String")
            Dt.Columns.Add(Dc)

            Dc = New DataColumn
            Dc.ColumnName = "gBASearchAcct"
            Dc.DataType = System.Type.GetType("System.String")
            Dt.Columns.Add(Dc)

            Dc = New DataColumn
            Dc.ColumnName = "gBASearchAmount"
            Dc.DataType = System.Type.GetType("System.Decimal")
            Dt.Columns.Add(Dc)

            Dc = New DataColumn
            Dc.ColumnName = "gBASearchDesc"
            Dc.DataType = System.Type.GetType("System.String")
            Dt.Columns.Add(Dc)

            For J As Integer = 0 To _RecordCountAll - 1
                Dr = Dt.NewRow()
                ' A field that fails to convert is skipped silently. The row is still added with
                ' the columns set before the failure.
                Try
                    Dr("gBASearchNumber") = _SearchAllData(J).BA.No
                    Dr("gBASearchDate") = Format(_SearchAllData(J).BA.DateEnt, "MM/dd/yyyy")
                    Dr("gBASearchMainDesc") = _SearchAllData(J).MainDesc
                    Dr("gBASearchAuditID") = _SearchAllData(J).BA.AuditId
                    ' Only the first 50 characters of the account class are formatted for display
                    ' by the main form's account control.
                    Dr("gBASearchAcct") = EntryPoint._mainForm.TeltanorAccountClass0.FormatAcct(Mid(_SearchAllData(J).BA.Acctclass, 1, 50))
                    Dr("gBASearchAmount") = _SearchAllData(J).BA.Amount
                    Dr("gBASearchDesc") = _SearchAllData(J).BA.Desc
                Catch
                End Try
                Dt.Rows.Add(Dr)
            Next
            Dt.AcceptChanges()
            _SearchAllData_DataSet.Tables.Add(Dt)
        Catch
            ' Any failure while building the table leaves SearchAllDataAsDataset returning
            ' Nothing.
            _SearchAllData_DataSet = Nothing
        End Try
        ' Progress is left at 76 with a done message. This handler does not close the progress
        ' display.
        TELTANORNetBase.TELTANORGlobal.ShowProgress(TELTANORNetBase.TELTANORGlobal.ApplicationFriendlyName, "Done processing Accounts" & modMain.ShowStopWatch(modMain.myStopWatch, 4), 76, True, False, 0)
        _IsProcessing = False
        ' Clearing the error flag last makes RecordCountAll report the parsed count from here on.
        _Have_BA_Error = False
    End Sub
    ''' <summary>
    ''' Reply handler for the search-one command, laid out like ProcessBudgetActionAllSearch. It
    ''' also sets the header description and date, and refills the existing BudgetActionOne table in
    ''' place.
    ''' </summary>
    Private Sub ProcessBudgetActionOneSearch(ByVal sender As Object, ByRef MH As TELTANORNetBase.TELTANORSocketProxy.MessageHeaderNET, ByVal strInfo As String, ByVal ServerReqStatus As TELTANORNetBase.TELTANORSocketProxy.ServerRequestStatus)
        Dim liRecords As String()
        Dim lsRecords As String()
        RemoveHandler EntryPoint._SocketCallBack.NotifyReceiveComplete, AddressOf Me.ProcessBudgetActionOneSearch
        RemoveHandler EntryPoint._SocketCallBack.NotifyReceiveStatus, AddressOf Me.ProcessBudgetActionOneSearchStatus
        RemoveHandler EntryPoint._SocketCallBack.NotifyServerTimeout, AddressOf Me.HandleBudgetActionOneTimeout
        RemoveHandler EntryPoint._SocketCallBack.NotifyReceiveCheckCancel, AddressOf Me.ProcessQuickSearchCheckCancel
        _IsProcessing = True
        _IsSearching = False
        liRecords = EntryPoint._SocketCallBack.Records
        _RecordCountOne = 0
        Dim Dr As DataRow
        Dim Dt As DataTable
        Dim Dc As DataColumn
        If liRecords(LBound(liRecords)) Is Nothing Then
            ReDim _SearchOneData(0)
            _SearchOneData(0).BA = _SearchOneData(0).BA.FromString(Space(D_BUDGET_ACTION.GetSize(EntryPoint._MySocketProxy.ServerDataType)), EntryPoint._MySocketProxy.ServerDataType)
        Else
            lsRecords = modMain.SplitRecords(liRecords, CInt(D_BUDGET_ACTION.GetSize(EntryPoint._MySocketProxy.ServerDataType) + 38))
            _RecordCountOne = UBound(lsRecords) + 1
            ReDim _SearchOneData(UBound(lsRecords))
            For J As Integer = 0 To UBound(lsRecords)
                _SearchOneData(J) = New SearchOneData("dummy")
                TELTANORNetBase.TELTANORGlobal.ShowProgress(TELTANORNetBase.TELTANORGlobal.ApplicationFriendlyName, "Processing " & CStr(J + 1) & " of " & CStr(UBound(lsRecords) + 1) & " records" & modMain.ShowStopWatch(modMain.myStopWatch, 4), CInt(((J + 1) / (UBound(lsRecords) + 1)) * 100), True, False, 0)
                EntryPoint._mainForm.DisplayStatus("Processing " & CStr(J + 1) & " of " & CStr(UBound(lsRecords) + 1) & " records")
                _SearchOneData(J).MainDesc = lsRecords(J).ToString.Substring(0, 30)
                _SearchOneData(J).MainDate = lsRecords(J).ToString.Substring(30, 8)
                ' Every record overwrites the header description and date, so after the loop they
                ' hold the values from the last record.
                _BudgetActionDescription = lsRecords(J).ToString.Substring(0, 30)
                _BudgetActionDate = Now
                ' The 8 characters at offset 30 are read as yyyyMMdd and rearranged to yyyy/MM/dd.
                ' If they are not a valid date, the current date set above is kept.
                If IsDate(lsRecords(J).ToString.Substring(30, 4) & "/" & lsRecords(J).ToString.Substring(34, 2) & "/" & lsRecords(J).ToString.Substring(36, 2)) Then
                    _BudgetActionDate = CDate(lsRecords(J).ToString.Substring(30, 4) & "/" & lsRecords(J).ToString.Substring(34, 2) & "/" & lsRecords(J).ToString.Substring(36, 2))
                End If
                _SearchOneData(J).BA = _SearchOneData(J).BA.FromString(lsRecords(J).ToString.Substring(38), EntryPoint._MySocketProxy.ServerDataType)
            Next
        End If
        Dt = New DataTable
        Dt.TableName = "BudgetActionOne"
        Try
            ' The table and its three columns are built only when the DataSet has no tables, and
            ' later replies reuse it. If the DataSet holds tables but none named BudgetActionOne,
            ' Dt below is Nothing, Clear throws, and the catch sets the DataSet to Nothing.
            If _SearchOneData_DataSet.Tables.Count < 1 Then
                _SearchOneData_DataSet = New System.Data.DataSet
                Dc = New DataColumn
                Dc.ColumnName = "gBAAcct"
                Dc.DataType = System.Type.GetType("System.String")
                Dt.Columns.Add(Dc)
                Dc = New DataColumn
                Dc.ColumnName = "gBAAmount"
                Dc.DataType = System.Type.GetType("System.Decimal")
                Dt.Columns.Add(Dc)
                Dc = New DataColumn
                Dc.ColumnName = "gBADesc"
                Dc.DataType = System.Type.GetType("System.String")
                Dt.Columns.Add(Dc)
                Dt.AcceptChanges()
                _SearchOneData_DataSet.Tables.Add(Dt)
            End If
            Dt = _SearchOneData_DataSet.Tables("BudgetActionOne")
            ' Emptying the same DataTable rather than replacing it keeps any reference to it held
            ' elsewhere pointing at the new rows.
            Dt.Clear()

            For J As Integer = 0 To _RecordCountOne - 1
                Dr = Dt.NewRow()
                Try
                    Dr("gBAAcct") = EntryPoint._mainForm.TeltanorAccountClass0.FormatAcct(Mid(_SearchOneData(J).BA.Acctclass, 1, 50))
                    Dr("gBAAmount") = _SearchOneData(J).BA.Amount
                    Dr("gBADesc") = _SearchOneData(J).BA.Desc
                Catch
                End Try
                Dt.Rows.Add(Dr)
            Next
            Dt.AcceptChanges()
        Catch
            _SearchOneData_DataSet = Nothing
        End Try
        EntryPoint._mainForm.DisplayStatus("")
        TELTANORNetBase.TELTANORGlobal.ShowProgress(TELTANORNetBase.TELTANORGlobal.ApplicationFriendlyName, "Done processing Accounts" & modMain.ShowStopWatch(modMain.myStopWatch, 4), 76, True, False, 0)
        _IsProcessing = False
        ' From here on RecordCountOne reports the parsed count instead of 0.
        _Have_BA_Error = False
    End Sub
    ''' <summary>
    ''' Prepares for entering a new budget action. It resets the counts and clears the error flag,
    ''' leaves one default entry in _SearchOneData, and makes sure an empty BudgetActionOne table
    ''' exists for UpdateData to read.
    ''' </summary>
    Public Sub SetupNewAdd()
        Me.Clear()
        _Have_BA_Error = False
        ReDim _SearchOneData(0)
        Dim Dt As New DataTable
        Dt.TableName = "BudgetActionOne"
        Try
            If _SearchOneData_DataSet.Tables.Count < 1 Then
                _SearchOneData_DataSet = New System.Data.DataSet
                Dim Dc As New DataColumn
                Dc.ColumnName = "gBAAcct"
                Dc.DataType = System.Type.GetType("System.String")
                Dt.Columns.Add(Dc)
                Dc = New DataColumn
                Dc.ColumnName = "gBAAmount"
                Dc.DataType = System.Type.GetType("System.Decimal")
                Dt.Columns.Add(Dc)
                Dc = New DataColumn
                Dc.ColumnName = "gBADesc"
                Dc.DataType = System.Type.GetType("System.String")
                Dt.Columns.Add(Dc)
                Dt.AcceptChanges()
                _SearchOneData_DataSet.Tables.Add(Dt)

            Else
                Dt = _SearchOneData_DataSet.Tables("BudgetActionOne")
                ' Clear followed by AcceptChanges leaves the reused table empty with no pending
                ' row changes.
                Dt.Clear()
                Dt.AcceptChanges()
            End If
        Catch
            ' A failure here leaves SearchOneDataAsDataset returning Nothing, and UpdateData then
            ' has no table to read.
            _SearchOneData_DataSet = Nothing
        End Try
    End Sub
    ''' <summary>
    ''' Sends the search-all command and blocks until its reply has been parsed or the server times
    ''' out. The handlers are attached and _IsSearching is set before SendCommand, because the reply
    ''' handler is what clears the flag.
    ''' </summary>
    Protected Friend Sub SearchBudgetActionAll(ByRef SearchSocket As TELTANORNetBase.TELTANORSocketProxy)
        Dim strSearchParms As String
        strSearchParms = _SearchParms.ToStringSearchAllParms
        _District = _SearchParms.District
        _Year = _SearchParms.Year
        _Model = _SearchParms.Model
        ' The reply handler reads its data from the callback's Records, so caching is switched on
        ' and the cache is reset before the command goes out.
        EntryPoint._SocketCallBack.Caching = MySocketCallBack.CACHING_MODE.CACHE_RECORDS
        EntryPoint._SocketCallBack.ResetRecords()
        AddHandler EntryPoint._SocketCallBack.NotifyReceiveComplete, AddressOf Me.ProcessBudgetActionAllSearch
        AddHandler EntryPoint._SocketCallBack.NotifyReceiveStatus, AddressOf Me.ProcessBudgetActionAllSearchStatus
        AddHandler EntryPoint._SocketCallBack.NotifyServerTimeout, AddressOf Me.HandleBudgetActionAllTimeout
        AddHandler EntryPoint._SocketCallBack.NotifyReceiveCheckCancel, AddressOf Me.ProcessQuickSearchCheckCancelAll
        _IsSearching = True
        ' With the array erased before the send, a timeout leaves it Nothing rather than holding
        ' an earlier search's records.
        Erase _SearchAllData
        SearchSocket.SendCommand(New ConstantsAndStructures.TELTANORDataStructures.ServerCommandInfo(SearchSocket.TaskInfo, "13", "01", "00", "Y", strSearchParms))
        While _IsSearching
            System.Windows.Forms.Application.DoEvents()
        End While
        ' This second loop covers the time a reply handler is still parsing after it has already
        ' cleared _IsSearching.
        While _IsProcessing
            System.Windows.Forms.Application.DoEvents()
        End While
    End Sub
    ''' <summary>
    ''' Follows the same sequence as SearchBudgetActionAll, using the search-one handlers and
    ''' parameter string. UpdateData later sends the table this search fills.
    ''' </summary>
    Protected Friend Sub SearchBudgetActionOne(ByRef SearchSocket As TELTANORNetBase.TELTANORSocketProxy)
        Dim strSearchParms As String
        strSearchParms = _SearchParms.ToStringSearchOneParms
        _District = _SearchParms.District
        _Year = _SearchParms.Year
        _Model = _SearchParms.Model
        EntryPoint._SocketCallBack.Caching = MySocketCallBack.CACHING_MODE.CACHE_RECORDS
        EntryPoint._SocketCallBack.ResetRecords()
        AddHandler EntryPoint._SocketCallBack.NotifyReceiveComplete, AddressOf Me.ProcessBudgetActionOneSearch
        AddHandler EntryPoint._SocketCallBack.NotifyReceiveStatus, AddressOf Me.ProcessBudgetActionOneSearchStatus
        AddHandler EntryPoint._SocketCallBack.NotifyServerTimeout, AddressOf Me.HandleBudgetActionOneTimeout
        AddHandler EntryPoint._SocketCallBack.NotifyReceiveCheckCancel, AddressOf Me.ProcessQuickSearchCheckCancel
        _IsSearching = True
        ' A timeout leaves _SearchOneData as Nothing, while the BudgetActionOne table keeps its
        ' earlier rows.
        Erase _SearchOneData
        SearchSocket.SendCommand(New ConstantsAndStructures.TELTANORDataStructures.ServerCommandInfo(SearchSocket.TaskInfo, "13", "02", "00", "Y", strSearchParms))
        While _IsSearching
            System.Windows.Forms.Application.DoEvents()
        End While
        While _IsProcessing
            System.Windows.Forms.Application.DoEvents()
        End While
    End Sub

End Class
