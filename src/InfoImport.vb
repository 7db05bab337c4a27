' Runs two server exchanges for the flagged rows of the "ImportTable" table: a check pass that
' sends 56-character account records and writes the server's replies into each row's status
' description, and an update pass that sends 167-character records with amounts and descriptions.
' Each pass opens a batch with a comfunc "01" header, streams comfunc "02" data chunks and closes
' it with a comfunc "03" Done after every 1000 flagged rows. After each Done the sending loop
' polls _Import_Status, which only the handlers attached to EntryPoint._SocketCallBack change.
' ImportGrid, SearchParms and a dataset holding "ImportTable" must be set before CheckData is
' called.
Imports TELTANORSystem.GUI
Imports TELTANORSystem.TELTANORNetBase
Imports TELTANORSystem.TELTANORNetBase.TELTANORGlobal
Imports TELTANORSystem.ConstantsAndStructures.TELTANORDataStructures

Public Class InfoImport
    ''' <summary>
    ''' Shared flag between the sending loops and the socket event handlers: the loops set
    ''' In_Process after each Done and wait until a completion or timeout handler moves it to
    ''' another value.
    ''' </summary>
    Private _Import_Status As eImport_Status
    Private _RecordCount As Integer = 0
    Private _ImportMessages As Boolean = False
    Private _MaxErrorsReached As Boolean = False
    Private _ImportGrid As CONTROLS.TELTANORGridNET
    Private _EntryDesc As String
    ''' <summary>
    ''' Supplies District, Year and Model for the six-character prefix of every batch header sent by
    ''' CheckData and UpdateData.
    ''' </summary>
    Private _SearchParms As ImportSearchParms
    ''' <summary>
    ''' Must contain a table named "ImportTable" with the gImp* columns read by CheckData and
    ''' UpdateData; gImpIdx must also be unique and non-null, because CheckData makes it the primary
    ''' key.
    ''' </summary>
    Private _SearchDataAsDataset As New DataSet
    Private _DefaultAmountMode As Boolean = False

    ''' <summary>
    ''' Running count of flagged rows sent and the planned batch count, kept as fields so the status
    ''' handlers can build their "Batch: x of y" text while a pass is in progress.
    ''' </summary>
    Private _Import_Batch_Total_Records As Int32 = 0
    Private _Import_Batch_Total_Batches As Int32 = 0
    Private _Import_Errors As Int32 = 0
    Private _Import_Warnings As Int32 = 0

    Public Sub New()
        _Import_Status = eImport_Status.Not_Processed
    End Sub

    ''' <summary>
    ''' Number of rows whose status description contains "ERROR:" after the last CheckData; reset to
    ''' zero when CheckData reads replies.
    ''' </summary>
    Public ReadOnly Property Import_Errors As Int32
        Get
            Return _Import_Errors
        End Get
    End Property

    ''' <summary>
    ''' Number of rows whose status description contains "WARN:" after the last CheckData; a row can
    ''' count toward both this and Import_Errors.
    ''' </summary>
    Public ReadOnly Property Import_Warnings As Int32
        Get
            Return _Import_Warnings
        End Get
    End Property

    Public ReadOnly Property Import_Status As eImport_Status
        Get
            Return _Import_Status
        End Get
    End Property

    Public Property ImportGrid() As CONTROLS.TELTANORGridNET
        Get
            Return _ImportGrid
        End Get
        Set(value As CONTROLS.TELTANORGridNET)
            _ImportGrid = value
        End Set
    End Property

    Public Property SearchParms() As ImportSearchParms
        Get
            Return _SearchParms
        End Get
        Set(value As ImportSearchParms)
            _SearchParms = value
        End Set
    End Property

    Public Property SearchDataAsDataset() As DataSet
        Get
            Return _SearchDataAsDataset
        End Get
        Set(value As DataSet)
            _SearchDataAsDataset = value
        End Set
    End Property

    Public ReadOnly Property RecordCount() As Integer
        Get
            Return _RecordCount
        End Get
    End Property

    ''' <summary>
    ''' True once CheckData has matched at least one server reply to a row of ImportTable.
    ''' </summary>
    Public ReadOnly Property ImportMessages() As Boolean
        Get
            Return _ImportMessages
        End Get
    End Property

#Region "Enums, Structures, Etc..."

    ''' <summary>
    ''' Search key for the import; each field is kept as text and cut or padded to two characters by
    ''' ToString.
    ''' </summary>
    Public Structure ImportSearchParms
        Public District As String
        Public Year As String
        Public Model As String

        ''' <summary>
        ''' The argument is ignored and the fields stay Nothing; it only gives callers a way to
        ''' write New ImportSearchParms(...).
        ''' </summary>
        Public Sub New(boodummy As Boolean)
        End Sub

        ''' <summary>
        ''' Each field is padded with two spaces and cut to its first two characters, so District
        ''' "5", Year "123" and Model "AB" give "5 12AB", always six characters.
        ''' </summary>
        Public Overrides Function ToString() As String
            Dim sbKey As New System.Text.StringBuilder
            sbKey.Append(Left(District & Space(2), 2))
            sbKey.Append(Left(Year & Space(2), 2))
            sbKey.Append(Left(Model & Space(2), 2))
            Return sbKey.ToString()
        End Function
    End Structure

    ''' <summary>
    ''' CheckData sets In_Process, Import_Data_Checked or Import_Data_Errors; ImportCheckDone sets
    ''' Import_Data_Checked; the timeout handlers set the two timeout values; ImportUpdateDone sets
    ''' Update_Data_Checked.
    ''' </summary>
    Public Enum eImport_Status
        Not_Processed = 0
        In_Process = 1
        Import_Data_Checked = 2
        Update_Data_Checked = 3
        Import_Timeout_Error = 4
        Update_Timeout_Error = 5
        Import_Data_Errors = 6
        Update_Data_Errors = 7
    End Enum

#End Region

    ''' <summary>
    ''' Raised on a server timeout during CheckData; it detaches the check handlers so later
    ''' notifications cannot overwrite the timeout status, then sets Import_Timeout_Error, which
    ''' ends CheckData's wait loop.
    ''' </summary>
    Private Sub HandleImportCheckTimeout(sender As Object)
        Try
            RemoveHandler EntryPoint._SocketCallBack.NotifyReceiveComplete, AddressOf ImportCheckDone
            RemoveHandler EntryPoint._SocketCallBack.NotifyReceiveStatus, AddressOf ProcessImportStatus
        Catch ex As Exception
            'do nothing
        End Try
        ' Kept in its own Try so that a failure while removing the first two handlers still lets
        ' this handler be detached.
        Try
            RemoveHandler EntryPoint._SocketCallBack.NotifyServerTimeout, AddressOf HandleImportCheckTimeout
        Catch ex As Exception
            'do nothing
        End Try
        _Import_Status = eImport_Status.Import_Timeout_Error
        EntryPoint._mainForm.DisplayStatus("Server timed out")
    End Sub

    ''' <summary>
    ''' Same steps as HandleImportCheckTimeout for UpdateData's handlers; Update_Timeout_Error ends
    ''' UpdateData's wait loop and its batch loop.
    ''' </summary>
    Private Sub HandleImportUpdateTimeout(sender As Object)
        Try
            RemoveHandler EntryPoint._SocketCallBack.NotifyReceiveComplete, AddressOf ImportUpdateDone
            RemoveHandler EntryPoint._SocketCallBack.NotifyReceiveStatus, AddressOf ProcessImportStatus
        Catch ex As Exception
            'do nothing
        End Try
        Try
            RemoveHandler EntryPoint._SocketCallBack.NotifyServerTimeout, AddressOf HandleImportUpdateTimeout
        Catch ex As Exception
            'do nothing
        End Try
        _Import_Status = eImport_Status.Update_Timeout_Error
        EntryPoint._mainForm.DisplayStatus("Server timed out")
    End Sub

    ''' <summary>
    ''' Replaces the dataset with an empty one, so "ImportTable" must be loaded again before
    ''' CheckData or UpdateData runs.
    ''' </summary>
    Public Sub Clear()
        _RecordCount = 0
        _SearchDataAsDataset = New DataSet
    End Sub


    ''' <summary>
    ''' Progress handler for the check pass; it turns the server's status text into the status bar
    ''' message and the progress dialog percentage.
    ''' </summary>
    Protected Friend Sub ProcessImportStatus(ByVal sender As Object, ByRef MH As TELTANORSocketProxy.MessageHeaderNET, ByVal strInfo As String, ByVal ServerReqStatus As TELTANORSocketProxy.ServerRequestStatus)

        ' strInfo holds four eight-character numeric fields at offsets 0, 8, 16 and 24, so it must
        ' be at least 32 characters long; these Substring calls run before the Try and throw on
        ' shorter text.
        Dim iMaxRecords As Integer = CInt(Val(strInfo.Substring(0, 8)))          'Record Count Expected
        Dim iRecordsReceived As Integer = CInt(Val(strInfo.Substring(8, 8)))     'Record Processed
        Dim iTotalEstimate As Integer = CInt(Val(strInfo.Substring(16, 8)))      'Estimate Total Records
        Dim iCurrentPlateau As Integer = CInt(Val(strInfo.Substring(24, 8)))     'Estimate Plateau

        Dim iProgressPercent As Integer = 0

        ' A zero estimate would divide by zero, so progress shows 1 percent; otherwise 250
        ' processed of an estimated 1000 gives CInt(25.0) = 25.
        If iTotalEstimate = 0 Then
            iProgressPercent = 1 'estimate - can be so many records left...
        Else
            iProgressPercent = CInt(iRecordsReceived / iTotalEstimate * 100)
        End If

        Try
            ' The batch number comes from the records sent so far: after 1500 records, Int(1499 /
            ' 1000 + 1) = 2, shown as "Batch: 2 of 3" when three batches are planned.
            EntryPoint._mainForm.DisplayStatus("Server processing data - Batch: " & Int((_Import_Batch_Total_Records - 1) / 1000 + 1) & " of " & _Import_Batch_Total_Batches.ToString() & "  Total records: " & String.Format("{0:#######0}", iTotalEstimate) & " Processed: " & String.Format("{0:#######0}", iRecordsReceived))
            ShowProgress(ApplicationFriendlyName, "Server processing data - Batch: " & Int((_Import_Batch_Total_Records - 1) / 1000 + 1) & " of " & _Import_Batch_Total_Batches.ToString() & "  Total records: " & String.Format("{0:#######0}", iTotalEstimate) & " Processed: " & String.Format("{0:#######0}", iRecordsReceived) & ShowStopWatch(myStopWatch, 4), iProgressPercent, True, False, 0)
            ' Lets the form repaint the new status while the sending code is blocked in its own
            ' loops.
            System.Windows.Forms.Application.DoEvents()
        Catch ex As Exception
        End Try

    End Sub

    ''' <summary>
    ''' Progress handler for the update pass; same field layout and percentage rule as
    ''' ProcessImportStatus, with the label chosen by the first field.
    ''' </summary>
    Protected Friend Sub ProcessUpdateStatus(ByVal sender As Object, ByRef MH As TELTANORSocketProxy.MessageHeaderNET, ByVal strInfo As String, ByVal ServerReqStatus As TELTANORSocketProxy.ServerRequestStatus)

        Dim iMaxRecords As Integer = CInt(Val(strInfo.Substring(0, 8)))          'Record Count Expected
        Dim iRecordsReceived As Integer = CInt(Val(strInfo.Substring(8, 8)))     'Record Processed
        Dim iTotalEstimate As Integer = CInt(Val(strInfo.Substring(16, 8)))      'Estimate Total Records
        Dim iCurrentPlateau As Integer = CInt(Val(strInfo.Substring(24, 8)))     'Estimate Plateau

        Dim iProgressPercent As Integer = 0

        If iTotalEstimate = 0 Then
            iProgressPercent = 1 'estimate - can be so many records left...
        Else
            iProgressPercent = CInt(iRecordsReceived / iTotalEstimate * 100)
        End If

        Try
            ' A first field of exactly "00000001" selects the Account label; any other value,
            ' including "00000002", is shown as Budget records.
            If strInfo.Substring(0, 8) = "00000001" Then
                EntryPoint._mainForm.DisplayStatus("Save Account records - Batch: " & Int((_Import_Batch_Total_Records - 1) / 1000 + 1) & " of " & _Import_Batch_Total_Batches.ToString() & "  Total Account records: " & String.Format("{0:#######0}", iTotalEstimate) & " Processed: " & String.Format("{0:#######0}", iRecordsReceived))
                ShowProgress(ApplicationFriendlyName, "Save Account records - Batch: " & Int((_Import_Batch_Total_Records - 1) / 1000 + 1) & " of " & _Import_Batch_Total_Batches.ToString() & "  Total Account records: " & String.Format("{0:#######0}", iTotalEstimate) & " Processed: " & String.Format("{0:#######0}", iRecordsReceived) & ShowStopWatch(myStopWatch, 4), iProgressPercent, True, False, 0)
            Else
                EntryPoint._mainForm.DisplayStatus("Save Budget records - Batch: " & Int((_Import_Batch_Total_Records - 1) / 1000 + 1) & " of " & _Import_Batch_Total_Batches.ToString() & "  Total Budget records: " & String.Format("{0:#######0}", iTotalEstimate) & " Processed: " & String.Format("{0:#######0}", iRecordsReceived))
                ShowProgress(ApplicationFriendlyName, "Save Budget records - Batch: " & Int((_Import_Batch_Total_Records - 1) / 1000 + 1) & " of " & _Import_Batch_Total_Batches.ToString() & "  Total Budget records: " & String.Format("{0:#######0}", iTotalEstimate) & " Processed: " & String.Format("{0:#######0}", iRecordsReceived) & ShowStopWatch(myStopWatch, 4), iProgressPercent, True, False, 0)
            End If

            System.Windows.Forms.Application.DoEvents()
        Catch ex As Exception
        End Try

    End Sub

    ''' <summary>
    ''' Sends every flagged row for checking in batches of up to 1000, then splits the cached
    ''' replies into 286-character records and writes each one's message into the matching row's
    ''' gImpStatusDescription. The final status is Import_Data_Errors if any message contains
    ''' "ERROR:", Import_Timeout_Error if the server timed out, or Import_Data_Checked otherwise.
    ''' </summary>
    Protected Friend Sub CheckData(ByRef UpdateSocket As TELTANORSocketProxy)

        _Import_Status = eImport_Status.In_Process

        Dim dtImport As DataTable = New DataTable
        Dim dcNewColumn As New DataColumn
        Dim drAcct As DataRow

        Dim bFirstTime As Boolean = True
        Dim iPosy As Integer = 0
        Dim iRecords As Integer = 0

        Dim strServerSendData As String = ""
        Dim sbStatus As New System.Text.StringBuilder

        ' The grid is hidden with autosizing off while status descriptions are written, and
        ' restored to AllCells autosizing on both exit paths.
        _ImportGrid.Visible = False
        _ImportGrid.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.None

        ' Reply records are cached and the cache is cleared, so EntryPoint._SocketCallBack.Records
        ' later holds only the replies to this check.
        EntryPoint._SocketCallBack.Caching = MySocketCallBack.CACHING_MODE.CACHE_RECORDS
        EntryPoint._SocketCallBack.ResetRecords()

        ' These handlers stay attached for the whole pass, across all batches, and are removed
        ' after the last wait or by the timeout handler.
        AddHandler EntryPoint._SocketCallBack.NotifyReceiveComplete, AddressOf ImportCheckDone
        AddHandler EntryPoint._SocketCallBack.NotifyServerTimeout, AddressOf HandleImportCheckTimeout
        AddHandler EntryPoint._SocketCallBack.NotifyReceiveStatus, AddressOf ProcessImportStatus

        dtImport = _SearchDataAsDataset.Tables("ImportTable")

        EntryPoint._mainForm.DisplayStatus("Processing Import Check")
        ShowProgress(ApplicationFriendlyName, "Send Import Data to server" & ShowStopWatch(myStopWatch, 4), 1, True, False, 0)
        ' Cleared before sending, so only a completion from this pass can trigger the
        ' maximum-errors message.
        _MaxErrorsReached = False

        'Only send 1000 records to server at a time
        _Import_Batch_Total_Batches = CInt(Int((dtImport.Rows.Count - 1) / 1000 + 1))
        ' The batch count above uses every row of the table: 2500 rows give Int(2499 / 1000 + 1) =
        ' 3, and an empty table gives 0.
        _Import_Batch_Total_Records = 0

        For Each drAcct In dtImport.Rows


            ' Only rows with a non-blank gImpAcctclass whose gImpImportAcctclass text is "True"
            ' are sent; other rows are skipped and do not count toward the 1000-row batches.
            If (drAcct.Item("gImpAcctclass").ToString.Trim.Length > 0) And (drAcct.Item("gImpImportAcctclass").ToString = "True") Then

                If bFirstTime Then
                    bFirstTime = False  'don't look at this again.

                    ' The fields are strings, so the "00" format leaves them unchanged; together
                    ' they must give at least six characters for Substring(0, 6), e.g. "05", "12",
                    ' "AB" give the header data "0512AB0020".
                    strServerSendData = String.Format("{0:00}", _SearchParms.District) &
                    String.Format("{0:00}", _SearchParms.Year) &
                    String.Format("{0:00}", Left(_SearchParms.Model, 2))


                    ' Opens a batch on the server; it is sent before the first flagged row and
                    ' again after each 1000-row Done, when bFirstTime is set back to True.
                    UpdateSocket.SendCommand(New ServerCommandInfo(UpdateSocket.TaskInfo,
                                            "09",
                                            "01",     'comcat
                                            "01",     'comfunc  
                                            "Y",
                                            strServerSendData.Substring(0, 6).ToString & "0020",     'holds district - year - model
                                            "Import",
                                            "Import",
                                            56,
                                            0))

                    ' The header text is cleared so that the buffer holds only record data from
                    ' here on.
                    strServerSendData = ""

                End If

                'building the record
                strServerSendData = strServerSendData &
                String.Format("{0:D6}", drAcct.Item("gImpIdx")) &
                (StripAcct(drAcct.Item("gImpAcctclass").ToString) & Space(50)).Substring(0, 50)      '50


                ' Each record is the six-digit gImpIdx (42 becomes "000042") followed by the
                ' account padded or cut to 50 characters, 56 in all, the length passed with each
                ' command; iPosy counts the records in the current buffer.
                iPosy += 1
                _Import_Batch_Total_Records += 1
                iRecords += 1

                ' With 56-character records the buffer is flushed when its 135th record is added:
                ' 134 records give 7504 + 47 = 7551, but 135 give 7560 + 47 = 7607, which is over
                ' 7600.
                If (strServerSendData.Length + 47) > 7600 Then
                    'not sure what the max limit is
                    UpdateSocket.SendCommand(New ServerCommandInfo(UpdateSocket.TaskInfo,
                                            "09",
                                            "01",     'comcat
                                            "02",     'comfunc  
                                            "Y",
                                            strServerSendData,
                                            "Import",
                                            "Import",
                                            56,
                                            iPosy))

                    iPosy = 0
                    strServerSendData = ""


                End If


                ' At every 1000th flagged row, whatever is still buffered is flushed, the batch is
                ' closed with Done and the loop waits for the server before starting a new batch.
                If iRecords Mod 1000 = 0 Then
                    ' If the size check has just flushed the buffer it is empty here, so no empty
                    ' data chunk is sent.
                    If strServerSendData.Length > 0 Then
                        UpdateSocket.SendCommand(New ServerCommandInfo(UpdateSocket.TaskInfo,
                                        "09",
                                        "01",     'comcat
                                        "02",     'comfunc  
                                        "Y",
                                        strServerSendData,
                                        "Import",
                                        "Import",
                                        56,
                                        iPosy))
                        iPosy = 0
                        strServerSendData = ""

                    End If

                    ' The wait below ends only when ImportCheckDone or HandleImportCheckTimeout
                    ' changes _Import_Status; DoEvents keeps the window responsive while polling.
                    UpdateSocket.SendCommand(New ServerCommandInfo(UpdateSocket.TaskInfo,
                                            "09",
                                            "01",     'comcat
                                            "03",     'comfunc  
                                            "Y",
                                            "Done",
                                            "Import",
                                            "Import",
                                            56,
                                            0))
                    'wait on import
                    Do While _Import_Status = eImport_Status.In_Process
                        Application.DoEvents()
                    Loop
                    ' The next flagged row will send a new header, so each batch is framed by its
                    ' own "01" and "03".
                    bFirstTime = True
                    ' A timeout has removed the handlers, so no later batch is sent.
                    If _Import_Status = eImport_Status.Import_Timeout_Error Then Exit For
                    ' Resets the status changed by ImportCheckDone so that the next batch's wait
                    ' loop runs again.
                    _Import_Status = eImport_Status.In_Process
                End If

            End If

        Next

        ' bFirstTime is False only when a batch was opened and not closed, so a count that is an
        ' exact multiple of 1000, or an exit after a timeout, sends nothing here.
        If Not bFirstTime Then

            ' The buffer may be empty here if the size check flushed it on the last row; the chunk
            ' is then sent with zero records.
            UpdateSocket.SendCommand(New ServerCommandInfo(UpdateSocket.TaskInfo,
                                    "09",
                                    "01",     'comcat
                                    "02",     'comfunc  
                                    "Y",
                                    strServerSendData,
                                    "Import",
                                    "Import",
                                    56,
                                    iPosy))

            UpdateSocket.SendCommand(New ServerCommandInfo(UpdateSocket.TaskInfo,
                                                        "09",
                                                        "01",     'comcat
                                                        "03",     'comfunc  
                                                        "Y",
                                                        "Done",
                                                        "Import",
                                                        "Import",
                                                        56,
                                                        0))
            'wait on import
            Do While _Import_Status = eImport_Status.In_Process
                Application.DoEvents()
            Loop
        End If


        ' The wait loops are over, so later socket notifications must no longer reach this
        ' object's check handlers.
        RemoveHandler EntryPoint._SocketCallBack.NotifyReceiveComplete, AddressOf ImportCheckDone
        RemoveHandler EntryPoint._SocketCallBack.NotifyServerTimeout, AddressOf HandleImportCheckTimeout
        RemoveHandler EntryPoint._SocketCallBack.NotifyReceiveStatus, AddressOf ProcessImportStatus

        _RecordCount = 0

        'records
        Dim iSize As Integer = 286
        ' The cached replies may be split across several strings; SplitRecords cuts them into
        ' 286-character replies.
        Dim strRecords() As String = EntryPoint._SocketCallBack.Records
        _Import_Errors = 0
        _Import_Warnings = 0
        ' No reply at all leaves the counts at zero and, unless a timeout occurred, marks the data
        ' as checked without touching any row.
        If strRecords(0) Is Nothing Then
            If _Import_Status <> eImport_Status.Import_Timeout_Error Then _Import_Status = eImport_Status.Import_Data_Checked
            _ImportGrid.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.AllCells
            _ImportGrid.Visible = True
            Exit Sub
        End If

        ' Each reply carries the six-character row index at offset 0 and message text from offset
        ' 56 to the end.
        Dim strSplitRecords() As String = SplitRecords(strRecords, iSize)
        Application.DoEvents()

        EntryPoint._mainForm.DisplayStatus(UBound(strSplitRecords) + 1 & " records received. Starting processing..")

        _ImportMessages = False

        iPosy = 0
        Dim bolErrors As Boolean = False

        ' Setting the key throws if gImpIdx holds duplicates or nulls; it lets Rows.Find look up
        ' each reply by the index that was sent.
        dtImport.PrimaryKey = {dtImport.Columns("gImpIdx")}

        For iLoop As Integer = 0 To UBound(strSplitRecords)
            If strSplitRecords(iLoop).Trim.Length > 0 Then
                ' Try to find the corresponding row in the table
                Try

                    ' Replies whose index matches no row are skipped, and any exception from a
                    ' lookup or the message handling is caught so the remaining replies are still
                    ' processed.
                    drAcct = dtImport.Rows.Find(strSplitRecords(iLoop).Substring(0, 6).Trim.ToString)

                    If Not drAcct Is Nothing Then
                        _ImportMessages = True

                        ' The message area is read as up to three parts, at offsets 56, 136 and
                        ' 216: trimmed text over 160 characters gives three parts joined by ",
                        ' " and " - ", over 80 gives two, otherwise one.
                        If (strSplitRecords(iLoop).Substring(56).Trim.Length > 160) Then
                            drAcct.Item("gImpStatusDescription") = SetupMessage(strSplitRecords(iLoop).Substring(56, 80)) & ",    " & SetupMessage(strSplitRecords(iLoop).Substring(136, 80)) & " - " & SetupMessage(strSplitRecords(iLoop).Substring(216))

                        ElseIf (strSplitRecords(iLoop).Substring(56).Trim.Length > 80) Then
                            drAcct.Item("gImpStatusDescription") = SetupMessage(strSplitRecords(iLoop).Substring(56, 80)) & ",    " & SetupMessage(strSplitRecords(iLoop).Substring(136))
                        Else
                            drAcct.Item("gImpStatusDescription") = SetupMessage(strSplitRecords(iLoop).Substring(56))
                        End If

                        ' bolErrors latches True at the first "ERROR:" message and decides the
                        ' final status below.
                        If Not bolErrors Then
                            bolErrors = drAcct.Item("gImpStatusDescription").ToString.Contains("ERROR:")
                        End If


                        If drAcct.Item("gImpStatusDescription").ToString.Contains("ERROR:") Then _Import_Errors += 1

                        If drAcct.Item("gImpStatusDescription").ToString.Contains("WARN:") Then _Import_Warnings += 1

                    End If

                Catch ex As Exception
                    'do nothing
                End Try
            End If
        Next

        ' ImportCheckDone set this when the server's completion header carried status "04" with
        ' "MAX" in its text.
        If _MaxErrorsReached Then
            MsgBox("Maximum number of errors reached.  Only the first 20 errors will be reported",
                   MsgBoxStyle.OkOnly + MsgBoxStyle.Critical,
                   "Maximum number of import errors reached")
        End If


        ' The status set by ImportCheckDone is replaced here by the result of the messages, except
        ' after a timeout.
        If _Import_Status = eImport_Status.Import_Timeout_Error Then
            ' A timed-out check keeps its status, so it is not taken as checked.
        ElseIf bolErrors Then
            _Import_Status = eImport_Status.Import_Data_Errors
        Else
            _Import_Status = eImport_Status.Import_Data_Checked
        End If

        _ImportGrid.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.AllCells
        _ImportGrid.Visible = True

        ' With 3 errors and no warnings the status reads "Check Complete...  Errors: 3 - Check
        ' 'Status Desc' Column"; with neither, only "Check Complete...  " is shown.
        Dim strStatusCounts As String = ""
        If _Import_Errors > 0 Then strStatusCounts = "Errors: " & _Import_Errors.ToString

        If _Import_Warnings > 0 Then strStatusCounts = strStatusCounts & "  Warnings: " & _Import_Warnings.ToString

        If _Import_Errors > 0 Or _Import_Warnings > 0 Then strStatusCounts = strStatusCounts & " - Check 'Status Desc' Column"

        EntryPoint._mainForm.DisplayStatus("Check Complete...  " & strStatusCounts)

    End Sub

    ''' <summary>
    ''' Raised when the server completes a check batch; any completion sets Import_Data_Checked,
    ''' which ends the current wait loop in CheckData.
    ''' </summary>
    Protected Friend Sub ImportCheckDone(ByVal sender As Object, ByRef MH As TELTANORSocketProxy.MessageHeaderNET, ByVal strInfo As String, ByVal ServerReqStatus As TELTANORSocketProxy.ServerRequestStatus)
        If MH.strStatus = "04" And strInfo.ToUpper.Contains("MAX") Then _MaxErrorsReached = True
        _Import_Status = eImport_Status.Import_Data_Checked
    End Sub


    ''' <summary>
    ''' Sends every flagged row to the server for saving, using the same batching as CheckData with
    ''' comcat "02" and 167-character records. No reply records are read back; the status is set to
    ''' Not_Processed at the end.
    ''' </summary>
    Protected Friend Sub UpdateData(ByRef UpdateSocket As TELTANORSocketProxy)

        Dim dtImport As DataTable = New DataTable
        Dim drAcct As DataRow

        Dim bFirstTime As Boolean = True
        Dim iPosy As Integer = 0
        Dim iRecords As Integer = 0

        Dim strServerSendData As String = ""
        Dim lastlines As Boolean = False


        EntryPoint._SocketCallBack.Caching = MySocketCallBack.CACHING_MODE.CACHE_RECORDS
        EntryPoint._SocketCallBack.ResetRecords()

        ' ProcessUpdateStatus labels progress as Account or Budget records from the first field of
        ' each status message.
        AddHandler EntryPoint._SocketCallBack.NotifyReceiveStatus, AddressOf ProcessUpdateStatus

        AddHandler EntryPoint._SocketCallBack.NotifyReceiveComplete, AddressOf ImportUpdateDone
        AddHandler EntryPoint._SocketCallBack.NotifyServerTimeout, AddressOf HandleImportUpdateTimeout

        dtImport = _SearchDataAsDataset.Tables("ImportTable")

        _Import_Status = eImport_Status.In_Process
        EntryPoint._mainForm.DisplayStatus("Processing Update")
        ShowProgress(ApplicationFriendlyName, "Processing Update" & ShowStopWatch(myStopWatch, 4), 1, True, False, 0)

        ' Counts all rows of the table, flagged or not: 999 rows give Int(998 / 1000 + 1) = 1
        ' batch.
        _Import_Batch_Total_Batches = CInt(Int((dtImport.Rows.Count - 1) / 1000 + 1))
        _Import_Batch_Total_Records = 0

        For Each drAcct In dtImport.Rows

            If (drAcct.Item("gImpAcctclass").ToString.Trim.Length > 0) And (drAcct.Item("gImpImportAcctclass").ToString = "True") Then

                ' Each batch starts with a header carrying the six-character search prefix and
                ' "0020", as in CheckData.
                If bFirstTime Then
                    bFirstTime = False  'don't look at this again.

                    strServerSendData = String.Format("{0:00}", _SearchParms.District) &
                        String.Format("{0:00}", _SearchParms.Year) &
                        String.Format("{0:00}", Left(_SearchParms.Model, 2))

                    UpdateSocket.SendCommand(New ServerCommandInfo(UpdateSocket.TaskInfo,
                                                                "09",
                                                                "02",     'comcat
                                                                "01",     'comfunc  
                                                                "Y",
                                                                strServerSendData.Substring(0, 6).ToString & "0020",     'district & Year
                                                                "Import",
                                                                "Import",
                                                                167,
                                                                0))

                    strServerSendData = ""

                End If

                'build the record
                Dim sbUpdateRecord As New System.Text.StringBuilder((StripAcct(drAcct.Item("gImpAcctclass").ToString & Space(50)) & Space(50)).Substring(0, 50))      '50
                ' The record starts with the account text padded or cut to 50 characters, then
                ' gImpAmount right-aligned in 17 characters with two decimals, so 1234.5 becomes
                ' "1234.50" after ten spaces; a longer formatted value keeps only its rightmost 17
                ' characters.
                sbUpdateRecord.Append(Right(StrDup(17, " ") & String.Format("{0:F2}", CDbl(drAcct.Item("gImpAmount"))), 17))

                ' gImpFTE with four decimals right-aligned in 9 characters, so 0.5 becomes "
                ' 0.5000".
                sbUpdateRecord.Append(Right(StrDup(9, " ") & String.Format("{0:F4}", CDbl(drAcct.Item("gImpFTE"))), 9))

                ' The three descriptions are each padded or cut to 30 characters.
                sbUpdateRecord.Append(Left(drAcct.Item("gImpAccountDesc").ToString & StrDup(30, " "), 30))               '30
                sbUpdateRecord.Append(Left(drAcct.Item("gImpDetailDesc").ToString & StrDup(30, " "), 30))                '30
                sbUpdateRecord.Append(Left(drAcct.Item("gImpDetailDesc2").ToString & StrDup(30, " "), 30))               '30

                ' A one-character line status closes the record: "L" when gImpAccountLineStatus is
                ' "L", a space otherwise, giving 50 + 17 + 9 + 90 + 1 = 167 characters.
                If drAcct.Item("gImpAccountLineStatus").ToString = "L" Then
                    sbUpdateRecord.Append("L")
                Else
                    sbUpdateRecord.Append(" ")
                End If

                strServerSendData = strServerSendData & sbUpdateRecord.ToString


                iPosy += 1
                _Import_Batch_Total_Records += 1
                iRecords += 1

                ' lastlines records whether the most recent action was a Done; any new record
                ' clears it, so the code after the loop knows whether a final Done is still
                ' needed.
                lastlines = False

                ' With 167-character records the buffer is flushed when its 45th record is added:
                ' 44 records give 7348 + 171 = 7519, 45 give 7515 + 171 = 7686, over 7600.
                If (strServerSendData.Length + 171) > 7600 Then
                    'not sure what the max limit is
                    UpdateSocket.SendCommand(New ServerCommandInfo(UpdateSocket.TaskInfo,
                        "09",
                        "02",     'comcat
                        "02",     'comfunc  
                        "Y",
                        strServerSendData,
                        "Import",
                        "Import",
                        167,
                        iPosy))

                    iPosy = 0
                    strServerSendData = ""

                End If


                'now send updates
                If iRecords Mod 1000 = 0 Then
                    If strServerSendData.Length > 0 Then
                        UpdateSocket.SendCommand(New ServerCommandInfo(UpdateSocket.TaskInfo,
                                                "09",
                                                "02",     'comcat
                                                "02",     'comfunc  
                                                "Y",
                                                strServerSendData,
                                                "Import",
                                                "Import",
                                                167,
                                                iPosy))
                        iPosy = 0
                        strServerSendData = ""

                    End If

                    ' A Done has closed this batch, so after the loop no second Done is sent
                    ' unless more records follow.
                    lastlines = True
                    UpdateSocket.SendCommand(New ServerCommandInfo(UpdateSocket.TaskInfo,
                                                "09",
                                                "02",     'comcat
                                                "03",     'comfunc  
                                                "Y",
                                                "Done",
                                                "Import",
                                                "Import",
                                                167,
                                                0))
                    'wait on import
                    Do While _Import_Status = eImport_Status.In_Process
                        Application.DoEvents()
                    Loop
                    bFirstTime = True
                    ' A timeout has already detached the update handlers, so no later batch is
                    ' sent; lastlines is True, so no Done follows after the loop either.
                    If _Import_Status = eImport_Status.Update_Timeout_Error Then Exit For
                    _Import_Status = eImport_Status.In_Process
                End If

            End If

        Next

        ' Flushes records added since the last chunk or Done.
        If strServerSendData.Length > 0 Then

            UpdateSocket.SendCommand(New ServerCommandInfo(UpdateSocket.TaskInfo,
                                    "09",
                                    "02",     'comcat
                                    "02",     'comfunc  
                                    "Y",
                                    strServerSendData,
                                    "Import",
                                    "Import",
                                    167,
                                    iPosy))
        End If

        ' Also runs when no row was flagged: a Done is then sent without a preceding header, and
        ' the wait ends only on a completion or a timeout.
        If Not lastlines Then
            UpdateSocket.SendCommand(New ServerCommandInfo(UpdateSocket.TaskInfo,
                                                        "09",
                                                        "02",     'comcat
                                                        "03",     'comfunc  
                                                        "Y",
                                                        "Done",
                                                        "Import",
                                                        "Import",
                                                        167,
                                                        0))
            'wait on import
            Do While _Import_Status = eImport_Status.In_Process
                Application.DoEvents()
            Loop
        End If


        RemoveHandler EntryPoint._SocketCallBack.NotifyReceiveComplete, AddressOf ImportUpdateDone
        RemoveHandler EntryPoint._SocketCallBack.NotifyServerTimeout, AddressOf HandleImportUpdateTimeout
        RemoveHandler EntryPoint._SocketCallBack.NotifyReceiveStatus, AddressOf ProcessUpdateStatus

        ' Import_Status goes back to Not_Processed on every path that reaches here, including
        ' after an update timeout.
        _Import_Status = eImport_Status.Not_Processed

        EntryPoint._mainForm.DisplayStatus("Save Complete...")
        CloseProgress()

    End Sub
    ''' <summary>
    ''' Raised when the server completes an update batch; changing the status ends the current wait
    ''' loop in UpdateData.
    ''' </summary>
    Protected Friend Sub ImportUpdateDone(ByVal sender As Object, ByRef MH As TELTANORSocketProxy.MessageHeaderNET, ByVal strInfo As String, ByVal ServerReqStatus As TELTANORSocketProxy.ServerRequestStatus)
        _Import_Status = eImport_Status.Update_Data_Checked
    End Sub

End Class
