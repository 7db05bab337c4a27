' This partial frmMain class handles search, display and save for account classes with their
' budget lines, the quick search grid, and two benefit mapping grids. Each Invoke...Search copies
' the district and a two-character year into a business object's SearchParms. The year is the
' third and fourth characters of qcbYear.Text. The search then runs over _MySocketProxy, and a
' Show...Results method binds the returned DataSet to a BindingSource and grid. Each save commits
' the grid edit, pushes changed rows through the same proxy, calls AcceptChanges and ends with
' cmdInspect. SaveRetreiveDisplayIndex is called before and after each rebinding so the user's
' column order is kept.
Imports System.ComponentModel
Imports System.Math
Imports TELTANORSystem.Databases.BDEVOL
Imports TELTANORSystem.GUI.Controls
Imports TELTANORSystem.TELTANORNetBase
Imports TELTANORSystem.TELTANORNetBase.TELTANORGlobal
Imports TELTANORSystem.TELTANORNetBase.Utility

Partial Public Class frmMain
    Inherits Form
    Implements ITerminator

#Region "Methods"

    ''' <summary>
    ''' Binds the quick search DataSet from AD to qgQuick, titles the account column from the
    ''' district record, sorts and shows totals.
    ''' </summary>
    Private Sub ShowQuickSearchResults(ByVal AD As InfoQuick)

        ' The district record is looked up from the district text and the two-character year and
        ' kept in _CurrentDistrict for later use.
        _CurrentDistrict = ReturnGLDSYSDistrictMF(qcbDistrict.Text, Mid(qcbYear.Text, 3, 2))

        qgQuick.Columns("QEAccount").HeaderText = _CurrentDistrict.AcctTitle.Trim

        ' Courier New is fixed-width, so the header's characters line up column for column with
        ' the account title text.
        qgQuick.Columns("QEAccount").HeaderCell.Style.Font = New Font("Courier New", 9, FontStyle.Regular)
        qgQuick.Columns("QEAccount").HeaderCell.Style.Alignment = DataGridViewContentAlignment.BottomLeft
        qgQuick.Columns("QEAccount").HeaderCell.Style.WrapMode = DataGridViewTriState.False

        ' The grid binds to the DataSet's table named "Table1", so the business object must return
        ' its rows under that name.
        _QuickMaintBindingSource.DataSource = AD.SearchDataAsDataset
        _QuickMaintBindingSource.DataMember = "Table1"
        ' Column order is stored into each column's Tag before rebinding; the matching call at the
        ' end restores it.
        SaveRetreiveDisplayIndex(qgQuick)
        qgQuick.DataSource = _QuickMaintBindingSource
        If _QuickData.RecordCount > 0 Then
            ' In the custom order, SortAcctColumn(True) runs first so the QEAccountSort column
            ' holds its keys before the grid sorts on it.
            If _CustomSortNormal Then
                qgQuick.Sort(qgQuick.Columns("QEAccount"), System.ComponentModel.ListSortDirection.Ascending)
            Else
                _CustomSortChanged = True
                SortAcctColumn(True)
                qgQuick.Sort(qgQuick.Columns("QEAccountSort"), System.ComponentModel.ListSortDirection.Ascending)
            End If
            qgQuick.Visible = True
        Else
            qgQuick.Visible = False

        End If
        ' Totals are refreshed whether or not any rows came back.
        ShowQuickTotals()
        SaveRetreiveDisplayIndex(qgQuick, True)

    End Sub

    ''' <summary>
    ''' Deletes the account class by writing status "D" to the account record and sending it, then
    ''' clears the account fields on screen.
    ''' </summary>
    Private Sub InvokeAcctDeleteAllAccts()
        If MsgBox("Really delete this acctclass for all models in year " & qcbYear.Text & "?", MsgBoxStyle.YesNo, "Delete acctclass") = MsgBoxResult.Yes Then
            Dim acctRecord As D_ACCOUNT = _AcctData.Result_Account
            acctRecord.Status1 = "D"
            _AcctData.Result_Account = acctRecord
            ' The whole record is written back through Result_Account before the update because
            ' D_ACCOUNT is read, changed and reassigned as a unit.
            _AcctData.UpdateAccountData(_MySocketProxy)
            _AcctData.Clear()
            qtbAffectofChange.Text = ""
            qtbTotalAmount.Text = ""
            qtbTotalFTE.Text = ""
            qtbTotalUC.Text = ""
            qtbWorking.Text = ""
            qtbAcctDesc.Text = ""
            qtbAcctPseudo.Text = ""
            qtbAcctStateCode.Text = ""
            ' Index 1 is the entry that InvokeAcctSave maps to status "C".
            qcbAcctStatus.SelectedIndex = 1
            qgAcct.Visible = False
        End If
        ' cmdInspect runs whether or not the user confirmed the delete.
        cmdInspect()
    End Sub

    ''' <summary>
    ''' Writes the screen's account fields and edited budget lines to the server, account record
    ''' first and budget lines second.
    ''' </summary>
    Private Sub InvokeAcctSave()
        ' Moving focus and pumping messages lets a text box or grid cell that is still being
        ' edited commit its value before the fields are read.
        qtbAcctDesc.Focus()
        Application.DoEvents()
        qgAcct.EndEdit()
        ' This runs on the budget DataSet before UpdateBudgetData reads it.
        DataSetForceChangedRowsToUpdate(_AcctData.SearchBudgetDataAsDataset)
        Dim acctRecord As D_ACCOUNT = _AcctData.Result_Account
        ' The district goes into all three district fields and the two-character year into all
        ' three year fields of the record.
        acctRecord.DiNo = qcbDistrict.Text
        acctRecord.DiNo2 = qcbDistrict.Text
        acctRecord.PseudoDi = qcbDistrict.Text
        acctRecord.YrNo = Mid(qcbYear.Text, 3, 2)
        acctRecord.PseudoYr = Mid(qcbYear.Text, 3, 2)
        acctRecord.YrNo2 = Mid(qcbYear.Text, 3, 2)
        acctRecord.Acctclass = StripAcct(qacAccount.FormattedText)
        acctRecord.Desc = qtbAcctDesc.Text
        acctRecord.StateCode = qtbAcctStateCode.Text
        acctRecord.PseudoCode = qtbAcctPseudo.Text
        ' Status mapping: index 2 gives "L", index 1 gives "C", any other index gives "O". This is
        ' the reverse of the mapping in ShowAcctSearchResults.
        If qcbAcctStatus.SelectedIndex = 2 Then
            acctRecord.Status1 = "L"
        ElseIf qcbAcctStatus.SelectedIndex = 1 Then
            acctRecord.Status1 = "C"
        Else
            acctRecord.Status1 = "O"
        End If
        _AcctData.Result_Account = acctRecord
        _AcctData.UpdateAccountData(_MySocketProxy)
        _AcctData.UpdateBudgetData(_MySocketProxy)
        ' AcceptChanges marks every row Unchanged, so the next save sends only rows edited after
        ' this one.
        _AcctData.SearchBudgetDataAsDataset.AcceptChanges()
        cmdInspect()
    End Sub

    ''' <summary>
    ''' Looks up an account class for the chosen district, year and model, then its GL data and
    ''' budget lines, and sets the screen mode from what came back.
    ''' </summary>
    Private Sub InvokeAcctSearch()
        If _ReadyToProcessData = True Then
            Dim acctParms As InfoAccounts.AccountSearchParms = _AcctData.SearchParms
            acctParms.District = qcbDistrict.Text
            acctParms.Year = Mid(qcbYear.Text, 3, 2)
            ' The model parameter is the first two characters of the model text.
            acctParms.Model = Mid(qcbModel.Text.ToString, 1, 2)

            ' IIf evaluates both arguments, so StripAcct(ClipText) runs even in pseudo mode, where
            ' the raw text is used.
            acctParms.AcctClass = IIf(qacAccount.PseudoMode, qacAccount.Text, StripAcct(qacAccount.ClipText))
            If acctParms.AcctClass.Trim.Length < 1 Then
                MsgBox("Please enter an acctclass", MsgBoxStyle.OkOnly, "Acctclass missing")
                qacAccount.Focus()
                Return
            End If
            _AcctData.SearchParms = acctParms
            ' The GL and budget searches run only when the account search reports no error.
            _AcctData.SearchAccount(_MySocketProxy)
            If _AcctData.Have_Account_Error = False Then
                _AcctData.SearchGLAccount(_MySocketProxy)
                ' The budget search uses the class returned by the account search, not the typed
                ' text, which in pseudo mode is not a class.
                acctParms.AcctClass = _AcctData.Result_Account.Acctclass
                _AcctData.SearchParms = acctParms
                _AcctData.SearchBudget(_MySocketProxy)
            End If
            ShowAcctSearchResults()
            CloseProgress()

            ' With no budget lines, no audit id and no description, an account class in the GL
            ' chart is treated as new (Search mode, in which Add opens it), and with automatic
            ' update checked the screen goes straight into change mode.
            _AcctMode = IIf(Not _AcctData.Have_Account_Error And _AcctData.RecordCount < 1 And _AcctData.Result_Account.AuditId.Trim.Length < 1 And _AcctData.Result_Account.Desc.Trim.Length < 1, Program_Modes.Search, Program_Modes.Inspect)
            SetMode_ToolBarandStatus()
            ' The And operators here do not short-circuit, so every part is evaluated.
            If _AcctData.RecordCount < 1 And _AcctData.Result_Account.AuditId.Trim.Length < 1 And _AcctData.Result_Account.Desc.Trim.Length < 1 Then
                If AutoMaticUpdate.Checked Then cmdChange(True)
            ElseIf LastAcct <> Mid(qcbModel.Text, 1, 2) & _AcctData.Result_Account.Acctclass Then
                If AutoMaticUpdate.Checked Then cmdChange(True)
            End If
            LastAcct = Mid(qcbModel.Text, 1, 2) & _AcctData.Result_Account.Acctclass
        End If
    End Sub

    ''' <summary>
    ''' Binds the budget lines, locks or unlocks their editable cells by status, and copies the
    ''' account record into the header fields.
    ''' </summary>
    Private Sub ShowAcctSearchResults()

        'populate the grid's data source from the business object
        If _AcctData.Have_Account_Error = False Then
            SaveRetreiveDisplayIndex(qgAcct)
            _BudgetMaintBindingSource.DataSource = _AcctData.SearchBudgetDataAsDataset
            _BudgetMaintBindingSource.DataMember = "Table1"
            qgAcct.DataSource = _BudgetMaintBindingSource
            ' Lines are always shown in gACLine order after binding.
            qgAcct.Sort(qgAcct.Columns("gACLine"), System.ComponentModel.ListSortDirection.Ascending)
            If _AcctData.RecordCount > 0 Then
                Dim stat As String

                ' The placeholder new row has no data and is skipped.
                For i2 = 0 To qgAcct.RowCount - 1
                    If qgAcct.Rows(i2).IsNewRow = False Then
                        stat = qgAcct.Rows(i2).Cells(qgAcct.Columns("gACStatus").Index).Value.ToString
                        ' newstat comes from the account record, so it is the same for every line.
                        ' Only the line's own gACStatus differs from row to row.
                        Dim newstat As String = "Open"
                        If _AcctData.Result_Account.Status1 = "L" Then
                            newstat = "Locked"
                        ElseIf _AcctData.Result_Account.Status1 = "C" Then
                            newstat = "Closed"
                        End If

                        ' Lines lock when either their own status or the account status of this
                        ' result is Closed or Locked.
                        If stat = "Closed" Or stat = "Locked" Or newstat = "Closed" Or newstat = "Locked" Then
                            qgAcct.Rows(i2).Cells(qgAcct.Columns("gACAmount").Index).ReadOnly = True
                            qgAcct.Rows(i2).Cells(qgAcct.Columns("gACAmountMode").Index).ReadOnly = True
                            qgAcct.Rows(i2).Cells(qgAcct.Columns("gACFTE").Index).ReadOnly = True
                            qgAcct.Rows(i2).Cells(qgAcct.Columns("gACFTEMode").Index).ReadOnly = True
                            qgAcct.Rows(i2).Cells(qgAcct.Columns("gACDesc").Index).ReadOnly = True
                            qgAcct.Rows(i2).Cells(qgAcct.Columns("gACDesc2").Index).ReadOnly = True
                            qgAcct.Rows(i2).Cells(qgAcct.Columns("gACUCButton").Index).ReadOnly = True
                        Else
                            qgAcct.Rows(i2).Cells(qgAcct.Columns("gACAmount").Index).ReadOnly = False
                            qgAcct.Rows(i2).Cells(qgAcct.Columns("gACAmountMode").Index).ReadOnly = False
                            qgAcct.Rows(i2).Cells(qgAcct.Columns("gACFTE").Index).ReadOnly = False
                            qgAcct.Rows(i2).Cells(qgAcct.Columns("gACFTEMode").Index).ReadOnly = False
                            qgAcct.Rows(i2).Cells(qgAcct.Columns("gACDesc").Index).ReadOnly = False
                            qgAcct.Rows(i2).Cells(qgAcct.Columns("gACDesc2").Index).ReadOnly = False
                            qgAcct.Rows(i2).Cells(qgAcct.Columns("gACUCButton").Index).ReadOnly = False
                        End If
                    End If
                Next
                qgAcct.Visible = True
                ' The grid is left read-only in both branches; the per-cell ReadOnly flags above
                ' matter only once editing is turned on.
                qgAcct.Editable = False
            Else
                qgAcct.Visible = True
                qgAcct.Editable = False
            End If
        End If
        ' A server message is shown even when the search returned no account error.
        If _AcctData.Server_Error.Trim.Length > 0 Then _mainForm.DisplayStatus(_AcctData.Server_Error)
        If _AcctData.Have_Account_Error = False Then
            ' Pseudo mode is switched off so the control shows the real formatted class.
            If qacAccount.PseudoMode Then qacAccount.ToggleAccountMode()
            ' _Force_TextChange is True only while the class text and list are written, and it is
            ' reset right after.
            _Force_TextChange = True
            qacAccount.FormattedText = qacAccount.FormatAcct(_AcctData.Result_Account.Acctclass)
            ' The formatted class is added to the dropdown only if it is not already there, so
            ' repeated searches add no duplicates.
            If qacAccount.Items.IndexOf(qacAccount.FormatAcct(_AcctData.Result_Account.Acctclass)) < 0 Then
                qacAccount.Items.Add(qacAccount.FormatAcct(_AcctData.Result_Account.Acctclass))
            End If
            _Force_TextChange = False
            qtbAcctDesc.Text = _AcctData.Result_Account.Desc
            qtbAcctStateCode.Text = _AcctData.Result_Account.StateCode
            qtbAcctPseudo.Text = _AcctData.Result_Account.PseudoCode
            ' The status combo is made editable only for the assignment and then locked again.
            qcbAcctStatus.Editable = True
            If _AcctData.Result_Account.Status1 = "L" Then
                qcbAcctStatus.SelectedIndex = 2
            ElseIf _AcctData.Result_Account.Status1 = "C" Then
                qcbAcctStatus.SelectedIndex = 1
            Else
                qcbAcctStatus.SelectedIndex = 0
            End If
            qcbAcctStatus.Editable = False

            ' Change is allowed only when the model is not locked and global write access is on.
            tsbChange.Enabled = CheckModelUnlocked(qcbModel.Text, GlobalWriteAccess)
            tsmChange.Enabled = tsbChange.Enabled
        End If
        Application.DoEvents()
        ' The progress window is opened with the elapsed time and closed again at once.
        ShowProgress(ApplicationFriendlyName, "Received records. Preparing to display.." & ShowStopWatch(myStopWatch, 4), -1, True, False, 0)
        CloseProgress()

        ShowTotals()
        SaveRetreiveDisplayIndex(qgAcct, True)

    End Sub

    ''' <summary>
    ''' Returns curval unless the model is locked. Model text shorter than three characters always
    ''' gives False. Otherwise Val reads the first three characters as the model number, and a
    ''' Status11 of "L" for that model gives False. For example, "005 ..." with curval True and
    ''' status "L" returns False. With no model records loaded, curval is returned as given.
    ''' </summary>
    Private Function CheckModelUnlocked(ByVal modelin As String, ByVal curval As Boolean) As Boolean
        Dim mval As Integer
        Dim wVal As Boolean = curval
        If modelin.Length < 3 Then Return False
        If _AcctModelData.RecordCount > 0 Then
            mval = Val(modelin.Substring(0, 3))
            If _AcctModelData.Result_Model(mval).Status11 = "L" Then wVal = False
        End If
        Return wVal
    End Function

    ''' <summary>
    ''' Store mode copies each column's DisplayIndex into its Tag. Retrieve mode sets DisplayIndex
    ''' back from a numeric Tag, and a column whose Tag is not numeric gets its current index as
    ''' Tag. Each column has its own Try, so one failing column does not stop the rest.
    ''' </summary>
    Private Sub SaveRetreiveDisplayIndex(ByVal grid As TELTANORGridNET, Optional ByVal booRetrieve As Boolean = False)
        If booRetrieve Then
            With grid
                For i = 0 To .ColumnCount - 1
                    Try
                        If IsNumeric(.Columns(i).Tag) = True Then
                            .Columns(i).DisplayIndex = CInt(.Columns(i).Tag)
                        Else
                            .Columns(i).Tag = .Columns(i).DisplayIndex
                        End If
                    Catch ex As Exception

                    End Try
                Next
            End With
        Else
            With grid
                For i = 0 To .ColumnCount - 1
                    Try
                        .Columns(i).Tag = .Columns(i).DisplayIndex
                    Catch ex As Exception

                    End Try

                Next
            End With
        End If
    End Sub


#Region "AmountToRow methods"

    ''' <summary>
    ''' Saves the benefit amount-to-row grid. Focus leaves the grid and EndEdit commits the open
    ''' cell, so the last edit is part of the update.
    ''' </summary>
    Private Sub InvokeBenefitAmountToRowSave()
        Application.DoEvents()
        ShowProgress(ApplicationFriendlyName, "Processing Benefit Amount To Row Update" & ShowStopWatch(myStopWatch, 4), 1, True, False, 0)
        qcbDistrict.Focus()
        qgBenefitAmountToRow.EndEdit()
        DataSetForceChangedRowsToUpdate(_BenefitAmountToRowData.SearchDataAsDataset)

        _BenefitAmountToRowData.UpdateData(_MySocketProxy)
        ' AcceptChanges clears the row states after the update, so saved rows are not sent again.
        _BenefitAmountToRowData.SearchDataAsDataset.AcceptChanges()
        cmdInspect()
    End Sub

    ''' <summary>
    ''' Reads the benefit amount-to-row table for the district and year and shows it.
    ''' </summary>
    Private Sub InvokeBenefitAmountToRowSearch()
        ' The progress window opens before the ready check, so it is shown even when no search
        ' runs.
        ShowProgress(ApplicationFriendlyName, "Processing Benefit Amount To Row Search" & ShowStopWatch(myStopWatch, 4), 1, True, False, 0)
        If _ReadyToProcessData = True Then
            ' The rows are named from the Object to Row map, so it is read first when stale.
            If Not _BenefitObjectToRowReady Then InvokeBenefitObjectToRowSearch()
            ' Only district and year are set; any other search values stay as they were in
            ' SearchParms.
            Dim rowParms As InfoBenefitAmountToRow.BenefitAmountToRowSearchParms = _BenefitAmountToRowData.SearchParms
            rowParms.District = qcbDistrict.Text
            rowParms.Year = Mid(qcbYear.Text, 3, 2)
            _BenefitAmountToRowData.SearchParms = rowParms

            _BenefitAmountToRowData.Search(_MySocketProxy)
            ShowProgress(ApplicationFriendlyName, "Processing Benefit Amount To Row Search Complete" & ShowStopWatch(myStopWatch, 4), 50, True, False, 0)
            ShowBenefitAmountToRowSearchResults()
        End If
    End Sub

    ''' <summary>
    ''' Builds the grid's extra columns once, labels each row from the object-to-row map, binds the
    ''' data and enables Change by write access alone.
    ''' </summary>
    Private Sub ShowBenefitAmountToRowSearchResults()
        Dim c As DataGridViewComboBoxColumn
        Dim columnB As DataGridViewTextBoxColumn
        ' The ready flag is set first, so this data counts as current even if a later step fails.
        _BenefitAmountToRowReady = True

        ' The columns are built only while the grid has fewer than 20 columns. One build adds 81
        ' columns: gObjDesc plus four for each of 20 table columns. That puts the count past 20,
        ' so later searches do not add them again.
        If qgBenefitAmountToRow.Columns.Count < 20 Then
            Dim style As New DataGridViewCellStyle
            style.Alignment = DataGridViewContentAlignment.MiddleRight
            columnB = New DataGridViewTextBoxColumn()
            With columnB
                .DataPropertyName = "gObjDesc"
                .AutoSizeMode = DataGridViewAutoSizeColumnMode.None
                .DefaultCellStyle = style
                .HeaderText = "Desc/Mask/Object"
                .MaxInputLength = 60
                .ReadOnly = True
                .Name = "gObjDesc"
                .Resizable = DataGridViewTriState.False
                .ToolTipText = "Object Description, Mask and Object number"
                .Width = 99
                .AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
                .SortMode = DataGridViewColumnSortMode.NotSortable
                qgBenefitAmountToRow.Columns.Add(columnB)
            End With

            ' For q = 0 to 19, the grid gets old and new Dollar/Percent combos (gAtoRODPq,
            ' gAtoRNDPq) and old and new amounts (gAtoROAmtq, gAtoRNAmtq). Headers count from 1,
            ' so q = 0 is labelled "Column 1".
            For q = 0 To 19
                c = New DataGridViewComboBoxColumn()
                With c
                    ' DataPropertyName must match the table's column names for the cells to bind.
                    .DataPropertyName = "gAtoRODP" & q.ToString
                    .AutoSizeMode = DataGridViewAutoSizeColumnMode.None
                    .DefaultCellStyle = style
                    .HeaderText = "Column " & (q + 1).ToString & "-Old" & vbCr & "        D/P"
                    .Items.AddRange("Percent", "Dollar")
                    .Name = "gAtoRODP" & q.ToString
                    .Resizable = DataGridViewTriState.False
                    .ToolTipText = "Dollar or Percent"
                    .Width = 62
                    .AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
                    .SortMode = DataGridViewColumnSortMode.NotSortable
                    qgBenefitAmountToRow.Columns.Add(c)
                End With
                c = New DataGridViewComboBoxColumn()
                With c
                    .DataPropertyName = "gAtoRNDP" & q.ToString
                    .AutoSizeMode = DataGridViewAutoSizeColumnMode.None
                    .DefaultCellStyle = style
                    .HeaderText = "Column " & (q + 1).ToString & "-New" & vbCr & "        D/P"
                    .Items.AddRange("Percent", "Dollar")
                    .Name = "gAtoRNDP" & q.ToString
                    .Resizable = DataGridViewTriState.False
                    .ToolTipText = "Dollar or Percent"
                    .Width = 62
                    .AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
                    .SortMode = DataGridViewColumnSortMode.NotSortable
                    qgBenefitAmountToRow.Columns.Add(c)
                End With
                columnB = New DataGridViewTextBoxColumn()
                With columnB
                    .DataPropertyName = "gAtoROAmt" & q.ToString
                    .AutoSizeMode = DataGridViewAutoSizeColumnMode.None
                    .DefaultCellStyle = style
                    .HeaderText = "Column " & (q + 1).ToString & "-Old" & vbCr & "      Amount"
                    .MaxInputLength = 10

                    .Name = "gAtoROAmt" & q.ToString
                    .Resizable = DataGridViewTriState.False
                    .ToolTipText = "Type a dollar or percent amount"
                    .Width = 99
                    .AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
                    .SortMode = DataGridViewColumnSortMode.NotSortable
                    qgBenefitAmountToRow.Columns.Add(columnB)
                End With
                columnB = New DataGridViewTextBoxColumn()
                With columnB
                    .DataPropertyName = "gAtoRNAmt" & q.ToString
                    .AutoSizeMode = DataGridViewAutoSizeColumnMode.None

                    .DefaultCellStyle = style
                    .HeaderText = "Column " & (q + 1).ToString & "-New" & vbCr & "      Amount"
                    .MaxInputLength = 10

                    .Name = "gAtoRNAmt" & q.ToString
                    .Resizable = DataGridViewTriState.False
                    .ToolTipText = "Type a dollar or percent amount"
                    .Width = 99
                    .AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
                    .SortMode = DataGridViewColumnSortMode.NotSortable
                    qgBenefitAmountToRow.Columns.Add(columnB)
                End With

            Next
        End If

        ' Rows are paired by position: row x of the amount table takes its label from row x of the
        ' object-to-row table. Any exception, such as a missing table or fewer object rows, is
        ' swallowed and the labels stay as they were.
        Try
            Dim DT As New DataTable
            DT = _BenefitAmountToRowData.SearchDataAsDataset.Tables("BenefitAmountToRow")
            Dim ABD As New DataTable
            ABD = _BenefitObjectToRowData.SearchDataAsDataset.Tables("BenefitObjectToRow")
            For x = 0 To DT.Rows.Count - 1
                ' For example, name "Med", an empty mask and object "5210" give "Med /  / 5210".
                ' All three empty gives an empty label.
                If ABD.Rows(x)("gBenOtoRName").ToString.Length > 0 Or ABD.Rows(x)("gBenOtoRMask").ToString.Length > 0 Or ABD.Rows(x)("gBenOtoRObject").ToString.Length > 0 Then
                    DT.Rows(x)("gObjDesc") = ABD.Rows(x)("gBenOtoRName").ToString & " / " & ABD.Rows(x)("gBenOtoRMask").ToString & " / " & ABD.Rows(x)("gBenOtoRObject").ToString
                Else
                    DT.Rows(x)("gObjDesc") = ""
                End If
            Next
            ' The descriptions are shown, not changed: the rows stay as the search gave them.
            DT.AcceptChanges()
        Catch ex As Exception

        End Try

        BenefitAmountToRowSource.DataSource = _BenefitAmountToRowData.SearchDataAsDataset
        BenefitAmountToRowSource.DataMember = "BenefitAmountToRow"
        qgBenefitAmountToRow.DataSource = BenefitAmountToRowSource
        If _BenefitAmountToRowData.RecordCount > 0 Then
            qgBenefitAmountToRow.Visible = True
            qgBenefitAmountToRow.Editable = False
        Else
            qgBenefitAmountToRow.Visible = True
            qgBenefitAmountToRow.Editable = False
        End If

        ' Unlike the account screen, no model lock is checked here.
        tsbChange.Enabled = GlobalWriteAccess
        tsmChange.Enabled = tsbChange.Enabled
        Application.DoEvents()
        ShowProgress(ApplicationFriendlyName, "Processing Benefit Amount To Row Search Complete" & ShowStopWatch(myStopWatch, 4), 70, True, False, 0)

        CloseProgress()
    End Sub

#End Region

#Region "Benefit Acctclass to column methods"

    ''' <summary>
    ''' Saves the benefit acctclass-to-column grid with the same commit, update and AcceptChanges
    ''' steps as the amount-to-row save.
    ''' </summary>
    Private Sub InvokeBenefitAcctclassToColumnSave()
        Application.DoEvents()
        qcbDistrict.Focus()
        qgBenefitAcctclassToColumn.EndEdit()
        DataSetForceChangedRowsToUpdate(_BenefitAcctclassToColumnData.SearchDataAsDataset)

        _BenefitAcctclassToColumnData.UpdateData(_MySocketProxy)
        _BenefitAcctclassToColumnData.SearchDataAsDataset.AcceptChanges()
        cmdInspect()

    End Sub

    ''' <summary>
    ''' Searches the benefit acctclass-to-column table by district and two-character year when data
    ''' processing is ready, then shows the result. No progress window is shown here.
    ''' </summary>
    Private Sub InvokeBenefitAcctclassToColumnSearch()

        If _ReadyToProcessData = True Then
            Dim columnParms As InfoBenefitAcctclassToColumn.BenefitAcctclassToColumnSearchParms = _BenefitAcctclassToColumnData.SearchParms
            columnParms.District = qcbDistrict.Text
            columnParms.Year = Mid(qcbYear.Text, 3, 2)
            _BenefitAcctclassToColumnData.SearchParms = columnParms

            _BenefitAcctclassToColumnData.Search(_MySocketProxy)
            ShowBenefitAcctclassToColumnSearchResults()
        End If

    End Sub

#End Region

#End Region

End Class
