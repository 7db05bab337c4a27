Imports TELTANORSystem.TELTANORNetBase
Imports TELTANORSystem.TELTANORNetBase.TELTANORGlobal
Imports TELTANORSystem.Databases.BDEVOL

Public Class InfoBenefitAmountToRow
    Private _IsSearching As Boolean = False
    Private _IsUpdating As Boolean = False
    Private _IsProcessing As Boolean = False
    Private _District As String
    Private _Year As String
    Private _MaxBenefitAmountToRow As Integer = 0
    Private _SearchData() As BenefitAmountToRowSearchData
    Private _SearchParms As BenefitAmountToRowSearchParms
    Private _SearchData_DataSet As New DataSet
    ' DataSet version of search results 

    Private _RecordCount As Integer = 0

    ''' <summary>
    ''' Holds search criteria properties
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property SearchParms() As BenefitAmountToRowSearchParms
        Get
            Return _SearchParms
        End Get
        Set(ByVal Value As BenefitAmountToRowSearchParms)
            _SearchParms = Value
        End Set
    End Property
    ''' <summary>
    ''' Holds number of records in recordset
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public ReadOnly Property RecordCount() As Integer
        Get
            Return _RecordCount
        End Get
    End Property
    ''' <summary>
    ''' Maximum Benefit Amount Dollar rows (0-based)
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public ReadOnly Property MaxBenefitAmountToRow() As Integer
        Get
            ' Returns the stored value plus one.
            MaxBenefitAmountToRow = _MaxBenefitAmountToRow + 1

        End Get

    End Property
    ''' <summary>
    ''' Holds BenefitAmountToRow object for each record (0-based)
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Default Public ReadOnly Property Result_BenefitAmountToRow(ByVal idx As Integer) As D_BEN_ROW_AMT
        Get
            ' idx is 0-based, from 0 to RecordCount - 1. This is valid only after a search has
            ' completed.
            Return _SearchData(idx).BenefitAmountToRow
        End Get

    End Property

    ''' <summary>
    ''' Returns search result as a DataSet object
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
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
    'Sub to handle server side timeout
    ''' <summary>
    ''' Prepares for responding for a server timeout
    ''' </summary>
    ''' <param name="sender">Receiving object</param>
    ''' <remarks></remarks>
    Private Sub HandleTimeout(ByVal sender As Object)
        'For a socket reset you need to try to disconnect and reset for a new connection.
        'clean up  & disconnect the socket
        Try
            RemoveHandler EntryPoint._SocketCallBack.NotifyReceiveComplete, AddressOf Me.ProcessBenefitAmountToRowSearch
            RemoveHandler EntryPoint._SocketCallBack.NotifyReceiveComplete, AddressOf Me.BenefitAmountToRowUpdateDone
        Catch e As Exception
        End Try

        Try
            RemoveHandler EntryPoint._SocketCallBack.NotifyServerTimeout, AddressOf Me.HandleTimeout
        Catch e As Exception
        End Try

        'Reset the processing flag
        _IsSearching = False
        _IsUpdating = False
        _IsProcessing = False
        ' The search and update flags are reset here.
        EntryPoint._mainForm.DisplayStatus("Server timed out")
    End Sub

    Protected Friend Sub UpdateData(ByRef UpdateSocket As TELTANORSystem.TELTANORNetBase.TELTANORSocketProxy)
        Dim tbl As New DataTable
        tbl = _SearchData_DataSet.Tables("BenefitAmountToRow")
        Dim col As New DataColumn
        Dim row As DataRow
        Dim ctr As Integer
        Dim TestBenefitAmountToRow As New BenefitAmountToRowSearchData("dummy")
        Dim BenefitAmountToRowChars As Integer
        Dim sendstr As String = ""

        ' Length of one record in the server format, measured from a blank record. It sets the
        ' batch threshold and is passed to the server with each batch.
        BenefitAmountToRowChars = TestBenefitAmountToRow.BenefitAmountToRow.AsString(EntryPoint._MySocketProxy.ServerDataType).Length
        ' Handlers are attached before any command is sent, so a quick reply or timeout is not
        ' missed.
        AddHandler EntryPoint._SocketCallBack.NotifyReceiveComplete, AddressOf Me.BenefitAmountToRowUpdateDone
        AddHandler EntryPoint._SocketCallBack.NotifyServerTimeout, AddressOf Me.HandleTimeout
        _IsUpdating = True
        EntryPoint._mainForm.DisplayStatus("Processing BenefitAmountToRowUpdate Update")
        ' We send the key fields in the header command.
        sendstr = String.Format("{0:00}", _SearchParms.District) + String.Format("{0:00}", _SearchParms.Year)
        ' The command order is header "01", data batches "02", then "03" with "Done".
        UpdateSocket.SendCommand(New TELTANORSystem.ConstantsAndStructures.TELTANORDataStructures.ServerCommandInfo(UpdateSocket.TaskInfo, "11", "02", "01", "Y", sendstr))
        sendstr = ""
        ' The table must come from an earlier search. Its column names are the ones that search
        ' creates.
        _RecordCount = tbl.Rows.Count
        TestBenefitAmountToRow.BenefitAmountToRow.DiNo = String.Format("{0:00}", _SearchParms.District)
        TestBenefitAmountToRow.BenefitAmountToRow.DiNo2 = String.Format("{0:00}", _SearchParms.District)
        TestBenefitAmountToRow.BenefitAmountToRow.YrNo = String.Format("{0:00}", _SearchParms.Year)
        TestBenefitAmountToRow.BenefitAmountToRow.YrNo2 = String.Format("{0:00}", _SearchParms.Year)
        Dim I As Integer
        I = 0
        For Each row In tbl.Rows
            For J As Integer = 0 To 19
                ' The flag is the first letter of the cell text, padded with a space so an empty
                ' cell gives " " rather than an empty string. The search fills these cells with
                ' "Percent" or "Dollar", so "P" or "D" is what goes back to the server.
                TestBenefitAmountToRow.BenefitAmountToRow.OldFlag(J) = Strings.Left(row.Item("gAtoRODP" & J.ToString).ToString & Strings.StrDup(1, " "), 1)
                ' Convert Dollar to cents
                If TestBenefitAmountToRow.BenefitAmountToRow.OldFlag(J) = "P" Then
                    ' A blank or non-numeric amount is sent as 0.
                    If row.Item("gAtoROAmt" & J.ToString).ToString.Trim.Length = 0 Or Not IsNumeric(row.Item("gAtoROAmt" & J.ToString).ToString) Then
                        TestBenefitAmountToRow.BenefitAmountToRow.OldDollar(J) = 0
                    Else
                        TestBenefitAmountToRow.BenefitAmountToRow.OldDollar(J) = CDec(row.Item("gAtoROAmt" & J.ToString).ToString) * 100
                    End If
                Else
                    If row.Item("gAtoROAmt" & J.ToString).ToString.Trim.Length = 0 Or Not IsNumeric(row.Item("gAtoROAmt" & J.ToString).ToString) Then
                        TestBenefitAmountToRow.BenefitAmountToRow.OldDollar(J) = 0
                    Else
                        TestBenefitAmountToRow.BenefitAmountToRow.OldDollar(J) = CDec(row.Item("gAtoROAmt" & J.ToString).ToString)
                    End If
                End If
                TestBenefitAmountToRow.BenefitAmountToRow.NewFlag(J) = Strings.Left(row.Item("gAtoRNDP" & J.ToString).ToString & Strings.StrDup(1, " "), 1)
                ' Convert Dollar to cents
                If TestBenefitAmountToRow.BenefitAmountToRow.NewFlag(J) = "P" Then
                    If row.Item("gAtoRNAmt" & J.ToString).ToString.Trim.Length = 0 Or Not IsNumeric(row.Item("gAtoRNAmt" & J.ToString).ToString) Then
                        TestBenefitAmountToRow.BenefitAmountToRow.NewDollar(J) = 0
                    Else
                        TestBenefitAmountToRow.BenefitAmountToRow.NewDollar(J) = CDec(row.Item("gAtoRNAmt" & J.ToString).ToString) * 100
                    End If
                Else
                    If row.Item("gAtoRNAmt" & J.ToString).ToString.Trim.Length = 0 Or Not IsNumeric(row.Item("gAtoRNAmt" & J.ToString).ToString) Then
                        TestBenefitAmountToRow.BenefitAmountToRow.NewDollar(J) = 0
                    Else
                        TestBenefitAmountToRow.BenefitAmountToRow.NewDollar(J) = CDec(row.Item("gAtoRNAmt" & J.ToString).ToString)
                    End If
                End If
            Next

            I += 1
            ' The row number comes from the position in the table and is 1-based, so the first
            ' table row goes out as "01". The search maps it back with Row - 1.
            TestBenefitAmountToRow.BenefitAmountToRow.Row = String.Format("{0:00}", I)
            sendstr = sendstr & TestBenefitAmountToRow.BenefitAmountToRow.AsString(EntryPoint._MySocketProxy.ServerDataType)
            ctr += 1

            ' Sends the batch once one more record would push it past 7600 characters. With
            ' 400-character records, 19 records make 7600 characters, and 7600 + 400 > 7600
            ' triggers the send.
            If sendstr.Length + BenefitAmountToRowChars > 7600 Then
                ' ctr counts the records in this batch only and is reset after each send.
                ShowProgress(ApplicationFriendlyName, "Processing BenefitAmountToRowUpdate" & ShowStopWatch(myStopWatch, 4), ctr, True, False, 0)
                UpdateSocket.SendCommand(New TELTANORSystem.ConstantsAndStructures.TELTANORDataStructures.ServerCommandInfo(UpdateSocket.TaskInfo, "11", "02", "02", "Y", sendstr, "Benefits", "Benefits", BenefitAmountToRowChars, ctr))
                ctr = 0
                sendstr = ""
            End If
        Next
        ' Sends the last partial batch. An empty table sends only the header and "Done".
        If sendstr.Length > 0 Then
            ShowProgress(ApplicationFriendlyName, "Processing Benefits" & ShowStopWatch(myStopWatch, 4), ctr, True, False, 0)
            UpdateSocket.SendCommand(New TELTANORSystem.ConstantsAndStructures.TELTANORDataStructures.ServerCommandInfo(UpdateSocket.TaskInfo, "11", "02", "02", "Y", sendstr, "Benefits", "Benefits", BenefitAmountToRowChars, ctr))
        End If
        UpdateSocket.SendCommand(New TELTANORSystem.ConstantsAndStructures.TELTANORDataStructures.ServerCommandInfo(UpdateSocket.TaskInfo, "11", "02", "03", "Y", "Done"))
        '-------------------------
        'Update the dataset
        '______________-----------
        _SearchData_DataSet.AcceptChanges()

        ' Pumps the message loop until BenefitAmountToRowUpdateDone clears _IsUpdating.
        Do While _IsUpdating
            Application.DoEvents()
        Loop

        'Wait for processing to complete
        Do While _IsProcessing
            Application.DoEvents()
        Loop
    End Sub

    Protected Friend Sub BenefitAmountToRowUpdateDone(ByVal sender As Object, ByRef MH As TELTANORSocketProxy.MessageHeaderNET, ByVal strInfo As String, ByVal ServerReqStatus As TELTANORSocketProxy.ServerRequestStatus)
        '-------------------------------------------------------------------------
        '   DESC: Process results of Update
        ' PARMS:
        ' UPDTE:
        '-------------------------------------------------------------------------
        RemoveHandler EntryPoint._SocketCallBack.NotifyReceiveComplete, AddressOf Me.BenefitAmountToRowUpdateDone
        RemoveHandler EntryPoint._SocketCallBack.NotifyServerTimeout, AddressOf Me.HandleTimeout
        _IsProcessing = True
        ' Clearing this flag releases the wait loop in UpdateData.
        _IsUpdating = False
        EntryPoint._mainForm.DisplayStatus("")
        CloseProgress()
        _IsProcessing = False
    End Sub
    'Sub to process results of BenefitAmountToRow_SEARCH
    ''' <summary>
    ''' Handles SocketCallback NotifyReceiveComplete event.  Processes data for BenefitAmountToRow_SEARCH.
    ''' </summary>
    ''' <param name="sender">Socket callback object coming into this routine</param>
    ''' <remarks></remarks>
    Protected Friend Sub ProcessBenefitAmountToRowSearch(ByVal sender As Object, ByRef MH As TELTANORSocketProxy.MessageHeaderNET, ByVal strInfo As String, ByVal ServerReqStatus As TELTANORSocketProxy.ServerRequestStatus)
        '-------------------------------------------------------------------------
        '   DESC: Process results of Search
        ' PARMS:
        ' UPDTE:
        ' BUGS: This routine will need to be modified to accomodate the RECORDS property of the socket callback object. RECORDS is an array of 2000 element arrays.
        '       Each element of the outer array represents one block of records from the server. Depending on how the server code was designed, these records may not
        '       correspond to physical records in the database.
        '-------------------------------------------------------------------------


        'Removing the event handler for this sub since we no longer need to process this event
        RemoveHandler EntryPoint._SocketCallBack.NotifyReceiveComplete, AddressOf Me.ProcessBenefitAmountToRowSearch
        RemoveHandler EntryPoint._SocketCallBack.NotifyServerTimeout, AddressOf Me.HandleTimeout
        'Set processing flag so that the search command within the datacontracts object (an external
        'component to this dll) knows that the necessary processing to make a search request is done
        _IsProcessing = True
        _IsSearching = False
        _RecordCount = 0
        ReDim _SearchData(0)
        _SearchData_DataSet.Clear()
        Dim myrecs() As String = EntryPoint._SocketCallBack.Records
        'Build a collection of data objects for each search result
        ReDim _SearchData(0)
        _SearchData(0) = New BenefitAmountToRowSearchData("dummy")


        Dim BenefitAmountToRowChars As Integer = D_BEN_ROW_AMT.GetSize(EntryPoint._MySocketProxy.ServerDataType)
        'Convert multi-record string element(s) returned by server into string array
        Dim splitrecs() As String = Nothing

        ' When the first cached element is Nothing, no records are split and all 90 rows stay
        ' blank.
        If myrecs(0) IsNot Nothing Then
            splitrecs = SplitRecords(myrecs, BenefitAmountToRowChars)
        End If
        'Need to calculate the number of objects that are to be created, based on the number of records
        'returned and the size of each BenefitAmountToRow object.

        _RecordCount = 90
        ReDim _SearchData(_RecordCount - 1)
        For ctr As Integer = 0 To _RecordCount - 1
            Dim TestData As BenefitAmountToRowSearchData
            Dim foundone As Boolean = False
            TestData = New BenefitAmountToRowSearchData("dummy")
            If Not splitrecs Is Nothing Then
                ' A record that fails to parse or has a non-numeric row number is skipped
                ' without error.
                For scanctr As Integer = 0 To UBound(splitrecs)
                    Try
                        TestData.BenefitAmountToRow = _SearchData(ctr).BenefitAmountToRow.FromString(splitrecs(scanctr).ToString, EntryPoint._MySocketProxy.ServerDataType)
                        ' Matches a record to slot ctr by its row number, so "01" lands in slot 0.
                        ' Every record is scanned, so a later duplicate for the same row replaces
                        ' an earlier one.
                        If CDbl(TestData.BenefitAmountToRow.Row) - 1 = ctr Then
                            _SearchData(ctr) = New BenefitAmountToRowSearchData("dummy")
                            _SearchData(ctr).BenefitAmountToRow = TestData.BenefitAmountToRow
                            For I As Integer = 0 To 19
                                ' Undoes the times-100 scaling applied on save for "P" entries
                                ' only, so 750 reads back as 7.5. Entries with any other flag are
                                ' kept as received.
                                If _SearchData(ctr).BenefitAmountToRow.NewFlag(I) = "P" Then
                                    _SearchData(ctr).BenefitAmountToRow.NewDollar(I) = TestData.BenefitAmountToRow.NewDollar(I) / 100
                                End If
                                If _SearchData(ctr).BenefitAmountToRow.OldFlag(I) = "P" Then
                                    _SearchData(ctr).BenefitAmountToRow.OldDollar(I) = TestData.BenefitAmountToRow.OldDollar(I) / 100
                                End If
                            Next
                            foundone = True
                        End If
                    Catch ex As Exception

                    End Try
                Next
            End If
            ' Rows the server did not return still get a blank entry, so the table always has
            ' exactly 90 rows.
            If foundone = False Then
                _SearchData(ctr) = New BenefitAmountToRowSearchData("dummy")
            End If
        Next

        Dim tbl As New DataTable
        tbl.TableName = "BenefitAmountToRow"
        Dim col As DataColumn

        ' If building the table fails, SearchDataAsDataset becomes Nothing rather than a partial
        ' DataSet.
        Try

            'set up datatable to hold benefit data results

            _SearchData_DataSet = New DataSet


            col = New DataColumn
            col.ColumnName = "gObjDesc"
            col.MaxLength = 60
            ' Every cell is text. UpdateData reads flags by their first letter and parses amounts
            ' with IsNumeric and CDec.
            col.DataType = Type.GetType("System.String")
            tbl.Columns.Add(col)
            For colctr As Integer = 0 To 19
                col = New DataColumn
                col.ColumnName = "gAtoRODP" & colctr.ToString
                col.MaxLength = 10
                col.DataType = Type.GetType("System.String")
                tbl.Columns.Add(col)
                col = New DataColumn
                col.ColumnName = "gAtoROAmt" & colctr.ToString
                col.MaxLength = 10
                col.DataType = Type.GetType("System.String")
                tbl.Columns.Add(col)
                col = New DataColumn
                col.ColumnName = "gAtoRNDP" & colctr.ToString
                col.MaxLength = 10
                col.DataType = Type.GetType("System.String")
                tbl.Columns.Add(col)
                col = New DataColumn
                col.ColumnName = "gAtoRNAmt" & colctr.ToString
                col.MaxLength = 10
                col.DataType = Type.GetType("System.String")
                tbl.Columns.Add(col)
            Next
            Dim row As DataRow
            For ctr As Integer = 0 To _RecordCount - 1
                row = tbl.NewRow

                ' A failure inside one row leaves the rest of that row's cells empty, but the row
                ' is still added.
                Try
                    For colctr As Integer = 0 To 19
                        ' Any flag other than "P" or "D", including the blank flag of a row the
                        ' server did not return, shows as "Percent". On save, that text is sent
                        ' back as "P".
                        Select Case _SearchData(ctr).BenefitAmountToRow.OldFlag(colctr).ToString
                            Case "P"
                                row.Item("gAtoRODP" & colctr.ToString) = "Percent"

                            Case "D"
                                row.Item("gAtoRODP" & colctr.ToString) = "Dollar"

                            Case Else
                                row.Item("gAtoRODP" & colctr.ToString) = "Percent"
                        End Select

                        row.Item("gAtoROAmt" & colctr.ToString) = _SearchData(ctr).BenefitAmountToRow.OldDollar(colctr).ToString
                        Select Case _SearchData(ctr).BenefitAmountToRow.NewFlag(colctr).ToString
                            Case "P"
                                row.Item("gAtoRNDP" & colctr.ToString) = "Percent"

                            Case "D"
                                row.Item("gAtoRNDP" & colctr.ToString) = "Dollar"

                            Case Else
                                row.Item("gAtoRNDP" & colctr.ToString) = "Percent"
                        End Select

                        row.Item("gAtoRNAmt" & colctr.ToString) = _SearchData(ctr).BenefitAmountToRow.NewDollar(colctr).ToString
                    Next
                Catch ex As Exception

                End Try

                tbl.Rows.Add(row)

            Next

            tbl.AcceptChanges()
            _SearchData_DataSet.Tables.Add(tbl)

        Catch ex As Exception
            _SearchData_DataSet = Nothing

        End Try

        EntryPoint._mainForm.DisplayStatus("")
        CloseProgress()

        'Reset processing flag
        _IsProcessing = False


    End Sub

    ''' <summary>
    ''' Sends command to server to retrieve information for this object
    ''' </summary>
    ''' <param name="SearchSocket">Socket proxy object</param>
    ''' <remarks>This object is prepared to recognize a server side timeout.</remarks>
    Protected Friend Sub Search(ByRef SearchSocket As TELTANORSystem.TELTANORNetBase.TELTANORSocketProxy)
        Dim SearchCmd As String
        ' District and year are padded or cut to 2 characters each, so District "5" and Year "24"
        ' give "5 24".
        SearchCmd = _SearchParms.ToString
        _District = _SearchParms.District
        _Year = _SearchParms.Year
        ' Caches the whole reply in Records. ResetRecords drops anything left from an earlier
        ' request.
        EntryPoint._SocketCallBack.Caching = MySocketCallBack.CACHING_MODE.CACHE_RECORDS
        EntryPoint._SocketCallBack.ResetRecords()
        AddHandler EntryPoint._SocketCallBack.NotifyReceiveComplete, AddressOf Me.ProcessBenefitAmountToRowSearch
        AddHandler EntryPoint._SocketCallBack.NotifyServerTimeout, AddressOf Me.HandleTimeout
        _IsSearching = True
        ' Results are Nothing until ProcessBenefitAmountToRowSearch rebuilds them.
        _SearchData = Nothing
        SearchSocket.SendCommand(New TELTANORSystem.ConstantsAndStructures.TELTANORDataStructures.ServerCommandInfo(SearchSocket.TaskInfo, "11", "01", "00", "Y", SearchCmd))
        'Wait for search command to complete
        Do While _IsSearching
            Application.DoEvents()
        Loop

        'Wait for processing to complete
        Do While _IsProcessing
            Application.DoEvents()
        Loop

    End Sub

    ''' <summary>
    ''' Key of a search. ToString gives the 4-character command sent to the server.
    ''' </summary>
    Public Structure BenefitAmountToRowSearchParms
        Implements IComparable(Of BenefitAmountToRowSearchParms)
        Public District As String
        Public Year As String
        Public Overrides Function ToString() As String
            Dim sb As New System.Text.StringBuilder
            sb.Append(Left(Me.District & Space(2), 2))
            sb.Append(Left(Me.Year & Space(2), 2))
            Return sb.ToString
        End Function
        Public Function CompareTo(ByVal other As BenefitAmountToRowSearchParms) As Integer Implements IComparable(Of BenefitAmountToRowSearchParms).CompareTo
            Dim result As Integer = StrComp(Me.District, other.District)
            If result = 0 Then
                result = StrComp(Me.Year, other.Year)
            End If
            Return result

        End Function
    End Structure
    ''' <summary>
    ''' One server record of 20 old and 20 new entries, as held in _SearchData.
    ''' </summary>
    Public Structure BenefitAmountToRowSearchData

        Public BenefitAmountToRow As D_BEN_ROW_AMT
        Public ObjDesc As String
        Public RowIdx As Decimal

        ''' <summary>
        ''' The unused argument exists because a Visual Basic structure cannot declare a
        ''' parameterless constructor. It sets all 20 entries to a blank flag and a zero amount.
        ''' </summary>
        Public Sub New(ByVal dummy As String)
            BenefitAmountToRow = New D_BEN_ROW_AMT("New")
            ObjDesc = ""
            For I As Integer = 0 To 19
                BenefitAmountToRow.OldFlag(I) = " "
                BenefitAmountToRow.NewFlag(I) = " "
                BenefitAmountToRow.OldDollar(I) = 0
                BenefitAmountToRow.NewDollar(I) = 0
            Next
        End Sub
        Public Overrides Function ToString() As String
            Dim sb As New System.Text.StringBuilder
            sb.Append(BenefitAmountToRow.AsString(EntryPoint._MySocketProxy.ServerDataType))
            Return sb.ToString
        End Function
    End Structure
End Class
