' Routes the main form's Save, Search and Add toolbar commands to the handler for whichever tab
' and sub-tab is selected, matching on tab names. Most branches hand off to Invoke… routines and
' often re-run a search after saving. Before saving, grids are checked for row error text. Before
' a search, pending grid edits are committed and the user can go back and save or drop unsaved
' changes. Adding a budget action line validates the account through a server lookup and checks
' the amount before appending a row to the bound grid.
Imports System.Windows.Forms
Imports TELTANORSystem.QSSNETControls
Imports TELTANORSystem.TELTANORNetBase
Imports TELTANORSystem.TELTANORNetDatabases
Imports System.Data.SqlClient
Imports System.Data
Imports System.Windows.Forms.DataGridViewCellStyle
Imports System.Windows.Forms.ComboBox

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form
    Implements TELTANORSystem.TELTANORNetBase.ITerminator

    ''' <summary>
    ''' Works on the selected TabcApp tab; a tab name not listed here makes Save do nothing. The
    ''' Quick and Account branches refuse to save while any grid row carries error text.
    ''' </summary>
    Private Sub cmdSave()
        Dim sTab As String
        sTab = TabcApp.SelectedTab.Name
        Select Case sTab
            Case "tabpBudgetAction"
                InvokeBudgetActionSave()
                Exit Sub
            Case "tabpBenefitMapping"
                ' After each benefit-mapping save, the same sub-tab is searched again so the grid
                ' reloads. _BenefitAmountToRowReady is cleared after the account-class and object
                ' saves but not after the amount save.
                Select Case tabcBenefitMapping.SelectedTab.Name
                    Case "tabpBenefitAcctclassToColumn"
                        InvokeBenefitAcctclassToColumnSave()
                        InvokeBenefitAcctclassToColumnSearch()
                        _BenefitAmountToRowReady = False
                    Case "tabpBenefitAmountToRow"
                        InvokeBenefitAmountToRowSave()
                        InvokeBenefitAmountToRowSearch()
                    Case "tabpBenefitObjectToRow"
                        InvokeBenefitObjectToRowSave()
                        InvokeBenefitObjectToRowSearch()
                        _BenefitAmountToRowReady = False
                    Case Else

                End Select
                Exit Sub
            Case "tabpImport"
                InvokeImportSave()
                Exit Sub
            Case "tabpModel"
                InvokeModelSave()
                ' Model info is reloaded right after saving.
                GetLatestModelInfo(True)
                Exit Sub
            Case "tabpQuick"
                ' Focus moves off the grid and pending messages are pumped before anything is
                ' read. This lets an in-progress cell edit finish first.
                tabcBudgets.Focus()
                Application.DoEvents()
                ' The auto-create settings are reset first, so an unchecked box always sends no
                ' budget action, with zeros and an empty description.
                _QuickData.BudgetActionAutoCreate = False
                _QuickData.BudgetActionDescription = ""
                _QuickData.BudgetActionNumberToCreate = 0
                _QuickData.BudgetActionDateYYYYMMDD = 0
                If qcbCreateBudgetAction.Checked Then
                    _QuickData.BudgetActionAutoCreate = qcbCreateBudgetAction.Checked
                    _QuickData.BudgetActionDescription = qtbQEBADesc.Text
                    Try
                        ' Val yields 0 for non-numeric text. CDate throws on an unparsable date,
                        ' and the Catch then sets both the number and the date to 0.
                        _QuickData.BudgetActionNumberToCreate = Val(qtbActionNumber.Text)
                        ' The date is written as an eight-digit yyyyMMdd string into the
                        ' numeric-style date field.
                        _QuickData.BudgetActionDateYYYYMMDD = String.Format("{0:yyyyMMdd}", CDate(qdtpActionDate.Text))
                    Catch ex As Exception
                        _QuickData.BudgetActionNumberToCreate = 0
                        _QuickData.BudgetActionDateYYYYMMDD = 0
                    End Try
                    ' A zero action number is only accepted when the model numbers budget actions
                    ' automatically; otherwise the save stops here.
                    If qcbCreateBudgetAction.Checked And _QuickData.BudgetActionNumberToCreate = 0 And Not _ModelMaintData.BudgetActionAutoNumber Then
                        MsgBox("Please enter the Budget Action number to create.", MsgBoxStyle.Information, "Automatically create a Budget Action")
                        Exit Sub
                    End If
                End If
                For intCount As Integer = 0 To qgQuick.RowCount - 1
                    If qgQuick.Rows(intCount).ErrorText.Length > 0 Then
                        ' The zero-based index is bumped so the message shows a one-based row. For
                        ' example, an error on index 2 is reported as row 3. The loop exits right
                        ' after, so changing the counter does no harm.
                        intCount += 1
                        MsgBox("Unable to save with errors.  Please check row: " & intCount.ToString, MsgBoxStyle.Critical, "Save Data")
                        Exit Sub
                    End If
                Next
                InvokeQuickSave()
                Exit Sub
            Case "tabpAcct"
                ' Focus is moved to the description box and messages are pumped so a pending
                ' account-grid edit is committed before error text is checked.
                qtbAcctDesc.Focus()
                Application.DoEvents()
                For intcount As Integer = 0 To qgAcct.RowCount - 1
                    If qgAcct.Rows(intcount).ErrorText.Length > 0 Then
                        intcount += 1
                        MsgBox("Unable to save with errors.  Please check row: " & intcount.ToString, MsgBoxStyle.Critical, "Save Data")
                        Exit Sub
                    End If
                Next
                'handle save 
                InvokeAcctSave()
                ' The account is searched again after saving, and LastAcct is then cleared.
                InvokeAcctSearch()
                LastAcct = ""
                Exit Sub
            Case Else


        End Select
    End Sub

    ''' <summary>
    ''' Before a new search replaces the grid data, gives the user a chance to keep unsaved edits.
    ''' sBackTab and goBackToSearch are assigned but not read later in this routine.
    ''' </summary>
    Private Sub cmdSearch()
        Dim sTab As String
        Dim sBackTab As String
        Dim goBackToSearch As Boolean
        sTab = TabcApp.SelectedTab.Name
        Select Case sTab
            Case "tabpBudgetAction"
                Select Case TabcBudgetAction.SelectedTab.Name
                    Case "tabpBudgetActionSearch"
                        ' With no records loaded there is nothing to lose, so the search runs at
                        ' once.
                        If _BudgetActionDataOne.RecordCountAll > 0 Then
                            ' EndEdit commits the active cell before the change check.
                            ' DataSetForceChangedRowsToUpdate is also called on the dataset before
                            ' HasChanges is read.
                            qgBudgetAction.EndEdit()
                            DataSetForceChangedRowsToUpdate(_BudgetActionDataOne.SearchAllDataAsDataset)
                            If _BudgetActionDataOne.SearchAllDataAsDataset.HasChanges Then
                                If MsgBox("Click 'Yes' to return and save changes or 'No' to abandon changes?", _
                                MsgBoxStyle.YesNo, "Save Changes?") = MsgBoxResult.Yes Then
                                    ' Answering Yes switches to the entry sub-tab and skips the
                                    ' search, leaving the edits in place to be saved.
                                    sBackTab = "tabpBudgetActionEntry"
                                    goBackToSearch = False
                                    TabcBudgetAction.SelectTab("tabpBudgetActionEntry")
                                    Exit Sub
                                Else
                                    qgBudgetAction.EndEdit()
                                    ' Answering No discards every pending row change in the
                                    ' dataset, then searches again.
                                    _BudgetActionDataOne.SearchAllDataAsDataset.RejectChanges()
                                    qgBudgetAction.Refresh()
                                    InvokeBudgetActionSearch()
                                    Exit Sub
                                End If
                            Else
                                InvokeBudgetActionSearch()
                                Exit Sub
                            End If
                        Else
                            InvokeBudgetActionSearch()
                            Exit Sub
                        End If
                End Select
            Case "tabpBenefitMapping"
                Select Case tabcBenefitMapping.SelectedTab.Name
                    Case "tabpBenefitAcctclassToColumn"
                        InvokeBenefitAcctclassToColumnSearch()
                    Case "tabpBenefitAmountToRow"
                        InvokeBenefitAmountToRowSearch()
                    Case "tabpBenefitObjectToRow"
                        InvokeBenefitObjectToRowSearch()
                    Case Else
                End Select
                Exit Sub
            Case "tabpAcct"
                InvokeAcctSearch()
                Exit Sub
            ' This tab name leads to no action.
            Case "tabBudgetActions"
                'the old way
                Exit Sub
            Case "tabpQuick"
                Select Case tabcBudgets.SelectedTab.Name
                    Case "tabpFilter"
                        If _QuickData.RecordCount > 0 Then
                            qgQuick.EndEdit()
                            DataSetForceChangedRowsToUpdate(_QuickData.SearchDataAsDataset)
                            ' Unlike the budget action branch, the prompt only appears in Change
                            ' mode. In any other mode, changes are dropped by the new search
                            ' without asking.
                            If _QuickData.SearchDataAsDataset.HasChanges And _QuickMode = Program_Modes.Change Then
                                If MsgBox("Click 'Yes' to return and save changes or 'No' to abandon changes?", _
                                MsgBoxStyle.YesNo, "Save Changes?") = MsgBoxResult.Yes Then
                                    sBackTab = "tabpEntry"
                                    goBackToSearch = False
                                    tabcBudgets.SelectTab("tabpEntry")
                                    Exit Sub
                                Else
                                    qgQuick.EndEdit()
                                    _QuickData.SearchDataAsDataset.RejectChanges()
                                    qgQuick.Refresh()
                                    InvokeQuickSearch()
                                    Exit Sub
                                End If
                            Else
                                InvokeQuickSearch()
                                Exit Sub
                            End If
                        Else
                            InvokeQuickSearch()
                        End If
                End Select
                Exit Sub
            Case Else

        End Select
    End Sub

    ''' <summary>
    ''' Appends one account-and-amount line to the budget action grid, but only after the account is
    ''' confirmed by a server lookup and the amount passes its checks. Nothing happens until
    ''' _ReadyToProcessData is set.
    ''' </summary>
    Private Sub cmdAddLine()
        If _ReadyToProcessData Then
            Dim searchParms As InfoAccounts.AccountSearchParms = _BudgetActionAcctData.SearchParms
            With searchParms
                .District = qcbDistrict.Text
                ' Mid is one-based, so the year passed on is the third and fourth characters of
                ' the year box text; for example, "ABCD" gives "CD". The model is the first two
                ' characters.
                .Year = Mid(qcbYear.Text, 3, 2)
                .Model = Mid(qcbModel.Text.ToString, 1, 2)
                .AcctClass = StripAcct(qacBAAcct.Text)
                If .AcctClass.Trim.Length < 1 Or Len(StripAcct(qacBAAcct.Text)) < 1 Then
                    MsgBox("Please enter an acctclass", MsgBoxStyle.OkOnly, "Acctclass missing")
                    qacBAAcct.Focus()
                    Exit Sub
                End If
            End With
            _BudgetActionAcctData.SearchParms = searchParms
            ' The lookup runs through the shared socket proxy. Any server error text goes to the
            ' status bar, and an account error stops the add.
            _BudgetActionAcctData.SearchAccount(EntryPoint._MySocketProxy)
            If _BudgetActionAcctData.Server_Error.Trim.Length > 0 Then
                EntryPoint._mainForm.DisplayStatus(_BudgetActionAcctData.Server_Error)
            End If
            If _BudgetActionAcctData.Have_Account_Error Then
                MsgBox("Please enter a valid acctclass", MsgBoxStyle.OkOnly, "Acctclass error")
                qacBAAcct.Focus()
                Exit Sub
            End If
            ' The formatted account text is added to the combo's item list when not already there.
            If qacBAAcct.Items.IndexOf(qacAccount.FormatAcct(qacBAAcct.FormattedText)) < 0 Then qacBAAcct.Items.Add(qacBAAcct.FormatAcct(qacBAAcct.FormattedText))
            TELTANORGlobal.CloseProgress()
            Try
                ' CDbl throws on non-numeric text. The Catch blanks the box so that the next check
                ' rejects it with the "valid amount" message.
                If CDbl(qtbBAAmount.Text) < -9999999999.99 Or CDbl(qtbBAAmount.Text) > 9999999999.99 Then
                    MsgBox("The amount must be between -9999999999.99 to 9999999999.99", MsgBoxStyle.OkOnly, "Check amount entered")
                    qtbBAAmount.Focus()
                    Exit Sub
                End If
            Catch ex As Exception
                qtbBAAmount.Text = ""
            End Try
            ' An empty, non-numeric or zero amount is rejected. For example, "0.00" passes the
            ' range test but fails here because Val returns 0.
            If qtbBAAmount.Text.Trim.Length < 1 Or Not IsNumeric(qtbBAAmount.Text) Or Val(qtbBAAmount.Text) = 0 Then
                MsgBox("Please enter a valid amount", MsgBoxStyle.OkOnly, "Amount needed")
                qtbBAAmount.Focus()
                Exit Sub
            End If
            ' AddNew creates a new row and makes it Current. The row view is filled and then
            ' EndEdit commits it to the bound table.
            _BudgetActionOneBindingSource.AddNew()
            With _BudgetActionOneBindingSource
                Dim foccRowView As DataRowView = _BudgetActionOneBindingSource.Current
                foccRowView("gBAAcct") = qacBAAcct.Text
                foccRowView("gBAAmount") = String.Format("{0:C2}", qtbBAAmount.Text)
                foccRowView("gBADesc") = qtbBADesc.Text
                foccRowView.EndEdit()
            End With
            qgBudgetAction.Refresh()
            ' The line count shown comes from the grid's row count after the refresh, and Delete
            ' becomes available under the global write-access flag once any row exists.
            qtbBATotalLines.Text = qgBudgetAction.RowCount.ToString
            If qgBudgetAction.RowCount > 0 Then
                tsbDelete.Enabled = TELTANORGlobal.GlobalWriteAccess
                tsmDelete.Enabled = TELTANORGlobal.GlobalWriteAccess
            End If
            qacBAAcct.Focus()
            ShowTotalsOne()
        End If
    End Sub

    ''' <summary>
    ''' In Change mode on the budget action entry tab, Add appends a line to the open action; in
    ''' other modes it starts a new action. Totals are redrawn in both cases.
    ''' </summary>
    Private Sub cmdAdd()
        Dim sTab As String
        sTab = TabcApp.SelectedTab.Name
        Select Case sTab
            Case "tabpBudgetAction"
                Select Case TabcBudgetAction.SelectedTab.Name
                    Case "tabpBudgetActionEntry"
                        If _BudgetActionMode = Program_Modes.Change Then
                            cmdAddLine()
                        Else
                            InvokeBudgetActionAdd()
                        End If
                        ShowTotalsOne()
                        Exit Sub
                End Select
            Case "tabpAcct"
                ' Outside Search mode, Add only shows the account grid and makes it editable.
                If _AcctMode <> Program_Modes.Search Then
                    qgAcct.Visible = True
                    qgAcct.Editable = True
                    Exit Sub
                End If
                ' From Search mode, switches to Change mode and locks the account picker. It then
                ' clears the totals and detail fields and opens them for editing, with the status
                ' reset to its first entry.
                _AcctMode = Program_Modes.Change
                SetMode_ToolBarandStatus()
                qacAccount.Enabled = False
                qacAccount.Editable = False
                qtbAcctDesc.Editable = True
                qtbAffectofChange.Text = ""
                qtbTotalAmount.Text = ""
                qtbTotalFTE.Text = ""
                qtbTotalUC.Text = ""
                qtbWorking.Text = ""
                qtbAcctDesc.Text = ""
                qtbAcctPseudo.Editable = True
                qtbAcctPseudo.Text = ""
                qtbAcctStateCode.Editable = True
                qtbAcctStateCode.Text = ""
                qcbAcctStatus.Editable = True
                qcbAcctStatus.SelectedIndex = 0
                qgAcct.Enabled = True
                qgAcct.Editable = True
                Exit Sub
            Case Else
        End Select
    End Sub

End Class
