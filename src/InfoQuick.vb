' Runs a quick account search and pushes edited amounts back through a socket proxy. Search builds
' a fixed-width request from _SearchParms, registers handlers on the shared _SocketCallBack, sends
' the request, and pumps UI events until the flags _IsSearching and _IsProcessing clear.
' ProcessQuickSearch clears them after parsing each 76-character reply record into _SearchData and
' an editable table in _SearchDataAsDataset. HandleTimeout also clears them. UpdateData then sends
' only rows edited since that load, in batches, and waits the same way until QuickUpdateDone or a
' timeout clears _IsUpdating. Search must run first, since every later table method reads the
' table it creates.
Imports System.Drawing.Color
Imports TELTANORSystem.TELTANORNetBase
Imports TELTANORSystem.TELTANORNetBase.TELTANORSocketProxy
Imports TELTANORSystem.TELTANORNetBase.TELTANORGlobal
Imports System.Data.SqlDbType
Imports TELTANORSystem.TELTANORNetDatabases.DatabaseTypes
Imports TELTANORSystem.ConstantsAndStructures.TELTANORDataStructures

Public Class InfoQuick

    ''' <summary>
    ''' Filter values, all held as strings because ToString pads or cuts each one to a fixed width
    ''' rather than formatting numbers.
    ''' </summary>
    Public Structure QuickSearchParms
        Public District As String
        Public Year As String
        Public Model As String
        Public AD() As InfoQuickAccount
        Public Fields() As InfoQuickField
        Public DollarLow As String
        Public DollarHigh As String
        Public FTELow As String
        Public FTEHigh As String
        Public MaxRecords As String
        Public OneLocked As String

        ''' <summary>
        ''' The Boolean is not read. This constructor allocates 10 account slots and 12 field slots,
        ''' and ToString needs both arrays allocated to at least those sizes.
        ''' </summary>
        Public Sub New(boodummy As Boolean)
            ReDim AD(9)
            ReDim Fields(11)
        End Sub
        ''' <summary>
        ''' Builds an 811-character request: 6 for district, year and model, 510 for ten
        ''' 51-character accounts, 228 for twelve 19-character fields, 60 for four 15-character
        ''' amounts, 8 for the record limit and 1 for the lock flag. A Nothing string joins as empty
        ''' and is padded with spaces.
        ''' </summary>
        Public Overrides Function ToString() As String
            Dim bld As New System.Text.StringBuilder
            bld.Append(Left(District & Space(2), 2))
            bld.Append(Left(Year & Space(2), 2))
            bld.Append(Left(Model & Space(2), 2))
            Dim i As Integer
            For i = 0 To 9
                bld.Append(Left(AD(i).strAcct & Space(50), 50))
                bld.Append(Left(AD(i).strAcctExc & Space(1), 1))
            Next i
            For i = 0 To 11
                bld.Append(Left(Fields(i).strID & Space(2), 2))
                bld.Append(Left(Fields(i).strFieldFrom & Space(8), 8))
                bld.Append(Left(Fields(i).strFieldTo & Space(8), 8))
                bld.Append(Left(Fields(i).strFieldExc & Space(1), 1))
            Next i
            ' Numeric filters are right-justified by keeping the last 15 characters of a
            ' space-padded string; a value longer than 15 keeps only its rightmost 15 characters.
            bld.Append(Right(Space(15) + DollarLow, 15))
            bld.Append(Right(Space(15) + DollarHigh, 15))
            bld.Append(Right(Space(15) + FTELow, 15))
            bld.Append(Right(Space(15) + FTEHigh, 15))
            ' Only the last 8 characters are kept, so "500" becomes five spaces followed by "500".
            bld.Append(Right(Space(15) + MaxRecords, 8))
            bld.Append(Right(Space(1) + OneLocked, 1))
            Return bld.ToString

        End Function
    End Structure
    Public Structure InfoQuickAccount
        Dim strAcct As String
        Dim strAcctExc As String
    End Structure
    Public Structure InfoQuickField
        Dim strID As String
        Dim strFieldFrom As String
        Dim strFieldTo As String
        Dim strFieldExc As String
    End Structure
    ''' <summary>
    ''' One parsed search result; CurAmount and CurFTE come from the reply, and the other fields are
    ''' set to fixed starting values.
    ''' </summary>
    Public Structure QuickSearchData
        Public Account As String
        Public Amount As Decimal
        Public FTE As Decimal
        Public Desc As String
        Public Desc2 As String
        Public CurAmount As Double
        Public CurFTE As Double
        Public AddMode As Boolean
    End Structure

    ''' <summary>
    ''' Flags that the DoEvents wait loops in Search and UpdateData poll; callbacks and
    ''' HandleTimeout clear them.
    ''' </summary>
    Private _IsSearching As Boolean = False
    Private _IsUpdating As Boolean = False
    Private _IsProcessing As Boolean = False
    Private _EntryDesc As String
    Private _SearchParms As QuickSearchParms
    ''' <summary>
    ''' After a search, this holds a single table that the DataSet names "Table1" because the table
    ''' is added without a name; UpdateData and the row-editing methods look it up by that name.
    ''' </summary>
    Private _SearchDataAsDataset As New DataSet
    Private _SearchData() As QuickSearchData
    Private _RecordCount As Integer = 0
    Private _DefaultAmountMode As Boolean = False

    Private _BudgetActionAutoCreate As Boolean
    Private _BudgetActionNumberToCreate As Integer
    Private _BudgetActionNumberReturned As Integer
    Private _BudgetActionDateYYYYMMDD As Double
    Private _BudgetActionDescription As String

    ''' <summary>
    ''' Allocates the parameter arrays so _SearchParms.ToString works even if SearchParms is never
    ''' assigned.
    ''' </summary>
    Public Sub New()
        ReDim _SearchParms.AD(9)
        ReDim _SearchParms.Fields(11)
    End Sub

    Property BudgetActionDescription As String
        Set(value As String)
            _BudgetActionDescription = value
        End Set
        Get
            Return _BudgetActionDescription
        End Get
    End Property
    ''' <summary>
    ''' Written into the update header as eight zero-padded digits, so 1234 becomes "00001234".
    ''' </summary>
    Property BudgetActionDateYYYYMMDD As Double
        Set(value As Double)
            _BudgetActionDateYYYYMMDD = value
        End Set
        Get
            Return _BudgetActionDateYYYYMMDD
        End Get
    End Property
    Property BudgetActionAutoCreate As Boolean
        Set(value As Boolean)
            _BudgetActionAutoCreate = value
        End Set
        Get
            Return _BudgetActionAutoCreate
        End Get
    End Property
    ''' <summary>
    ''' Written into the update header as six zero-padded digits, so 42 becomes "000042".
    ''' </summary>
    Property BudgetActionNumberToCreate As Integer
        Set(value As Integer)
            _BudgetActionNumberToCreate = value
        End Set
        Get
            Return _BudgetActionNumberToCreate
        End Get
    End Property
    ReadOnly Property BudgetActionNumberReturned As Integer
        Get
            Return _BudgetActionNumberReturned
        End Get
    End Property

    ''' <summary>
    ''' Replacing this must supply arrays of at least 10 and 12 entries, or building the request
    ''' fails.
    ''' </summary>
    Property SearchParms As QuickSearchParms
        Set(ByVal value As QuickSearchParms)
            _SearchParms = value
        End Set
        Get
            Return _SearchParms
        End Get
    End Property
    Property SearchDataAsDataset As DataSet
        Set(ByVal value As DataSet)
            _SearchDataAsDataset = value
        End Set
        Get
            Return _SearchDataAsDataset
        End Get
    End Property
    ReadOnly Property RecordCount As Integer
        Get
            Return _RecordCount
        End Get
    End Property
    Property DefaultAmountMode As Boolean
        Set(value As Boolean)
            _DefaultAmountMode = value
        End Set
        Get
            Return _DefaultAmountMode
        End Get
    End Property
    Protected Friend ReadOnly Property IsSearching As Boolean
        Get
            Return _IsSearching
        End Get
    End Property
    ''' <summary>
    ''' Removes every handler that Search or UpdateData may have added, each inside a Try that
    ''' discards errors, then clears all three flags so whichever wait loop is running exits.
    ''' </summary>
    Private Sub HandleTimeout(ByVal sender As Object)
        Try
            RemoveHandler _SocketCallBack.NotifyReceiveComplete, AddressOf ProcessQuickSearch
            RemoveHandler _SocketCallBack.NotifyReceiveStatus, AddressOf ProcessQuickSearchStatus
            RemoveHandler _SocketCallBack.NotifyReceiveCheckCancel, AddressOf ProcessQuickSearchCheckCancel
            RemoveHandler _SocketCallBack.NotifyReceiveComplete, AddressOf QuickUpdateDone
        Catch ex As Exception
        End Try
        Try
            RemoveHandler _SocketCallBack.NotifyServerTimeout, AddressOf HandleTimeout
        Catch ex As Exception
        End Try
        _IsSearching = False
        _IsUpdating = False
        _IsProcessing = False
        _mainForm.DisplayStatus("Server timed out")
    End Sub
    ''' <summary>
    ''' Called while the server works; the reply's last parameter is "01" while the search button is
    ''' enabled and "Stop" once it is disabled.
    ''' </summary>
    Protected Friend Sub ProcessQuickSearchCheckCancel(ByVal sender As Object, ByRef MH As MessageHeaderNET, ByVal strInfo As String, ByVal ServerReqStatus As ServerRequestStatus)
        If _mainForm.tsbSearch.Enabled Then
            _MySocketProxy.SendCommand(New ServerCommandInfo(_MySocketProxy.TaskInfo, "04", "01", "07", "N", "01"))
        Else
            _MySocketProxy.SendCommand(New ServerCommandInfo(_MySocketProxy.TaskInfo, "04", "01", "07", "N", "Stop"))
        End If
    End Sub

    ''' <summary>
    ''' Handles the search reply: detaches the search handlers, splits the cached data into
    ''' 76-character records, fills _SearchData, and rebuilds the DataSet with one editable row per
    ''' account.
    ''' </summary>
    Protected Friend Sub ProcessQuickSearch(ByVal sender As Object, ByRef MH As MessageHeaderNET, ByVal strInfo As String, ByVal ServerReqStatus As ServerRequestStatus)

        ' Detaching first stops a later receive on the shared callback from running this handler
        ' again.
        RemoveHandler _SocketCallBack.NotifyReceiveComplete, AddressOf ProcessQuickSearch
        RemoveHandler _SocketCallBack.NotifyReceiveStatus, AddressOf ProcessQuickSearchStatus
        RemoveHandler _SocketCallBack.NotifyServerTimeout, AddressOf HandleTimeout
        RemoveHandler _SocketCallBack.NotifyReceiveCheckCancel, AddressOf ProcessQuickSearchCheckCancel
        ' _IsProcessing is set before _IsSearching clears, so Search never sees both flags false
        ' while parsing is still under way.
        _IsProcessing = True
        _IsSearching = False
        _RecordCount = 0
        ' 76 is 50 account characters, 17 amount characters and 9 FTE characters.
        Dim Reclen As Integer = 76
        Dim AllData() As String
        AllData = _SocketCallBack.Records
        ' An empty cache ends processing early, leaving _SearchData as Nothing and the old DataSet
        ' in place.
        If AllData(0) Is Nothing Then
            _mainForm.DisplayStatus("No records found")
            ShowProgress(ApplicationFriendlyName, "No records found" & ShowStopWatch(myStopWatch, 4), 56, True, False, 0)
            _IsProcessing = False
            Exit Sub
        End If

        Dim AllDataSplit() As String = SplitRecords(AllData, Reclen)
        System.Windows.Forms.Application.DoEvents()
        _mainForm.DisplayStatus(CStr(UBound(AllDataSplit) + 1) & " records received. Starting processing..")
        ShowProgress(ApplicationFriendlyName, CStr(UBound(AllDataSplit) + 1) & " records received. Processing records.." & ShowStopWatch(myStopWatch, 4), 56, True, False, 0)

        ReDim _SearchData(UBound(AllDataSplit))
        _RecordCount = UBound(AllDataSplit) + 1
        ' A Static local in an instance method persists per instance, so this warning appears at
        ' most once for each InfoQuick object.
        Static AccumWarned As Boolean = False
        ' A record count equal to the form's maximum-lines value means the server stopped at the
        ' limit, so more accounts may exist.
        If _RecordCount = Val(_mainForm.qcbMaxLines.Text) And AccumWarned = False Then
            MsgBox("Note: There are more Accounts to return than the Maximum Accounts to Return filter setting of " & _mainForm.qcbMaxLines.Text & " will allow. Not all accounts will be present in the list." & vbCrLf & vbCrLf & "To make sure you see all accounts either increase the Maximum Accounts to return setting or be more selective with the Account and Field filters to reduce the number of accounts", MsgBoxStyle.Exclamation, "Not all Accounts will be displayed")
            AccumWarned = True
        End If
        For i As Integer = 0 To UBound(AllDataSplit)
            ' Progress is refreshed on records 0, 100, 200 and so on; for record 100 of 250 the
            ' percentage is CInt(101 / 250 * 100) = 40.
            If i Mod 100 = 0 Then
                ShowProgress(ApplicationFriendlyName, "Processing " & (i + 1) & " of " & UBound(AllDataSplit) + 1 & " records" & ShowStopWatch(myStopWatch, 4), CInt((i + 1) / (UBound(AllDataSplit) + 1) * 100), True, False, 0)
                _mainForm.DisplayStatus("Processing " & (i + 1) & " of " & UBound(AllDataSplit) + 1 & " records")
                System.Windows.Forms.Application.DoEvents()
            End If

            _SearchData(i).Account = _mainForm.TeltanorAccountClass0.FormatAcct(Mid(AllDataSplit(i), 1, 50))

            ' The 17- and 9-character text fields convert implicitly to Double; text that does not
            ' parse raises an exception here.
            _SearchData(i).CurAmount = Mid(AllDataSplit(i), 51, 17)
            _SearchData(i).CurFTE = Mid(AllDataSplit(i), 68, 9)

            ' Every result starts with the caller's entry description and zero entered values.
            _SearchData(i).Desc = _EntryDesc
            _SearchData(i).Desc2 = ""
            _SearchData(i).Amount = 0
            _SearchData(i).FTE = 0
            _SearchData(i).AddMode = True

        Next

        Dim DT As New DataTable
        Dim DR As DataRow
        Dim DC As DataColumn

        Try

            ' A new DataSet replaces the previous search's table, so unsent edits are discarded.
            _SearchDataAsDataset = New DataSet

            DC = New DataColumn
            DC.ColumnName = "QEAccount"
            DC.DataType = Type.GetType("System.String")
            DT.Columns.Add(DC)

            ' QEAmount and QEFTE hold what the user types and start as DBNull; the ...New and
            ' ...Original columns hold the server's current value.
            DC = New DataColumn
            DC.ColumnName = "QEAmount"
            DC.DataType = Type.GetType("System.Decimal")
            DC.AllowDBNull = True
            DT.Columns.Add(DC)

            DC = New DataColumn
            DC.ColumnName = "QEAmountMode"
            DC.DataType = Type.GetType("System.Boolean")
            DT.Columns.Add(DC)

            DC = New DataColumn
            DC.ColumnName = "QEAmountNew"
            DC.DataType = Type.GetType("System.Decimal")
            DT.Columns.Add(DC)

            DC = New DataColumn
            DC.ColumnName = "QEAmountOriginal"
            DC.DataType = Type.GetType("System.Decimal")
            DT.Columns.Add(DC)


            DC = New DataColumn
            DC.ColumnName = "QEFTE"
            DC.AllowDBNull = True
            DC.DataType = Type.GetType("System.Decimal")
            DT.Columns.Add(DC)

            DC = New DataColumn
            DC.ColumnName = "QEFTEMode"
            DC.DataType = Type.GetType("System.Boolean")
            DT.Columns.Add(DC)

            DC = New DataColumn
            DC.ColumnName = "QEFTENew"
            DC.DataType = Type.GetType("System.Decimal")
            DT.Columns.Add(DC)

            DC = New DataColumn
            DC.ColumnName = "QEFTEOriginal"
            DC.DataType = Type.GetType("System.Decimal")
            DT.Columns.Add(DC)

            ' 30 matches the width UpdateData writes for each description.
            DC = New DataColumn
            DC.ColumnName = "QEDesc"
            DC.DataType = Type.GetType("System.String")
            DC.MaxLength = 30
            DT.Columns.Add(DC)

            DC = New DataColumn
            DC.ColumnName = "QEDesc2"
            DC.DataType = Type.GetType("System.String")
            DC.MaxLength = 30
            DT.Columns.Add(DC)

            DC = New DataColumn
            DC.ColumnName = "QEDelete"
            DC.DataType = Type.GetType("System.Boolean")
            DT.Columns.Add(DC)

            DC = New DataColumn
            DC.ColumnName = "QEAccountSort"
            DC.DataType = Type.GetType("System.String")
            DT.Columns.Add(DC)

            For i As Integer = 0 To UBound(_SearchData)

                DR = DT.NewRow
                ' A row that fails to fill is skipped, so the table can hold fewer rows than
                ' _RecordCount.
                Try

                    DR.Item("QEAccount") = _SearchData(i).Account
                    DR.Item("QEAccountSort") = _SearchData(i).Account
                    DR.Item("QEAmount") = DBNull.Value
                    ' Mode columns hold the opposite of the default mode; UpdateData treats True
                    ' as "entered value is the new total" and False as "entered value is added".
                    DR.Item("QEAmountMode") = Not _DefaultAmountMode
                    DR.Item("QEAmountNew") = _SearchData(i).CurAmount
                    DR.Item("QEAmountOriginal") = _SearchData(i).CurAmount
                    DR.Item("QEFTE") = DBNull.Value
                    DR.Item("QEFTEMode") = Not _DefaultAmountMode
                    DR.Item("QEFTENew") = _SearchData(i).CurFTE
                    DR.Item("QEFTEOriginal") = _SearchData(i).CurFTE
                    DR.Item("QEDesc") = _SearchData(i).Desc
                    DR.Item("QEDesc2") = ""
                    ' The string "false" converts to the column's Boolean type.
                    DR.Item("QEDelete") = "false"
                    DT.Rows.Add(DR)
                Catch
                End Try
            Next

            ' Marking every loaded row Unchanged lets UpdateData send only rows the user edits
            ' afterwards.
            DT.AcceptChanges()
            _SearchDataAsDataset.Tables.Add(DT)
        Catch
            _SearchDataAsDataset = Nothing
        End Try
        ShowProgress(ApplicationFriendlyName, "Done Processing Accounts" & ShowStopWatch(myStopWatch, 4), 76, True, False, 0)
        _IsProcessing = False

    End Sub

    ''' <summary>
    ''' Resets the count and parsed array but keeps the DataSet and its pending edits.
    ''' </summary>
    Public Sub Clear()
        _RecordCount = 0
        Try
            _SearchData = Nothing
        Catch ex As Exception
            'dump them if error

        End Try
    End Sub
    ''' <summary>
    ''' strInfo carries three 8-digit counts at offsets 0, 8 and 16; Val drops leading zeros, so
    ''' "00001234" shows as 1234. Shorter text makes Substring throw.
    ''' </summary>
    Protected Friend Sub ProcessQuickSearchStatus(ByVal sender As Object, ByRef MH As MessageHeaderNET, ByVal strInfo As String, ByVal ServerReqStatus As ServerRequestStatus)
        _mainForm.DisplayStatus("Records Found: " & String.Format("{0:#######0}", Val(strInfo.Substring(0, 8))) & " " & "Read: " & String.Format("{0:#######0}", Val(strInfo.Substring(8, 8))) & " Qualified: " & String.Format("{0:#######0}", Val(strInfo.Substring(16, 8))))
        System.Windows.Forms.Application.DoEvents()

    End Sub
    ''' <summary>
    ''' Blocks the caller until the reply is parsed or the server times out, while still pumping UI
    ''' events.
    ''' </summary>
    Public Sub Search(ByRef SearchSocket As TELTANORSocketProxy, ByRef EntryDesc As String, ByVal DefaultAmountMode As Boolean)
        _DefaultAmountMode = DefaultAmountMode
        Dim q As String = _SearchParms.ToString
        _EntryDesc = EntryDesc
        ' Caching mode and the reset make _SocketCallBack.Records hold only this reply when
        ' ProcessQuickSearch reads it.
        _SocketCallBack.Caching = MySocketCallBack.CACHING_MODE.CACHE_RECORDS
        _SocketCallBack.ResetRecords()
        ' Handlers are added before sending so a fast reply or status message is not missed.
        AddHandler _SocketCallBack.NotifyReceiveComplete, AddressOf ProcessQuickSearch
        AddHandler _SocketCallBack.NotifyServerTimeout, AddressOf HandleTimeout
        AddHandler _SocketCallBack.NotifyReceiveStatus, AddressOf ProcessQuickSearchStatus
        AddHandler _SocketCallBack.NotifyReceiveCheckCancel, AddressOf ProcessQuickSearchCheckCancel
        _IsSearching = True
        _SearchData = Nothing
        SearchSocket.SendCommand(New ServerCommandInfo(SearchSocket.TaskInfo, "04", "01", "00", "N", q))
        ShowProgress(ApplicationFriendlyName, "Requested records from server. Waiting for reply.." & ShowStopWatch(myStopWatch, 4), 49, True, False, 0)
        _mainForm.DisplayStatus("Requested records from server. Waiting for reply..")


        ' The first loop ends when ProcessQuickSearch or HandleTimeout clears _IsSearching; the
        ' second waits out parsing.
        Do While _IsSearching
            System.Windows.Forms.Application.DoEvents()
        Loop
        Do While _IsProcessing
            System.Windows.Forms.Application.DoEvents()
        Loop

    End Sub

    ''' <summary>
    ''' Sends a header command, then edited rows in batches of whole 137-character records, then a
    ''' "Done" command; it then waits for QuickUpdateDone or a timeout. Rows are reset in place as
    ''' they are written so the grid shows the new current values.
    ''' </summary>
    Protected Friend Sub UpdateData(ByRef UpdateSocket As TELTANORSocketProxy)

        Dim DT As New Data.DataTable
        ' Throws if no search has produced a table, because DT is then Nothing and the loop below
        ' dereferences it.
        DT = _SearchDataAsDataset.Tables("Table1")
        Dim DC As New DataColumn
        Dim DR As DataRow
        Dim cnt As Integer = 0

        '{TableName}.QEAccount
        '{TableName}.QEAmount
        '{TableName}.~QEAmountMode
        '{TableName}.~QEAmountNew
        '{TableName}.~QEAmountOriginal
        '{TableName}.QEFTE
        '{TableName}.~QEFTEMode
        '{TableName}.~QEFTENew
        '{TableName}.~QEFTEOriginal
        '{TableName}.QEDesc
        '{TableName}.QEDesc2
        '{TableName}.~QEDelete
        '{TableName}.QEAccountSort

        AddHandler _SocketCallBack.NotifyReceiveComplete, AddressOf QuickUpdateDone
        AddHandler _SocketCallBack.NotifyServerTimeout, AddressOf HandleTimeout
        _IsUpdating = True
        _mainForm.DisplayStatus("Processing Quick Update")
        ShowProgress(ApplicationFriendlyName, "Processing Quick Update" & ShowStopWatch(myStopWatch, 4), 1, True, False, 0)
        Dim q As String = ""
        ' District, year and model are strings, so the numeric formats leave them unchanged; the
        ' description follows the numbers without padding.
        q = String.Format("{0:00}", _SearchParms.District) & String.Format("{0:00}", _SearchParms.Year) & String.Format("{0:00}", Left(_SearchParms.Model, 2)) & IIf(BudgetActionAutoCreate, "Y", "N") & String.Format("{0:000000}", BudgetActionNumberToCreate) & String.Format("{0:00000000}", BudgetActionDateYYYYMMDD) & _BudgetActionDescription

        UpdateSocket.SendCommand(New ServerCommandInfo(UpdateSocket.TaskInfo, "04", "02", "01", "Y", q, "QUICK", "QUICK", 130, 0))
        q = ""
        For Each DR In DT.Rows

            ' Only rows edited since the last AcceptChanges qualify. Because Val of an empty
            ' (DBNull) value is 0, a modified row whose amount or FTE mode is True qualifies even
            ' when nothing was entered.
            If Not DR.RowState = DataRowState.Unchanged And (DR.Item("QEDelete").ToString.ToUpper = "TRUE" Or Val(DR.Item("QEAmount").ToString) <> 0 Or (Val(DR.Item("QEAmount").ToString) = 0 And CBool(DR.Item("QEAmountMode")) = True) Or Val(DR.Item("QEFTE").ToString) <> 0 Or (Val(DR.Item("QEFTE").ToString) = 0 And CBool(DR.Item("QEFTEMode")) = True)) Then


                Dim bld As New System.Text.StringBuilder
                ' 50 + 17 + 9 + 30 + 1 + 30 = 137 characters per row, the same 137 passed with
                ' each batch command.
                bld.Append(Left(StripAcct(DR.Item("QEAccount")) & Space(50), 50))
                ' An empty amount is sent as "0" right-justified in 17 characters, and the row's
                ' amount columns stay as they were.
                If DR.Item("QEAmount") Is DBNull.Value Then
                    bld.Append(Right(StrDup(17, " ") + String.Format("{0:F2}", 0.ToString), 17))
                Else
                    ' In True mode the difference is sent: original 100 and entry 150 sends "50",
                    ' and the original becomes 100 + 150 - 100 = 150. Formatting a string with F2
                    ' leaves it unchanged, so no decimals are added.
                    If DR.Item("QEAmountMode").ToString = "True" Then
                        bld.Append(Right(StrDup(17, " ") + String.Format("{0:F2}", Math.Round(CDbl(DR.Item("QEAmount")) + CDbl(DR.Item("QEAmountOriginal")) * -1, 2).ToString), 17))
                        DR.Item("QEAmountOriginal") = Math.Round(CDbl(DR.Item("QEAmountOriginal")) + CDbl(DR.Item("QEAmount")) + CDbl(DR.Item("QEAmountOriginal")) * -1, 2)
                    Else
                        ' In False mode the entry itself is sent: original 100 and entry 150 sends
                        ' "150", and the original becomes 250.
                        bld.Append(Right(StrDup(17, " ") + String.Format("{0:F2}", DR.Item("QEAmount").ToString), 17))
                        DR.Item("QEAmountOriginal") = CDbl(DR.Item("QEAmountOriginal")) + CDbl(DR.Item("QEAmount"))
                    End If
                    ' After writing, the current and original values match, the entry clears and
                    ' the mode returns to the default, so the same row is not counted twice.
                    DR.Item("QEAmountNew") = DR.Item("QEAmountOriginal")
                    DR.Item("QEAmount") = DBNull.Value
                    DR.Item("QEAmountMode") = Not _DefaultAmountMode
                End If
                ' FTE follows the same rules as the amount in a 9-character field, rounded to 4
                ' places in True mode.
                If DR.Item("QEFTE") Is DBNull.Value Then
                    bld.Append(Right(StrDup(9, " ") + String.Format("{0:F4}", 0.ToString), 9))
                Else
                    If DR.Item("QEFTEMode").ToString = "True" Then
                        bld.Append(Right(StrDup(9, " ") + String.Format("{0:F4}", Math.Round(CDbl(DR.Item("QEFTE")) + CDbl(DR.Item("QEFTEOriginal")) * -1, 4).ToString), 9))
                        DR.Item("QEFTEOriginal") = Math.Round(CDbl(DR.Item("QEFTEOriginal")) + CDbl(DR.Item("QEFTE")) + CDbl(DR.Item("QEFTEOriginal")) * -1, 4)
                    Else
                        bld.Append(Right(StrDup(9, " ") + String.Format("{0:F4}", DR.Item("QEFTE").ToString), 9))
                        DR.Item("QEFTEOriginal") = CDbl(DR.Item("QEFTEOriginal")) + CDbl(DR.Item("QEFTE"))
                    End If
                    DR.Item("QEFTENew") = DR.Item("QEFTEOriginal")
                    DR.Item("QEFTE") = DBNull.Value
                    DR.Item("QEFTEMode") = Not _DefaultAmountMode
                End If
                ' The typed description is sent, then the row's description is reset to the
                ' search's entry description for the next edit.
                bld.Append(Left(DR.Item("QEDesc").ToString & Space(30), 30))
                DR.Item("QEDesc") = _EntryDesc
                If DR.Item("QEDelete").ToString.ToUpper = "TRUE" Then
                    bld.Append("Y")
                Else
                    bld.Append("N")
                End If

                bld.Append(Left(DR.Item("QEDesc2").ToString & Space(30), 30))
                DR.Item("QEDesc2") = ""

                ' Delete only marks the row, so the For Each can continue; the AcceptChanges below
                ' removes it.
                If DR.Item("QEDelete").ToString.ToUpper = "TRUE" Then DR.Delete()

                q &= bld.ToString
                cnt += 1
                ' q already contains this record, so a batch is sent when q exceeds 7600 - 137 =
                ' 7463 characters: 54 records give 7398, and the 55th reaches 7535, which triggers
                ' the send.
                If q.Length + bld.Length > 7600 Then
                    ShowProgress(ApplicationFriendlyName, "Processing Models" & ShowStopWatch(myStopWatch, 4), cnt, True, False, 0)
                    UpdateSocket.SendCommand(New ServerCommandInfo(UpdateSocket.TaskInfo, "04", "02", "02", "Y", q, "QUICK", "QUICK", 137, cnt))
                    cnt = 0
                    q = ""
                End If
            End If

        Next
        ' Sends the final, partly filled batch; cnt carries its record count.
        If q.Length > 0 Then
            ShowProgress(ApplicationFriendlyName, "Processing Models" & ShowStopWatch(myStopWatch, 4), cnt, True, False, 0)
            UpdateSocket.SendCommand(New ServerCommandInfo(UpdateSocket.TaskInfo, "04", "02", "02", "Y", q, "QUICK", "QUICK", 137, cnt))
        End If

        UpdateSocket.SendCommand(New ServerCommandInfo(UpdateSocket.TaskInfo, "04", "02", "03", "Y", "Done", "QUICK", "QUICK", 100, 0))

        ' Commits the deletions and marks the reset rows Unchanged, so a second UpdateData call
        ' does not resend them.
        _SearchDataAsDataset.AcceptChanges()
        ' The update handler was added before the first send, so this loop can rely on
        ' QuickUpdateDone or HandleTimeout to clear _IsUpdating.
        Do While _IsUpdating
            System.Windows.Forms.Application.DoEvents()
        Loop
        Do While _IsProcessing
            System.Windows.Forms.Application.DoEvents()
        Loop

    End Sub

    ''' <summary>
    ''' Completion handler for UpdateData: detaches itself, closes the progress display and reports
    ''' any budget actions the server created.
    ''' </summary>
    Protected Friend Sub QuickUpdateDone(ByVal sender As Object, ByRef MH As MessageHeaderNET, ByVal strInfo As String, ByVal ServerReqStatus As ServerRequestStatus)
        RemoveHandler _SocketCallBack.NotifyReceiveComplete, AddressOf QuickUpdateDone
        RemoveHandler _SocketCallBack.NotifyServerTimeout, AddressOf HandleTimeout
        ' _IsProcessing is raised before _IsUpdating clears, so UpdateData's second wait loop
        ' covers the message boxes.
        _IsProcessing = True
        _IsUpdating = False
        '        Positions 01-02 = 0901
        '        Positions 03-06 = User ID
        '        Positions 07-09 = User role
        '        Positions 10-13 = PDQ number
        '        Positions 14-15 = District
        '        Positions 16-17 = Year
        '        Positions 18-19 = Model
        '        Position 20-25 = Auto create new Budget Action if any changes made (Y, N)
        '        Positions 26-31 = Budget Action Number to be Auto-created sequentially from number entered  (000000-999999)
        '        Positions 32-39 = Budget Action Date (YYYYMMDD)
        '        Positions 40-94 = Budget Action Description
        '        Positions 95-100 = Budget Action Number Returned if any were created
        _mainForm.DisplayStatus("")
        CloseProgress()
        ' A blank value or "000000" means none were created; when a second value is present both
        ' are shown as a pair.
        If MH.strParm6_1.Trim.Length > 0 And MH.strParm6_1 <> "000000" Then
            If MH.strParm6_2.Trim.Length > 0 Then
                MsgBox("Budget Actions created - Number:" & MH.strParm6_1 & " - " & MH.strParm6_2, vbInformation, "Create Budget Action automatically")

            Else
                MsgBox("Budget Action created - Number:" & MH.strParm6_1, vbInformation, "Create Budget Action automatically")
            End If
        End If
        _IsProcessing = False

    End Sub

    ''' <summary>
    ''' Changes the default mode and applies its opposite to every row's amount and FTE mode; the
    ''' Catch covers the case where no search table exists yet.
    ''' </summary>
    Public Sub SwitchAddReplaceMode(ByVal DefaultAmountMode As Boolean)
        Try

            Dim DT As New Data.DataTable
            Dim dr As DataRow
            DT = _SearchDataAsDataset.Tables("Table1")
            _DefaultAmountMode = DefaultAmountMode
            If IsNothing(DT) = False Then
                For Each dr In DT.Rows
                    dr.Item("QEAmountMode") = Not _DefaultAmountMode
                    dr.Item("QEFTEMode") = Not _DefaultAmountMode
                Next
            End If
        Catch ex As Exception
            'ignore if no data
        End Try
    End Sub
    ''' <summary>
    ''' Recomputes each row's sort key from its formatted account; errors, including a missing
    ''' table, are discarded and leave earlier keys in place.
    ''' </summary>
    Public Sub ResetAcctSort(ByVal _FieldNames As FieldNames)
        Try
            Dim DT As New Data.DataTable
            Dim dr As DataRow
            DT = _SearchDataAsDataset.Tables("Table1")
            For Each dr In DT.Rows
                dr.Item("QEAccountSort") = FormatSortAcct(dr.Item("QEAccount").ToString, _FieldNames)
            Next
        Catch ex As Exception
            'ignore if no data
        End Try


    End Sub
    ''' <summary>
    ''' Builds a sort key by joining slices of the formatted account in SortInfo order. Each slice
    ''' starts at the field's start position plus the delimiter characters before that field, offset
    ''' by the first position to use; both positions count from 1.
    ''' </summary>
    Function FormatSortAcct(ByVal Acct As String, ByVal _FieldNames As FieldNames) As String
        Dim x As String = ""
        Try
            If _FieldNames.Have_Data Then
                Dim i As Integer
                Dim j As Integer
                Dim pos As Integer
                Dim tot As Integer
                For i = 0 To 15
                    ' Sort entries end at the first missing or blank name, so at most 16 slices
                    ' are taken.
                    If _FieldNames.SortInfo(i).Name Is Nothing Then Exit For
                    If _FieldNames.SortInfo(i).Name.Trim.Length <= 0 Then Exit For
                    pos = 0
                    tot = 0
                    ' pos restarts for each sort entry and adds each earlier field's delimiter
                    ' length until the matching field name is found; a name with no match adds
                    ' nothing.
                    For j = 0 To 15
                        If _FieldNames.SortInfo(i).Name = _FieldNames.Result_data.Info(j).Name Then
                            ' Example: start 5, one earlier one-character delimiter (pos 1), first
                            ' position 2 and length 3 give Substring(5 + 1 + 2 - 2, 3), which is
                            ' characters 7 to 9 of the account.
                            x &= Acct.Substring(_FieldNames.SortInfo(i).FieldsStartingPositionInAcctclass + pos + _FieldNames.SortInfo(i).FirstPositionInFieldToUse - 2, _FieldNames.SortInfo(i).TotalPositionsToUseFromField)
                            Exit For
                        End If
                        ' A delimiter whose first character code is 0 adds no width.
                        If Asc(_mainForm.TeltanorAccountClass0.FldDelimiter(j).ToString) <> 0 Then
                            pos += _mainForm.TeltanorAccountClass0.FldDelimiter(j).ToString.Length
                        End If
                    Next
                Next

                ' If every slice is blank, or a slice falls outside the account and the Catch
                ' runs, the plain account is the key.
                If x.Trim.Length < 1 Then x = Acct
            Else
                x = Acct
            End If
        Catch ex As Exception
            x = Acct
        End Try
        Return x
    End Function
    ''' <summary>
    ''' Sets every row's description; the rows become Modified, but UpdateData still sends only
    ''' those that also meet its amount, FTE or delete conditions.
    ''' </summary>
    Public Sub ChangeDescription(ByVal NewDesc As String)
        Try

            Dim DT As New Data.DataTable
            Dim dr As DataRow
            DT = _SearchDataAsDataset.Tables("Table1")

            For Each dr In DT.Rows
                dr.Item("QEDesc") = NewDesc
            Next
        Catch ex As Exception
            'ignore if no data
        End Try
    End Sub

End Class
