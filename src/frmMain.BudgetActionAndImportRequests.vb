Imports System.ComponentModel
Imports TELTANORNet.TELTANORNetDatabases
Imports TELTANORSystem.GUI.Controls
Imports TELTANORSystem.TELTANORNetBase
Imports TELTANORSystem.TELTANORNetBase.TELTANORGlobal

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    'Quick Entry 

    'Import

    ''' <summary>
    ''' Reads the district, year, model, number, date and record-limit filters, fetches the matching
    ''' budget actions and lists them.
    ''' </summary>
    Private Sub InvokeBudgetActionSearch()
        'user selects the Budget Action from the inspection screen
        'main routine gets a 1 budget action and populates current working data.
        'Budget Action record could be without an equip item record.  in this case no detail records to get

        If _ReadyToProcessData = False Then
            Exit Sub
        End If
        ' The search button shows a cancel icon while the server call runs and is set back to
        ' binoculars at the end.
        tsbSearch.Image = TELTANORGlobal.GetTELTANORIcon("icoCANCEL24").ToBitmap
        tsMain.Items.Item(1).ToolTipText = "Cancel Search [F3]"

        Dim SearchParms As InfoBudgetAction.BASearchParms = _BudgetActionData.SearchParms
        SearchParms.District = qcbDistrict.Text
        SearchParms.Year = Mid(qcbYear.Text, 3, 2)
        SearchParms.Model = Mid(qcbModel.Text.ToString(), 1, 2)
        ' Numbers are left-padded to six digits, e.g. "42" becomes "000042". Longer text is left
        ' as is.
        SearchParms.BAFrom = qtbBANumberFrom.Text.PadLeft(6, "0"c)
        SearchParms.BATo = qtbBANumberTo.Text.PadLeft(6, "0"c)
        SearchParms.DateFrom = Format(qdtpBADateFrom.DateOnScreen.Date, "yyyyMMdd")
        ' A picker date of 1899-12-31 is sent as eight blanks rather than a date, so the field
        ' keeps its eight-character width.
        If SearchParms.DateFrom = "18991231" Then
            SearchParms.DateFrom = "        "
        End If
        SearchParms.DateTo = Format(qdtpBADateTo.DateOnScreen.Date, "yyyyMMdd")
        If SearchParms.DateTo = "18991231" Then
            SearchParms.DateTo = "        "
        End If

        ' Val gives 0 for blank or non-numeric text, so anything outside 100 to 30000 falls back
        ' to 1000 records. Example: "500" becomes "00000500".
        If Val(qcbBAMax.Text) < 100 Or Val(qcbBAMax.Text) > 30000 Then
            SearchParms.MaxRecords = "00001000"
        Else
            SearchParms.MaxRecords = Format(CDbl(qcbBAMax.Text), "00000000")
        End If

        _BudgetActionData.SearchParms = SearchParms
        _BudgetActionData.SearchBudgetActionAll(EntryPoint._MySocketProxy)
        ShowBudgetActionAllSearchResults()

        CloseProgress()
        'change search icon back to binoculars
        tsbSearch.Image = TELTANORGlobal.GetTELTANORIcon("icoBINOCULR24").ToBitmap
        tsMain.Items.Item(1).ToolTipText = "Search [F3]"
        tsbSearch.Enabled = True

    End Sub

    ''' <summary>
    ''' Loads the budget action selected in the search results into the entry tab.
    ''' </summary>
    Private Sub InvokeBudgetActionOneSearch()
        'we are working with data on screen.  go get one record.

        If _ReadyToProcessData = False Then
            Exit Sub
        End If
        tsbSearch.Image = TELTANORGlobal.GetTELTANORIcon("icoCANCEL24").ToBitmap
        tsMain.Items.Item(1).ToolTipText = "Cancel Search [F3]"

        Dim SearchParms As InfoBudgetAction.BASearchParms = _BudgetActionData.SearchParms
        SearchParms.District = qcbDistrict.Text
        SearchParms.Year = Mid(qcbYear.Text, 3, 2)
        SearchParms.Model = Mid(qcbModel.Text.ToString(), 1, 2)
        ' Needs a selected row in the search results. CurrentRow is Nothing with no selection and
        ' this line would throw.
        SearchParms.BAFrom = qgBudgetActionSearchResults.CurrentRow.Cells(qgBudgetActionSearchResults.Columns("gBASearchNumber").Index).Value.ToString
        ' Val then six-digit format, e.g. "42" shows as "000042". Text that is not numeric shows
        ' as "000000".
        qtbBANo.Text = String.Format("{0:000000}", Val(SearchParms.BAFrom.ToString))

        _BudgetActionDataOne.SearchParms = SearchParms
        _BudgetActionDataOne.SearchBudgetActionOne(EntryPoint._MySocketProxy)
        ShowBudgetActionOneSearchResults() 'also shows budget action detail and card inspection

        CloseProgress()
        ShowTotalsOne()
        tsbSearch.Image = TELTANORGlobal.GetTELTANORIcon("icoBINOCULR24").ToBitmap
        tsMain.Items.Item(1).ToolTipText = "Search [F3]"

    End Sub


    Private Sub ShowBudgetActionAllSearchResults()

        _BudgetActionAllBindingSource.DataSource = _BudgetActionData.SearchAllDataAsDataset
        _BudgetActionAllBindingSource.DataMember = "BudgetActionAll"

        ' Called with False before the grid is rebound and with True after. Keep this pairing
        ' around any change of DataSource.
        SaveRetreiveDisplayIndex(qgBudgetActionSearchResults, False)

        'change datasource
        qgBudgetActionSearchResults.DataSource = _BudgetActionAllBindingSource

        If _BudgetActionData.RecordCountAll > 0 Then
            ' Highest budget action number first. An empty result hides the grid instead.
            qgBudgetActionSearchResults.Sort(qgBudgetActionSearchResults.Columns("gBASearchNumber"), ListSortDirection.Descending)
            qgBudgetActionSearchResults.Visible = True
            qgBudgetActionSearchResults.Editable = False
        Else
            qgBudgetActionSearchResults.Visible = False
            qgBudgetActionSearchResults.Editable = False
        End If
        ' Lets the grid paint before the progress message is shown.
        Application.DoEvents()

        ShowProgress(ApplicationFriendlyName, "Received records. Preparing to display.." & ShowStopWatch(myStopWatch, 4), -1, True, False, 0)

        CloseProgress()
        ShowTotalsAll()
        SaveRetreiveDisplayIndex(qgBudgetActionSearchResults, True)

    End Sub

    Private Sub ShowBudgetActionOneSearchResults()

        _BudgetActionOneBindingSource.DataSource = _BudgetActionDataOne.SearchOneDataAsDataset
        _BudgetActionOneBindingSource.DataMember = "BudgetActionOne"

        SaveRetreiveDisplayIndex(qgBudgetAction, False)


        'change datasource
        qgBudgetAction.DataSource = _BudgetActionOneBindingSource
        qgBudgetAction.Visible = True
        qgBudgetAction.Editable = False
        Application.DoEvents()

        ShowProgress(ApplicationFriendlyName, "Received records. Preparing to display.." & ShowStopWatch(myStopWatch, 4), -1, True, False, 0)

        CloseProgress()
        TabcBudgetAction.SelectTab("tabpBudgetActionEntry")

        qtbBAMainDesc.Text = _BudgetActionDataOne.BudgetActionDescription

        ' A value that is not a date, or one before 1900, shows today instead.
        If IsDate(_BudgetActionDataOne.BudgetActionDate) = False Or _BudgetActionDataOne.BudgetActionDate < CDate("01/01/1900") Then
            qdtBADate.Value = Now
        Else
            qdtBADate.Value = _BudgetActionDataOne.BudgetActionDate
        End If

        ShowTotalsOne()
        SaveRetreiveDisplayIndex(qgBudgetAction, True)

    End Sub

    ''' <summary>
    ''' Opens one budget action by number, using the current district, year and model.
    ''' </summary>
    Private Sub InvokeBudgetActionSearchOne(BANumber As String)

        'user selects the Budget Action from the inspection screen
        'main routine gets a 1 budget action and populates current working data.
        'Budget Action record could be without an equip item record.  in this case no detail records to get

        If _ReadyToProcessData = False Then
            Exit Sub
        End If
        tsbSearch.Image = TELTANORGlobal.GetTELTANORIcon("icoCANCEL24").ToBitmap
        tsMain.Items.Item(1).ToolTipText = "Cancel Search [F3]"

        ' Starts from the list search's parameters, so fields not set here, such as dates, BATo
        ' and MaxRecords, carry over from that search.
        Dim SearchParms As InfoBudgetAction.BASearchParms = _BudgetActionData.SearchParms
        SearchParms.District = qcbDistrict.Text
        SearchParms.Year = Mid(qcbYear.Text, 3, 2)
        SearchParms.Model = Mid(qcbModel.Text.ToString(), 1, 2)
        ' Pads the number to six digits to match the list's number format.
        SearchParms.BAFrom = BANumber.PadLeft(6, "0"c)

        _BudgetActionDataOne.SearchParms = SearchParms
        _BudgetActionDataOne.SearchBudgetActionOne(EntryPoint._MySocketProxy)
        ShowBudgetActionOneSearchResults()

        CloseProgress()
        tsbSearch.Image = TELTANORGlobal.GetTELTANORIcon("icoBINOCULR24").ToBitmap
        tsMain.Items.Item(1).ToolTipText = "Search [F3]"
        tsbSearch.Enabled = True

    End Sub

    ''' <summary>
    ''' Sets up a blank budget action for entry. The grid is shown read-only.
    ''' </summary>
    Private Sub InvokeBudgetActionAdd()

        'set up form for add only. change etc. are turned off
        If _ReadyToProcessData = False Then
            Exit Sub
        End If

        _BudgetActionDataOne.SetupNewAdd() 'Initialize the data structures for edit
        _BudgetActionOneBindingSource.DataSource = _BudgetActionDataOne.SearchOneDataAsDataset
        _BudgetActionOneBindingSource.DataMember = "BudgetActionOne"

        SaveRetreiveDisplayIndex(qgBudgetAction, False)


        'change datasource
        qgBudgetAction.DataSource = _BudgetActionOneBindingSource
        qgBudgetAction.Visible = True
        qgBudgetAction.Editable = False

        qgBudgetAction.Refresh()

        'prefill some fields for convienence
        qdtBADate.Value = Now  'prefill today's date

        'assign new budget action number
        qtbBANo.Text = "*AUTO*"
        cmdChange(False)
        'position cursor
        qacBAAcct.Focus()

        ShowTotalsOne()
        SaveRetreiveDisplayIndex(qgBudgetAction, True)

    End Sub


    Private Sub InvokeImportCheck()

        'check the data in the grid while it is still on the screen.  flag errors with status code
        'send this "working" dataset back to server for check and validity.  

        qcbDistrict.Focus()
        ' Moving focus off the grid and ending the edit commits the cell being typed in, so the
        ' last change is in the dataset before it is sent.
        qgImport.EndEdit()

        DataSetForceChangedRowsToUpdate(_ImportData.SearchDataAsDataset)

        Dim SearchParms As InfoImport.ImportSearchParms
        SearchParms.District = qcbDistrict.Text
        SearchParms.Model = Mid(qcbModel.Text, 1, 2)
        ' Mid(.., 3, 2) takes the same characters as elsewhere, e.g. "2024" gives
        ' "24". If Year has fewer than 4 characters or Model fewer than 2,
        ' Mid returns what is there.
        SearchParms.Year = Mid(qcbYear.Text, 3, 2)
        _ImportData.SearchParms = SearchParms
        _ImportData.ImportGrid = qgImport
        _ImportData.CheckData(EntryPoint._MySocketProxy)
        ' AcceptChanges sets every row back to Unchanged after the server call, so the next check
        ' or save starts from the data as returned.
        _ImportData.SearchDataAsDataset.AcceptChanges()

        CloseProgress()

        ' The tab lock, mode change and summary happen only when the server marks the data
        ' checked. Otherwise no message is shown.
        If _ImportData.Import_Status = InfoImport.eImport_Status.Import_Data_Checked Then
            _ImportMode = Program_Modes.Change
            tabpImport.Enabled = False
            SetMode_ToolBarandStatus()
            ' Example: 2 errors and 0 warnings gives "Errors: 2 - Check 'Status Desc' Column".
            ' With none of either, only "Check complete..." is shown.
            Dim wMsg As String = ""
            If _ImportData.Import_Errors > 0 Then
                wMsg = "Errors: " & _ImportData.Import_Errors.ToString
            End If
            If _ImportData.Import_Warnings > 0 Then
                wMsg = wMsg & "  Warnings: " & _ImportData.Import_Warnings.ToString
            End If
            If _ImportData.Import_Errors > 0 Or _ImportData.Import_Warnings > 0 Then
                wMsg = wMsg & " - Check 'Status Desc' Column"
            End If
            MsgBox("Check complete...  " & wMsg, MsgBoxStyle.Information, "Check Account data with server - " & wMsg)
            EntryPoint._mainForm.DisplayStatus("")
        End If

        CloseProgress()

    End Sub

    ''' <summary>
    ''' Commits the grid, sends all changed rows to the server, then refetches.
    ''' </summary>
    Private Sub InvokeImportSave()

        'local save caused condition where newly assigned numbers were lost if an error occurred.
        'drop data on screen and refetch fresh copy after saving
        'set the save code on the row.  send that row back to the server for UDF call.
        'after save, get fresh data

        qgImport.Editable = False
        qcbDistrict.Focus()
        qgImport.EndEdit()

        DataSetForceChangedRowsToUpdate(_ImportData.SearchDataAsDataset)
        _ImportData.UpdateData(EntryPoint._MySocketProxy)
        _ImportData.SearchDataAsDataset.AcceptChanges()

        MsgBox("Save complete", vbInformation, "Save Account data on server")
        EntryPoint._mainForm.DisplayStatus("")
        CloseProgress()
        cmdInspect()


    End Sub


    ''' <summary>
    ''' Commits the quick-entry grid, sends the changed rows to the server, then shows the row count
    ''' and refetches.
    ''' </summary>
    Private Sub InvokeQuickSave()

        'local save caused condition where newly assigned numbers were lost if an error occurred.
        'drop data on screen and refetch fresh copy after saving
        'set the save code on the row.  send that row back to the server for UDF call.
        'after save, get fresh data

        qcbDistrict.Focus()
        qgQuick.EndEdit()

        DataSetForceChangedRowsToUpdate(_QuickData.SearchDataAsDataset)
        _QuickData.UpdateData(EntryPoint._MySocketProxy)
        _QuickData.SearchDataAsDataset.AcceptChanges()

        qtbLines.Text = qgQuick.Rows.Count.ToString
        cmdInspect()


    End Sub

End Class
