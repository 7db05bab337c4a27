' Fetches model records for one district, year and model type from a socket server. It keeps them
' in an array of fixed-layout records indexed by model number, and mirrors them in a DataSet table
' that can be edited and sent back. Search builds a six-character request from SearchParms,
' subscribes ProcessModelSearch and HandleTimeout to the shared socket callback, sends the command
' and pumps the message loop until the busy flags clear. ProcessModelSearch parses the cached
' replies into the slot array and rebuilds the table. UpdateData later walks the edited rows,
' rewrites the matching slots, sends them one by one and waits on ModelUpdateDone. Search must
' complete before UpdateData, because the update reads the slot array, the table and the district,
' year and type saved by the search.
Option Strict On
Option Explicit On

Imports TELTANORSystem
Imports TELTANORSystem.TELTANORNetBase
Imports System.Data
Imports TELTANORSystem.Databases
Imports TELTANORSystem.ConstantsAndStructures.TELTANORDataStructures
Imports System.Text

Public Class InfoModels
#Region "Properties"

    ''' <summary>
    ''' Search criteria. ToString packs them into the fixed-width request sent by Search, and
    ''' CompareTo orders by district, then year, then model type, ignoring Sec_WhichModels.
    ''' </summary>
    Public Structure ModelSearchParms
        Implements IComparable(Of ModelSearchParms)
        Public District As String
        Public Year As String
        Public ModelType As String
        ''' <summary>
        ''' Selects which models ProcessModelSearch keeps: "D" keeps only model 00, "S" keeps only
        ''' the model whose number is the fourth character of the BDE001 security setting, and any
        ''' other value keeps models 00 to 99.
        ''' </summary>
        Public Sec_WhichModels As String

        ' returns a string representation of the search parameters
        Public Overrides Function ToString() As String
            Dim b As New System.Text.StringBuilder

            ' Each field is padded with spaces and cut to a fixed width, so the result is always
            ' six characters: District "7", Year "13", ModelType "B" and Sec_WhichModels "D" give
            ' "7 13BD", and a district such as "123" is cut to "12".
            b.Append(Left(District & Space(2), 2))
            b.Append(Left(Year & Space(2), 2))
            b.Append(Left(ModelType & Space(1), 1))
            b.Append(Left(Sec_WhichModels & Space(1), 1))
            Return b.ToString
        End Function

        'implement CompareTo, so that the search agrguemnts can be compared
        Public Function CompareTo(ByVal other As ModelSearchParms) As Integer Implements System.IComparable(Of ModelSearchParms).CompareTo
            ' Compares field by field and returns the first non-zero result, so two parameter sets
            ' that differ only in Sec_WhichModels compare as equal (0).
            Dim result As Integer = StrComp(Me.District, other.District)
            If result = 0 Then
                result = StrComp(Me.Year, other.Year)
            End If
            If result = 0 Then
                result = StrComp(Me.ModelType, other.ModelType)
            End If
            Return result

        End Function

    End Structure

#End Region

    ''' <summary>
    ''' Wraps one model record; an array of these is the slot array, indexed by model number.
    ''' </summary>
    Public Structure ModelSearchData
        Public model As Databases.BDEVOL.D_MDL_CONTROL

        ''' <summary>
        ''' The argument is ignored. A parameterized constructor is needed because a Visual Basic
        ''' structure cannot declare its own parameterless one, and without it model would stay
        ''' Nothing.
        ''' </summary>
        Public Sub New(ByVal dummy As String)

            Me.model = New Databases.BDEVOL.D_MDL_CONTROL("New")
        End Sub
    End Structure

#Region "Member Variables"

    ''' <summary>
    ''' Slot array with one entry per model number from 0 to _MaxModels; Nothing while a search is
    ''' pending.
    ''' </summary>
    Private _SearchData() As ModelSearchData
    Private _SearchParms As ModelSearchParms
    ''' <summary>
    ''' Editable table view of the slots, rebuilt by every completed search; UpdateData reads its
    ''' unnamed table under the default name Table1.
    ''' </summary>
    Private _SearchData_DataSet As New DataSet
    ''' <summary>
    ''' Number of records kept by the last search, or the number of table rows after an update.
    ''' </summary>
    Private _RecordCount As Integer = 0
    Private _BudgetActionAutoNumber As Boolean

#End Region

#Region "Member Properties"
    Public Property SearchParms() As ModelSearchParms   'added 1/10/2013
        Get
            Return Me._SearchParms
        End Get
        Set(ByVal value As ModelSearchParms)
            Me._SearchParms = value
        End Set
    End Property
   
    Public ReadOnly Property BudgetActionAutoNumber() As Boolean
        Get
            Return Me._BudgetActionAutoNumber
        End Get
    End Property

    Public ReadOnly Property RecordCount() As Integer
        Get
            Return _RecordCount
        End Get
    End Property
#End Region


#Region "Private Member Variables"

    ''' <summary>
    ''' Busy flags polled by the wait loops in Search and UpdateData; the socket handlers and
    ''' HandleTimeout clear them.
    ''' </summary>
    Private _IsSearching As Boolean = False
    Private _IsUpdating As Boolean = False
    Private _IsProcessing As Boolean = False

    ''' <summary>
    ''' Copies of the search criteria taken by Search, reused by ProcessModelSearch for filtering
    ''' and by UpdateData for the record headers.
    ''' </summary>
    Private _ModelType As String
    Private _District As String
    ''' <summary>
    ''' Highest slot index, not a count: 0 for a "D" search, the security digit for an "S" search,
    ''' 99 otherwise.
    ''' </summary>
    Private _MaxModels As Integer = 0
    Private _Year As String

#End Region

#Region "Public Properties"

    Public ReadOnly Property MaxModels() As Integer
        Get
            ' Turns the highest index into a slot count, e.g. 99 gives 100.
            Return _MaxModels + 1
        End Get
    End Property

    Default Public ReadOnly Property Result_Model(ByVal idx As Integer) As Databases.BDEVOL.D_MDL_CONTROL
        Get
            ' Nothing until a search has filled the slots; an idx outside 0 to _MaxModels throws.
            If _SearchData Is Nothing Then
                Return Nothing
            End If
            Return _SearchData(idx).model
        End Get
    End Property

    Public Property SearchDataAsDataset() As DataSet
        Get
            Return _SearchData_DataSet
        End Get
        Set(ByVal Value As DataSet)
            _SearchData_DataSet = Value
        End Set
    End Property

    Protected Friend ReadOnly Property IsSearching() As Boolean
        Get
            Return _IsSearching
        End Get
    End Property

#End Region

#Region "Methods"

    ''' <summary>
    ''' Timeout path shared by search and update. It cannot tell which request was pending, so it
    ''' detaches both receive handlers, each removal group inside its own Try so a failure there
    ''' still lets the rest run.
    ''' </summary>
    Private Sub HandleTimeout(ByVal sender As Object)

        Try
            RemoveHandler EntryPoint._SocketCallBack.NotifyReceiveComplete, AddressOf ProcessModelSearch
            RemoveHandler EntryPoint._SocketCallBack.NotifyReceiveComplete, AddressOf ModelUpdateDone
        Catch ex As Exception

        End Try

        Try
            RemoveHandler EntryPoint._SocketCallBack.NotifyServerTimeout, AddressOf HandleTimeout
        Catch ex As Exception

        End Try

        ' Clearing the flags ends the wait loops in Search and UpdateData.
        _IsSearching = False
        _IsUpdating = False
        _IsProcessing = False
        EntryPoint._mainForm.DisplayStatus("Server timed out")
    End Sub

    ''' <summary>
    ''' Sends every changed table row back to the server as a full record between an "Init Update"
    ''' and a "Done" command, then blocks in a pumping loop until ModelUpdateDone or HandleTimeout
    ''' clears the flags.
    ''' </summary>
    Protected Friend Sub UpdateData(ByRef UpdateSocket As TELTANORSocketProxy)

        Dim strInfo As String
        Dim ifld As Integer
        Dim itable As New DataTable
        ' Table1 is the default name the DataSet gave the unnamed table built in
        ' ProcessModelSearch, so a search must have completed first.
        itable = CType(_SearchData_DataSet.Tables.Item("Table1"), DataTable)
        Dim icolumn As New DataColumn
        Dim irow As DataRow
        Dim ilrecord As Integer
        Dim LenStruc As Integer = BDEVOL.D_MDL_CONTROL.GetSize(EntryPoint._MySocketProxy.ServerDataType)
        ' Handlers are attached before any command goes out, so the server's reply is not missed.
        AddHandler EntryPoint._SocketCallBack.NotifyReceiveComplete, AddressOf ModelUpdateDone
        AddHandler EntryPoint._SocketCallBack.NotifyServerTimeout, AddressOf HandleTimeout

        _IsUpdating = True
        ' reset the search results
        EntryPoint._mainForm.DisplayStatus("Processing Model Update")

        'Send signal to db server to begin update
        UpdateSocket.SendCommand(New ServerCommandInfo(UpdateSocket.TaskInfo, "03", "02", "01", "Y", "Init Update"))

        ' To split out the data, we assume that the receievd
        ' data is exactly of the number of records we requested
        ' parse out the search results to the appropriate plan record
        ' so that the check for expansion later 
        ' maps into the appropriate matrix in memory 
        With _SearchData_DataSet
            _RecordCount = itable.Rows.Count
            For Each irow In itable.Rows
                ' The Model column holds the slot index as text, e.g. "07" selects slot 7; it must
                ' lie within 0 to _MaxModels.
                ilrecord = CInt(irow.Item("Model"))
                ' Rows left Unchanged since the last AcceptChanges are skipped, so only edited or
                ' added rows are sent.
                If irow.RowState <> DataRowState.Unchanged Then

                    ' UPDATE HEADER INFORMATION

                    _SearchData(ilrecord).model.DiNo = String.Format("{0:00}", _District)
                    _SearchData(ilrecord).model.YrNo = String.Format("{0:00}", _Year)
                    ' Maps the search's letter type back to the record code: B becomes 01 and any
                    ' other letter 02, the reverse of the filter in ProcessModelSearch.
                    If _ModelType = "B" Then
                        _SearchData(ilrecord).model.ModelType = "01"
                    Else : _SearchData(ilrecord).model.ModelType = "02"

                    End If

                    ' Inverse of the status mapping in ProcessModelSearch; any text other than
                    ' Locked or Open is stored as closed (C).
                    Select Case CStr(irow.Item("Status"))
                        Case "Locked"
                            _SearchData(ilrecord).model.Status11 = "L"
                        Case "Open"
                            _SearchData(ilrecord).model.Status11 = "O"
                        Case Else
                            _SearchData(ilrecord).model.Status11 = "C"
                    End Select
                    ' An empty description is sent as a single space.
                    If irow.Item("Desc").ToString.Length < 1 Then
                        _SearchData(ilrecord).model.Desc(0) = " "
                    Else : _SearchData(ilrecord).model.Desc(0) = (CStr(irow.Item("Desc")))
                    End If
                    If irow("FTE") Is DBNull.Value Then _SearchData(ilrecord).model.Fte = 0 Else _SearchData(ilrecord).model.Fte = CDbl(irow.Item("FTE"))

                    ' Audit fields are reset before sending: today's date with time 0, source
                    ' GUIBDE and a blank audit id; the row's own audit columns are cleared to
                    ' match.
                    _SearchData(ilrecord).model.AuditDate(0) = Today
                    _SearchData(ilrecord).model.AuditTime(0) = 0
                    irow.Item("AuditDateandTime") = DBNull.Value
                    _SearchData(ilrecord).model.SourceId(0) = "GUIBDE"
                    _SearchData(ilrecord).model.AuditId(0) = "    "
                    irow.Item("AuditID") = "    "

                    'Update Model Header
                    strInfo = _SearchData(ilrecord).model.AsString(EntryPoint._MySocketProxy.ServerDataType) & Space(LenStruc).Substring(0, LenStruc)
                    ifld += ifld
                    ' Each changed row goes out as its own "02" command between the "01" init and
                    ' "03" done commands, the record serialized in the server's data format and
                    ' followed by LenStruc blanks.
                    UpdateSocket.SendCommand(New ServerCommandInfo(UpdateSocket.TaskInfo, "03", "02", "02", "Y", strInfo))

                End If
            Next
            UpdateSocket.SendCommand(New ServerCommandInfo(UpdateSocket.TaskInfo, "03", "02", "03", "Y", "Done"))
            ' Marks every row Unchanged so a later call sends only new edits. This happens before
            ' the reply arrives, so a timeout still leaves the rows accepted.
            _SearchData_DataSet.AcceptChanges()
            ' DoEvents keeps the UI responsive while waiting; the loop ends only when
            ' ModelUpdateDone or HandleTimeout clears _IsUpdating.
            While (_IsUpdating = True)
                Application.DoEvents()
            End While
            While (_IsProcessing = True)
                Application.DoEvents()
            End While
        End With
    End Sub

    ''' <summary>
    ''' Receive handler for the update. It ignores the reply content and only detaches itself and
    ''' the timeout handler, then releases UpdateData's wait loop.
    ''' </summary>
    Protected Friend Sub ModelUpdateDone(ByVal sender As Object, ByRef MH As TELTANORSocketProxy.MessageHeaderNET, ByVal strInfo As String, ByVal ServerReqStatus As TELTANORSocketProxy.ServerRequestStatus)

        RemoveHandler EntryPoint._SocketCallBack.NotifyReceiveComplete, AddressOf ModelUpdateDone
        RemoveHandler EntryPoint._SocketCallBack.NotifyServerTimeout, AddressOf HandleTimeout

        _IsProcessing = True
        _IsUpdating = False
        EntryPoint._mainForm.DisplayStatus("")
        _IsProcessing = False
    End Sub


    ''' <summary>
    ''' Receive handler for the search: rebuilds the slot array from the cached replies, keeps only
    ''' records matching the saved criteria, and rebuilds the table.
    ''' </summary>
    Protected Friend Sub ProcessModelSearch(ByVal sender As Object, ByRef MH As TELTANORSocketProxy.MessageHeaderNET, ByVal strInfo As String, ByVal ServerReqStatus As TELTANORSocketProxy.ServerRequestStatus)

        ' Detaching first stops later receives from running this handler again.
        RemoveHandler EntryPoint._SocketCallBack.NotifyReceiveComplete, AddressOf ProcessModelSearch
        RemoveHandler EntryPoint._SocketCallBack.NotifyServerTimeout, AddressOf HandleTimeout

        ' _IsProcessing is raised before _IsSearching drops, so there is no moment when Search
        ' sees both flags clear before the results are built.
        _IsProcessing = True
        _IsSearching = False
        _BudgetActionAutoNumber = False
        ' Set only when the first character of strParm2_1 is Y in either case; the flag is reset
        ' on every search.
        If (MH.strParm2_1.Substring(0, 1).ToUpper = "Y") Then _BudgetActionAutoNumber = True

        Dim LenStruc As Integer = BDEVOL.D_MDL_CONTROL.GetSize(EntryPoint._MySocketProxy.ServerDataType)
        ' To split out the data, we assume that the receievd
        ' data is exactly of the number of records we requested
        Dim recs() As String = Nothing

        With EntryPoint._SocketCallBack
            recs = .Records
            _RecordCount = 0
            Dim tmp As String = recs(LBound(recs))
            Application.DoEvents()
            ' initialize the search data
            _MaxModels = 0
            ' A "D" search keeps one slot (index 0), an "S" search the slots up to its model number;
            ' any other value keeps 100 slots, 00 to 99.
            If (_SearchParms.Sec_WhichModels <> "D") And (_SearchParms.Sec_WhichModels <> "S") Then _MaxModels = 99
            ' The fourth character of the BDE001 setting is the one model number allowed; e.g. "3"
            ' gives slots 0 to 3, and Val turns a non-digit into 0.
            If _SearchParms.Sec_WhichModels = "S" Then _MaxModels = CInt(Val(EntryPoint._SecuritySettings("BDE001").Substring(3, 1)))

            ' Every slot is first blanked from a space-filled record and numbered 00, 01 and so
            ' on, so models the server did not return still appear in the table as Closed with an
            ' empty description.
            ReDim _SearchData(_MaxModels)
            For i As Integer = 0 To _MaxModels
                _SearchData(i) = New ModelSearchData("dummy")
                _SearchData(i).model.FromString(Space(LenStruc), EntryPoint._MySocketProxy.ServerDataType)
                _SearchData(i).model.Model = String.Format("{0:d2}", i)
                _SearchData(i).model.LinkedToModel = ""
                _SearchData(i).model.DiNo = ""
                _SearchData(i).model.DiNo2 = ""
                For idx As Integer = 0 To 9
                    _SearchData(i).model.AuditId(idx) = ""
                    _SearchData(i).model.Desc(idx) = ""
                    _SearchData(i).model.SourceId(idx) = ""
                Next
                _SearchData(i).model.ModelType = ""
                _SearchData(i).model.Status11 = "C"
                _SearchData(i).model.Status12 = ""
                _SearchData(i).model.Status13 = ""
                _SearchData(i).model.Status14 = ""
                _SearchData(i).model.Status15 = ""
                _SearchData(i).model.Status16 = ""
                _SearchData(i).model.Status17 = ""
                _SearchData(i).model.Status18 = ""
                _SearchData(i).model.Status19 = ""
                _SearchData(i).model.Status110 = ""
                _SearchData(i).model.Status21 = ""
                _SearchData(i).model.Status22 = ""
                _SearchData(i).model.Status23 = ""
                _SearchData(i).model.Status24 = ""
                _SearchData(i).model.Status25 = ""
                _SearchData(i).model.Status26 = ""
                _SearchData(i).model.Status27 = ""
                _SearchData(i).model.Status28 = ""
                _SearchData(i).model.Status29 = ""
                _SearchData(i).model.Status210 = ""
                _SearchData(i).model.YrNo = ""
                _SearchData(i).model.YrNo2 = ""
            Next

            ' If the first cached record is Nothing, the blank slots stay as they are and
            ' _RecordCount stays 0.
            If recs(LBound(recs)) IsNot Nothing Then
                ' we have a correct number of records returned
                ' iterate through the records, and update the
                recs = modMain.SplitRecords(recs, LenStruc)
                ' elements of the result array
                Dim tmpmodel As New ModelSearchData("dummy")
                For rec As Integer = LBound(recs) To UBound(recs)
                    Application.DoEvents()
                    tmpmodel.model = tmpmodel.model.FromString(recs(rec), EntryPoint._MySocketProxy.ServerDataType)
                    ' A record is kept only when its type code matches the search type (01 with B,
                    ' 02 with A) and its model number fits the Sec_WhichModels rule; e.g. a "D"
                    ' search keeps just model 00. It is stored at the slot given by its model
                    ' number, replacing the blank.
                    If ((tmpmodel.model.ModelType = "01" And _ModelType = "B") Or _
                         (tmpmodel.model.ModelType = "02" And _ModelType = "A")) AndAlso _
                         ((_SearchParms.Sec_WhichModels <> "D") And (_SearchParms.Sec_WhichModels <> "S") Or _
                            ((_SearchParms.Sec_WhichModels = "D") And (CInt(tmpmodel.model.Model) = 0)) Or _
                            ((_SearchParms.Sec_WhichModels = "S") And (CInt(tmpmodel.model.Model) = Val(EntryPoint._SecuritySettings("BDE001").Substring(3, 1))))) Then
                        _SearchData(CInt(tmpmodel.model.Model)).model = tmpmodel.model
                        _RecordCount += 1
                    End If
                Next

            End If
            'reinitialize dataset
            Dim Otable As New DataTable
            Try
                ' A fresh DataSet replaces the old one, so a reference taken earlier from
                ' SearchDataAsDataset no longer reflects the slots.
                _SearchData_DataSet = New DataSet
                With _SearchData_DataSet
                    Dim ocolumn As New DataColumn
                    Dim orow As DataRow
                    ocolumn.ColumnName = "Model"
                    ocolumn.DataType = Type.GetType("System.String")
                    Otable.Columns.Add(ocolumn)

                    ocolumn = New DataColumn
                    ocolumn.ColumnName = "Status"
                    Otable.Columns.Add(ocolumn)

                    ocolumn = New DataColumn
                    ocolumn.ColumnName = "Desc"
                    ' Limits the description to 30 characters.
                    ocolumn.MaxLength = 30

                    Otable.Columns.Add(ocolumn)


                    ocolumn = New DataColumn
                    ocolumn.ColumnName = "AuditID"
                    Otable.Columns.Add(ocolumn)

                    ocolumn = New DataColumn
                    ocolumn.ColumnName = "AuditDateandTime"
                    ocolumn.DataType = Type.GetType("System.DateTime")
                    Otable.Columns.Add(ocolumn)

                    ocolumn = New DataColumn
                    ocolumn.ColumnName = "FTE"
                    ocolumn.DataType = Type.GetType("System.Decimal") 'Added 11/05/2016
                    Otable.Columns.Add(ocolumn)

                    ocolumn = New DataColumn
                    ocolumn.ColumnName = "Revenue"
                    Otable.Columns.Add(ocolumn)
                    ocolumn.DataType = Type.GetType("System.Decimal") 'Added 11/05/2016

                    ocolumn = New DataColumn
                    ocolumn.ColumnName = "Expense"
                    ocolumn.DataType = Type.GetType("System.Decimal")
                    Otable.Columns.Add(ocolumn)

                    ocolumn = New DataColumn
                    ocolumn.ColumnName = "UpdateCount"
                    Otable.Columns.Add(ocolumn)

                    ocolumn = New DataColumn
                    ocolumn.ColumnName = "AccountCount"
                    Otable.Columns.Add(ocolumn)

                    ' One row per slot, including blank ones. Each row's assignments sit in their
                    ' own Try, so a bad value leaves the remaining columns of that row empty, but
                    ' the row is still added.
                    For rec As Integer = 0 To _MaxModels
                        orow = Otable.NewRow
                        Try
                            orow.Item("Model") = Trim(_SearchData(rec).model.Model)
                            ' O shows as Open, L as Locked, and anything else, including the
                            ' blank-slot C, as Closed.
                            Select Case _SearchData(rec).model.Status11
                                Case "O"
                                    orow.Item("Status") = "Open"
                                Case "L"
                                    orow.Item("Status") = "Locked"
                                Case Else
                                    ' defaults to closed
                                    orow.Item("Status") = "Closed"
                            End Select

                            orow.Item("Desc") = IIf(_SearchData(rec).model.Desc(0) Is Nothing, " ", _SearchData(rec).model.Desc(0))
                            orow.Item("Revenue") = _SearchData(rec).model.Revenue
                            orow.Item("Expense") = _SearchData(rec).model.Expense
                            orow.Item("AuditID") = IIf(_SearchData(rec).model.AuditId(0) Is Nothing, " ", _SearchData(rec).model.AuditId(0))
                            ' An audit date and time that does not form a valid date is shown as
                            ' DBNull.
                            If Not IsDate(MakeDateAndTime(_SearchData(rec).model.AuditDate(0), _SearchData(rec).model.AuditTime(0))) Then
                                orow.Item("AuditDateandTime") = DBNull.Value
                            Else : orow.Item("AuditDateandTime") = CDate(MakeDateAndTime(_SearchData(rec).model.AuditDate(0), _SearchData(rec).model.AuditTime(0)))
                            End If
                            orow.Item("FTE") = _SearchData(rec).model.Fte
                            orow.Item("UpdateCount") = _SearchData(rec).model.Counter(0).ToString
                            orow.Item("AccountCount") = _SearchData(rec).model.AcCount.ToString

                        Catch
                        End Try
                        Otable.Rows.Add(orow)
                    Next
                    ' Accepting here makes every row Unchanged, which lets UpdateData send only
                    ' the rows edited afterwards.
                    Otable.AcceptChanges()
                    _SearchData_DataSet.Tables.Add(Otable)
                End With
            Catch
                ' If building the table fails, SearchDataAsDataset returns Nothing.
                _SearchData_DataSet = Nothing
            End Try
        End With
        EntryPoint._mainForm.DisplayStatus("")
        _IsProcessing = False
    End Sub


    ''' <summary>
    ''' Starts a search with the current SearchParms and blocks, pumping messages, until
    ''' ProcessModelSearch finishes or HandleTimeout fires; results are then read through the
    ''' default property and SearchDataAsDataset.
    ''' </summary>
    Protected Friend Sub Search(ByRef SearchSocket As TELTANORSocketProxy)
        Dim strInfo As String = _SearchParms.ToString
        _ModelType = _SearchParms.ModelType
        _District = _SearchParms.District
        _Year = _SearchParms.Year

        ' Switches the shared callback to record caching and resets its records before
        ' subscribing, so ProcessModelSearch reads this request's replies from Records.
        EntryPoint._SocketCallBack.Caching = MySocketCallBack.CACHING_MODE.CACHE_RECORDS

        EntryPoint._SocketCallBack.ResetRecords()
        AddHandler EntryPoint._SocketCallBack.NotifyReceiveComplete, AddressOf ProcessModelSearch
        AddHandler EntryPoint._SocketCallBack.NotifyServerTimeout, AddressOf HandleTimeout


        ' reset the search results
        _IsSearching = True
        ' Clearing the slots makes Result_Model return Nothing until the reply is processed.
        _SearchData = Nothing

        ' Command 03/01/00 carries the six-character parameter string from
        ' ModelSearchParms.ToString.
        SearchSocket.SendCommand(New ServerCommandInfo(SearchSocket.TaskInfo, _
                                               "03", "01", "00", "Y", strInfo))
        While (_IsSearching = True)
            Application.DoEvents()
        End While
        ' The second loop waits out ProcessModelSearch, which clears _IsProcessing only after the
        ' table is built.
        While (_IsProcessing = True)
            Application.DoEvents()
        End While
    End Sub
    Public Sub New()

    End Sub
#End Region

End Class
