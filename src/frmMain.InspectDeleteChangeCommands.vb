' Runs the main menu's Inspect, Delete, Delete All, Print Screen and Change commands by branching
' on the selected top-level tab. For the budget action and benefit mapping tabs, it also branches
' on the selected sub-tab. Change moves a tab's mode field to Change (Check for import), makes its
' grid editable and usually locks the district, year and model selectors. Inspect reverses this:
' it first commits grid edits and asks whether to keep or abandon pending dataset changes. Every
' mode assignment is followed by SetMode_ToolBarandStatus. Saving a budget action sends the entry
' dataset through the socket proxy, clears it and then calls cmdInspect.
#Region "Imports"

Imports DALRANO.InfoBudgetAction
Imports DALRANO.InfoModelMaint
Imports DALRANO.InfoImport
Imports DALRANO.InfoAcct
Imports DALRANO.InfoQuick
Imports DALRANO.InfoBudgetTransfer
Imports DALRANO.InfoSchool
Imports DALRANO.InfoBenefitAcctclassToColumn
Imports DALRANO.InfoBenefitAmountToRow
Imports DALRANO.InfoBenefitObjectToRow

Imports System
Imports System.ComponentModel
Imports System.Drawing
Imports System.Windows.Forms

Imports TELTANORSystem.DatabaseDotNet.DataAccess
Imports TELTANORSystem.DatabaseDotNet.Sybase

#End Region

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

#Region "Methods..Main Menu"

#Region "Commands"

    ''' <summary>
    ''' Returns the selected tab to Inspect mode. The usual sequence is: EndEdit pushes the open
    ''' cell value into the dataset, DataSetForceChangedRowsToUpdate runs, and HasChanges decides
    ''' whether to prompt. A 'Yes' answer leaves at once with the grid still editable so the user
    ''' can save. A 'No' answer calls RejectChanges and refreshes the grid before the mode changes.
    ''' The budget action search sub-tab has an empty branch, and tabs not listed are left
    ''' untouched.
    ''' </summary>
    Private Sub cmdInspect()

        Select Case TabcApp.SelectedTab.Name

            Case "tabpBudgetAction"

                Select Case TabcBudgetAction.SelectedTab.Name
                    Case "tabpBudgetActionSearch"

                    Case "tabpBudgetActionEntry"
                        ' The prompt asks only when the entry grid has rows. 'Yes' stays in entry
                        ' mode so the user can save, and 'No' rejects the pending changes and
                        ' switches to inspect.
                        If qgBudgetAction.RowCount > 0 AndAlso MsgBox("Click 'Yes' to return and save changes or 'No' to abandon changes?", MsgBoxStyle.YesNo, "Save Changes?") = MsgBoxResult.Yes Then Exit Sub
                        ' RejectChanges returns the entry dataset to its last accepted state,
                        ' which drops added rows and undoes edited values.
                        If qgBudgetAction.RowCount > 0 Then _BudgetActionDataOne.SearchOneDataAsDataset.RejectChanges()
                        _BudgetActionMode = Program_Modes.Inspect
                        Call SetMode_ToolBarandStatus()
                        qcbDistrict.Focus()
                        ' Totals are recomputed from the restored rows so the display matches the
                        ' abandoned state.
                        ShowTotalsOne()

                End Select

            Case "tabpBenefitMapping"
                Select Case tabcBenefitMapping.SelectedTab.Name

                    Case "tabpBenefitAcctclassToColumn"

                        ' The open cell edit is committed first so that HasChanges below also sees
                        ' a value still being typed.
                        qgBenefitAcctclassToColumn.EndEdit()
                        DataSetForceChangedRowsToUpdate(_BenefitAcctclassToColumnData.SearchDataAsDataset)

                        ' The grid is locked before the prompt, and the 'Yes' branch unlocks it
                        ' again. Only the 'No' and no-change paths leave it read-only.
                        qgBenefitAcctclassToColumn.Editable = False
                        If _BenefitAcctclassToColumnData.SearchDataAsDataset.HasChanges Then
                            If MsgBox("Click 'Yes' to return and save changes or 'No' to abandon changes?", MsgBoxStyle.YesNo, "Save Changes?") = MsgBoxResult.Yes Then qgBenefitAcctclassToColumn.Editable = True : Exit Sub
                            qgBenefitAcctclassToColumn.EndEdit()
                            _BenefitAcctclassToColumnData.SearchDataAsDataset.RejectChanges()
                            qgBenefitAcctclassToColumn.Refresh()

                        End If
                        _BenefitAcctclassToColumnMode = Program_Modes.Inspect
                        Call SetMode_ToolBarandStatus()
                        qgBenefitAcctclassToColumn.Editable = False
                        qcbDistrict.Focus()
                    Case "tabpBenefitAmountToRow"

                        ' Same keep-or-abandon sequence as the account class mapping branch,
                        ' applied to this tab's own grid, dataset and mode field.
                        qgBenefitAmountToRow.EndEdit()
                        DataSetForceChangedRowsToUpdate(_BenefitAmountToRowData.SearchDataAsDataset)

                        qgBenefitAmountToRow.Editable = False
                        If _BenefitAmountToRowData.SearchDataAsDataset.HasChanges Then
                            If MsgBox("Click 'Yes' to return and save changes or 'No' to abandon changes?", MsgBoxStyle.YesNo, "Save Changes?") = MsgBoxResult.Yes Then qgBenefitAmountToRow.Editable = True : Exit Sub
                            qgBenefitAmountToRow.EndEdit()
                            _BenefitAmountToRowData.SearchDataAsDataset.RejectChanges()
                            qgBenefitAmountToRow.Refresh()

                        End If
                        _BenefitAmountToRowMode = Program_Modes.Inspect
                        Call SetMode_ToolBarandStatus()
                        qgBenefitAmountToRow.Editable = False
                        qcbDistrict.Focus()

                    Case "tabpBenefitObjectToRow"

                        ' Same keep-or-abandon sequence again, for the object-to-row grid and its
                        ' dataset.
                        qgBenefitObjectToRow.EndEdit()
                        DataSetForceChangedRowsToUpdate(_BenefitObjectToRowData.SearchDataAsDataset)

                        qgBenefitObjectToRow.Editable = False
                        If _BenefitObjectToRowData.SearchDataAsDataset.HasChanges Then
                            If MsgBox("Click 'Yes' to return and save changes or 'No' to abandon changes?", MsgBoxStyle.YesNo, "Save Changes?") = MsgBoxResult.Yes Then qgBenefitObjectToRow.Editable = True : Exit Sub
                            qgBenefitObjectToRow.EndEdit()
                            _BenefitObjectToRowData.SearchDataAsDataset.RejectChanges()
                            qgBenefitObjectToRow.Refresh()

                        End If
                        _BenefitObjectToRowMode = Program_Modes.Inspect
                        Call SetMode_ToolBarandStatus()
                        qgBenefitObjectToRow.Editable = False
                        qcbDistrict.Focus()

                End Select

            Case "tabpImport"
                qgImport.EndEdit()

                ' When the import dataset is Nothing, the change check is skipped and only the
                ' grid lock and mode reset below run.
                If _ImportData.SearchDataAsDataset IsNot Nothing Then
                    DataSetForceChangedRowsToUpdate(_ImportData.SearchDataAsDataset)

                    If _ImportData.SearchDataAsDataset.HasChanges Then
                        ' 'Yes' exits before the grid is made read-only, so it stays editable for
                        ' saving.
                        If MsgBox("Click 'Yes' to return and save changes or 'No' to abandon changes?", MsgBoxStyle.YesNo, "Save Changes?") = MsgBoxResult.Yes Then Exit Sub
                        qgImport.EndEdit()
                        _ImportData.SearchDataAsDataset.RejectChanges()
                        qgImport.Refresh()

                    End If
                End If

                qgImport.Editable = False
                _ImportMode = Program_Modes.Inspect
                Call SetMode_ToolBarandStatus()

            Case "tabpAcct"

                ' First step: keep or abandon the account lines. On 'No' it also refills the
                ' description, state code, pseudo code and status from Result_Account, because
                ' those header boxes are editable in Change mode.
                Try
                    qacAccount.Focus()
                    qgAcct.Enabled = True
                    qgAcct.EndEdit()
                    DataSetForceChangedRowsToUpdate(_AcctData.SearchBudgetDataAsDataset)

                    If _AcctData.SearchBudgetDataAsDataset.HasChanges Then
                        If MsgBox("Click 'Yes' to return and save changes or 'No' to abandon changes?", MsgBoxStyle.YesNo, "Save Changes?") = MsgBoxResult.Yes Then Exit Sub
                        qgAcct.EndEdit()
                        _AcctData.SearchBudgetDataAsDataset.RejectChanges()
                        qgAcct.Refresh()
                        ShowTotals()
                        qtbAcctDesc.Text = _AcctData.Result_Account.Desc
                        qtbAcctStateCode.Text = _AcctData.Result_Account.StateCode
                        qtbAcctPseudo.Text = _AcctData.Result_Account.PseudoCode
                        ' The status combo is made editable only while its index is set, and is
                        ' locked again straight afterwards.
                        qcbAcctStatus.Editable = True
                        ' Status1 maps to the combo index: 'L' gives 2, 'C' gives 1, and any other
                        ' value, including an empty one, gives 0.
                        If _AcctData.Result_Account.Status1 = "L" Then
                            qcbAcctStatus.SelectedIndex = 2

                        ElseIf _AcctData.Result_Account.Status1 = "C" Then
                            qcbAcctStatus.SelectedIndex = 1

                        Else
                            qcbAcctStatus.SelectedIndex = 0

                        End If
                        qcbAcctStatus.Editable = False

                    End If

                Catch Exception As Exception

                    ' Failures in the first step are rethrown with context, whereas failures in
                    ' the loop below are ignored.
                    Throw New Exception("Error reseting Account grid", Exception)

                End Try
                Try

                    ' Sets the read-only state of the amount, amount mode, FTE, FTE mode and both
                    ' description cells on each row. A row is locked when its own status cell
                    ' reads 'Closed' or 'Locked', or when the account status combo does. For
                    ' example, an 'Open' row under a 'Closed' account is locked, while an 'Open'
                    ' row under an 'Open' account stays writable.
                    For i As Integer = 0 To qgAcct.RowCount - 1

                        ' The new-row placeholder is skipped.
                        If Not qgAcct.Rows(i).IsNewRow Then

                            ' If a status cell's Value is Nothing, ToString throws and the empty
                            ' Catch ends the loop. Any later rows then keep their earlier
                            ' read-only state.
                            Dim status1 As String = qgAcct.Rows(i).Cells(qgAcct.Columns.Item("gACStatus").Index).Value.ToString
                            Dim status2 As String = "Open"
                            ' With no status selected, the combo is treated as 'Open', so only the
                            ' row's own status can lock it.
                            If qcbAcctStatus.SelectedIndex > -1 Then status2 = qcbAcctStatus.Items(qcbAcctStatus.SelectedIndex).ToString
                            If status1 = "Closed" Or status1 = "Locked" Or status2 = "Closed" Or status2 = "Locked" Then

                                '20091113 ESC-171
                                qgAcct.Rows(i).Cells(qgAcct.Columns.Item("gACAmount").Index).ReadOnly = True
                                qgAcct.Rows(i).Cells(qgAcct.Columns.Item("gACAmountMode").Index).ReadOnly = True
                                qgAcct.Rows(i).Cells(qgAcct.Columns.Item("gACFTE").Index).ReadOnly = True
                                qgAcct.Rows(i).Cells(qgAcct.Columns.Item("gACFTEMode").Index).ReadOnly = True
                                qgAcct.Rows(i).Cells(qgAcct.Columns.Item("gACDesc").Index).ReadOnly = True
                                qgAcct.Rows(i).Cells(qgAcct.Columns.Item("gACDesc2").Index).ReadOnly = True

                            Else

                                '20091113 ESC-171
                                qgAcct.Rows(i).Cells(qgAcct.Columns.Item("gACAmount").Index).ReadOnly = False
                                qgAcct.Rows(i).Cells(qgAcct.Columns.Item("gACAmountMode").Index).ReadOnly = False
                                qgAcct.Rows(i).Cells(qgAcct.Columns.Item("gACFTE").Index).ReadOnly = False
                                qgAcct.Rows(i).Cells(qgAcct.Columns.Item("gACFTEMode").Index).ReadOnly = False
                                qgAcct.Rows(i).Cells(qgAcct.Columns.Item("gACDesc").Index).ReadOnly = False
                                qgAcct.Rows(i).Cells(qgAcct.Columns.Item("gACDesc2").Index).ReadOnly = False

                            End If

                        End If

                    Next

                Catch ex As Exception

                End Try
                ' Reached after 'No' or when nothing changed; 'Yes' has already left the method
                ' above.
                Call qgAcct.Refresh()
                Me._AcctMode = Program_Modes.Inspect
                Call SetMode_ToolBarandStatus()
                ' The header fields and the grid return to read-only for Inspect.
                qtbAcctDesc.Editable = False
                qtbAcctPseudo.Editable = False
                qtbAcctStateCode.Editable = False
                qcbAcctStatus.Editable = False
                qgAcct.Editable = False
                qgAcct.EndEdit()
                ' RejectChanges runs here on every path. After the 'No' answer, or when there were
                ' no changes, nothing is left for it to undo.
                _AcctData.SearchBudgetDataAsDataset.RejectChanges()
                qgAcct.Refresh()


                ' The district, year, model and account selectors that cmdChange disabled are
                ' released so another account can be chosen.
                qcbDistrict.Editable = True
                qcbYear.Editable = True
                qcbModel.Editable = True

                qcbDistrict.Enabled = True
                qcbYear.Enabled = True
                qcbModel.Enabled = True

                qacAccount.Editable = True
                qacAccount.Enabled = True

                qcbAcctStatus.Focus()

            Case "tabpModel"
                qgModels.EndEdit()

                DataSetForceChangedRowsToUpdate(_ModelMaintData.SearchDataAsDataset)

                ' Locked before the prompt; 'Yes' unlocks it again and leaves, as on the benefit
                ' mapping tabs.
                qgModels.Editable = False
                If _ModelMaintData.SearchDataAsDataset.HasChanges Then
                    If MsgBox("Click 'Yes' to return and save changes or 'No' to abandon changes?", MsgBoxStyle.YesNo, "Save Changes?") = MsgBoxResult.Yes Then qgModels.Editable = True : Exit Sub
                    qgModels.EndEdit()
                    _ModelMaintData.SearchDataAsDataset.RejectChanges()
                    qgModels.Refresh()

                End If

                ' Leaving Change re-enables the district, year and actuals/budget filter controls
                ' that cmdChange disabled for model editing.
                qcbDistrict.Editable = True
                qcbYear.Editable = True

                qcbDistrict.Enabled = True
                qcbYear.Enabled = True

                rbFilterActuals.Enabled = True
                rbFilterBudget.Enabled = True

                _ModelMaintMode = Program_Modes.Inspect
                Call SetMode_ToolBarandStatus()
                qgModels.Editable = False
                qcbDistrict.Focus()

            Case "tabpQuick"

                ' Quick entry uses the same keep-or-abandon sequence, except that 'No' also
                ' cancels the cell editor before rolling back.
                qgQuick.EndEdit()

                DataSetForceChangedRowsToUpdate(_QuickData.SearchDataAsDataset)
                If _QuickData.SearchDataAsDataset.HasChanges Then
                    If MsgBox("Click 'Yes' to return and save changes or 'No' to abandon changes?", MsgBoxStyle.YesNo, "Save Changes?") = MsgBoxResult.Yes Then Exit Sub
                    ' CancelEdit discards any value still in the cell editor so it is not
                    ' committed into the rolled-back dataset.
                    qgQuick.CancelEdit()
                    qgQuick.EndEdit()
                    _QuickData.SearchDataAsDataset.RejectChanges()
                    qgQuick.Refresh()

                End If
                ' A refused entry goes too; the error marks go, and the totals are those of the restored values.
                qgQuick.CancelEdit()
                For Each row As DataGridViewRow In qgQuick.Rows
                    row.ErrorText = ""
                Next
                qgQuick.Invalidate()
                ShowQuickTotals()

                ' The filter tab was disabled when Change began and is re-enabled here for the
                ' next selection.
                tabpFilter.Enabled = True

                qgQuick.Editable = False
                _QuickMode = Program_Modes.Inspect
                Call SetMode_ToolBarandStatus()
                tabpEntry.Focus()
        End Select

    End Sub

    ''' <summary>
    ''' Handles Delete on the selected tab: it removes the current budget action entry line, the
    ''' current account class mapping row or an unlocked account line, and marks the current model
    ''' as deleted. The amount-to-row and object-to-row sub-tabs, the budget action search sub-tab
    ''' and all other tabs do nothing.
    ''' </summary>
    Private Sub cmdDelete()

        Select Case TabcApp.SelectedTab.Name

            Case "tabpBudgetAction"
                Select Case TabcBudgetAction.SelectedTab.Name
                    Case "tabpBudgetActionSearch"


                    Case "tabpBudgetActionEntry"

                        ' After removing the current row, Delete is disabled on both toolbar and
                        ' menu once no rows remain, and the line count and totals are refreshed.
                        qgBudgetAction.RemoveRow(qgBudgetAction.CurrentRow)

                        If (qgBudgetAction.RowCount < 1) Then
                            tsbDelete.Enabled = False
                            tsmDelete.Enabled = False
                        End If
                        qtbBATotalLines.Text = qgBudgetAction.RowCount.ToString
                        ShowTotalsOne()

                End Select

            Case "tabpBenefitMapping"
                Select Case tabcBenefitMapping.SelectedTab.Name

                    Case "tabpBenefitAcctclassToColumn"

                        Try
                            ' The new-row placeholder is never removed. Any exception, such as no
                            ' current row, is ignored.
                            If Not qgBenefitAcctclassToColumn.CurrentRow.IsNewRow Then
                                qgBenefitAcctclassToColumn.RemoveRow(qgBenefitAcctclassToColumn.RowIndex)

                            End If

                        Catch Exception As Exception

                        End Try

                    Case "tabpBenefitAmountToRow"

                    Case "tabpBenefitObjectToRow"

                End Select

            Case "tabpModel"

                ' The model row is kept rather than removed: its description becomes 'Deleted by
                ' user' and its status 'Closed'. These values are then committed to the dataset
                ' with the same force-update step used before saving.
                If MsgBox("Really Delete this model and all associated detail lines?", MsgBoxStyle.YesNo, "Delete Model") = MsgBoxResult.Yes Then
                    qgModels.Rows(qgModels.RowIndex).Cells("Desc").Value = "Deleted by user"
                    qgModels.Rows(qgModels.RowIndex).Cells("Status").Value = "Closed"
                    qgModels.EndEdit()
                    DataSetForceChangedRowsToUpdate(_ModelMaintData.SearchDataAsDataset)

                End If

            Case "tabpAcct"
                ' Only lines whose status cell is neither 'Locked' nor 'Closed' are removed, and
                ' totals are recomputed afterwards. An exception, for example with no current cell
                ' or an empty status, is ignored and nothing is removed.
                If qgAcct.RowCount > 0 Then
                    Try
                        If Not (qgAcct.Rows(qgAcct.CurrentCell.RowIndex).Cells(qgAcct.Columns.Item("gACStatus").Index).Value.ToString = "Locked" _
                            Or qgAcct.Rows(qgAcct.CurrentCell.RowIndex).Cells(qgAcct.Columns.Item("gACStatus").Index).Value.ToString = "Closed") Then

                            qgAcct.RemoveRow(qgAcct.RowIndex)
                            ShowTotals()
                        End If
                    Catch Exception As Exception

                    End Try
                End If

            Case Else

        End Select

    End Sub

    ''' <summary>
    ''' Delete All applies only on the account tab, where it hands off to InvokeAcctDeleteAllAccts.
    ''' On any other tab it does nothing.
    ''' </summary>
    Private Sub cmdDeleteAllAccts()

        Select Case TabcApp.SelectedTab.Name

            Case "tabpAcct"
                InvokeAcctDeleteAllAccts()

            Case Else

        End Select

    End Sub

    ''' <summary>
    ''' Prints the form, reports this through _mainForm's status display, and then repaints the
    ''' form.
    ''' </summary>
    Private Sub cmdPrintScreen()

        Call PrintForm()

        _mainForm.DisplayStatus("Screen print has been routed to local printer")

        Call Me.Refresh()

    End Sub

    ''' <summary>
    ''' Puts the selected tab into its edit mode. When InvokedFromInvokeAcctSearch is True, the
    ''' account branch skips its own InvokeAcctSearch call; otherwise the account is searched again
    ''' before editing starts.
    ''' </summary>
    Private Sub cmdChange(Optional ByVal InvokedFromInvokeAcctSearch As Boolean = False)

        Select Case TabcApp.SelectedTab.Name

            Case "tabpBudgetAction"
                Select Case TabcBudgetAction.SelectedTab.Name
                    Case "tabpBudgetActionSearch"


                    Case "tabpBudgetActionEntry"
                        Me._BudgetActionMode = Program_Modes.Change
                        Call SetMode_ToolBarandStatus()

                End Select

            Case "tabpBenefitMapping"
                Select Case tabcBenefitMapping.SelectedTab.Name

                    Case "tabpBenefitAcctclassToColumn"
                        Me._BenefitAcctclassToColumnMode = Program_Modes.Change
                        Call SetMode_ToolBarandStatus()

                    Case "tabpBenefitAmountToRow"
                        Me._BenefitAmountToRowMode = Program_Modes.Change
                        Call SetMode_ToolBarandStatus()

                    Case "tabpBenefitObjectToRow"
                        Me._BenefitObjectToRowMode = Program_Modes.Change
                        Call SetMode_ToolBarandStatus()

                End Select

            Case "tabpImport"

                ' Import takes two presses: the first moves Inspect to Check, and a later press in
                ' Check or Change mode runs InvokeImportCheck, but only if the grid has rows. In
                ' any other mode nothing happens.
                If _ImportMode = Program_Modes.Inspect Then
                    _ImportMode = Program_Modes.Check
                    Call SetMode_ToolBarandStatus()
                ElseIf (_ImportMode = Program_Modes.Check Or _ImportMode = Program_Modes.Change) AndAlso qgImport.Rows.Count > 0 Then

                    InvokeImportCheck()
                End If

            Case "tabpModel"

                ' Editing models disables the district and year selectors and the actuals/budget
                ' filters until cmdInspect releases them.
                qgModels.Editable = True
                qcbDistrict.Editable = False
                qcbYear.Editable = False

                qcbDistrict.Enabled = False
                qcbYear.Enabled = False

                rbFilterActuals.Enabled = False
                rbFilterBudget.Enabled = False

                _ModelMaintMode = Program_Modes.Change
                Call SetMode_ToolBarandStatus()

                ' When a current row exists, its Desc cell becomes current and editing starts at
                ' once. lRowNumber is simply the current row index, so row 3 gives 3.
                If qgModels.RowCount > 0 And Not qgModels.CurrentRow Is Nothing Then

                    Dim lRowNumber As Integer = CInt(Val(qgModels.CurrentRow.Index.ToString))
                    qgModels.Focus()
                    qgModels.CurrentCell = qgModels.Item(qgModels.Columns.Item("Desc").Index, lRowNumber)
                    qgModels.CurrentCell.Selected = True
                    qgModels.BeginEdit(True)

                End If

            Case "tabpQuick"

                ' When a budget action is to be created and numbers are not assigned
                ' automatically, the action number must be between 1 and 999999. Val reads leading
                ' digits, so blank or '0' gives 0 and is refused, '1000000' is too large, and '42'
                ' passes. A refusal leaves the tab in its current mode.
                If qcbCreateBudgetAction.Checked AndAlso Not _ModelMaintData.BudgetActionAutoNumber AndAlso (Val(qtbActionNumber.Text) < 1 Or Val(qtbActionNumber.Text) > 999999) Then
                    MsgBox("On the Filter Selection Screen, 'Create Budget Action' is selected, but no number has been entered", MsgBoxStyle.OkOnly, "Please enter a Budget Action Number")
                    Exit Sub

                End If

                ' The filter tab stays disabled until cmdInspect re-enables it.
                tabpFilter.Enabled = False

                qgQuick.Editable = True

                _QuickMode = Program_Modes.Change
                Call SetMode_ToolBarandStatus()

                qgQuick.Enabled = True

                If qgQuick.RowCount > 0 And Not qgQuick.CurrentRow Is Nothing Then

                    Dim lRowNumber As Integer = CInt(Val(qgQuick.CurrentRow.Index.ToString))
                    qgQuick.Focus()

                    ' Editing starts on the QEAmount cell of the current row.
                    qgQuick.CurrentCell = qgQuick.Item(qgQuick.Columns.Item("QEAmount").Index, lRowNumber)
                    qgQuick.CurrentCell.Selected = True
                    qgQuick.BeginEdit(True)

                End If

            Case "tabpAcct"

                If Not InvokedFromInvokeAcctSearch Then InvokeAcctSearch()
                ' An account class outside the GL chart is not opened for change (nor for Add there).
                If _AcctData.Have_Account_Error Then Exit Sub
                Me._AcctMode = Program_Modes.Change
                Call SetMode_ToolBarandStatus()
                ' While in Change, the account picker is locked and the description, pseudo code,
                ' state code and status fields are opened.
                qacAccount.Editable = False
                qacAccount.Enabled = False
                qtbAcctDesc.Editable = True
                qtbAcctPseudo.Editable = True
                qtbAcctStateCode.Editable = True
                qcbAcctStatus.Editable = True

                ' The grid is editable when no status is selected, and otherwise unless the
                ' selected status text contains 'Delete' or 'Closed'. Any other status text leaves
                ' the grid editable at grid level.
                If qcbAcctStatus.SelectedIndex < 0 Then
                    qgAcct.Editable = True
                Else
                    If qcbAcctStatus.Items(qcbAcctStatus.SelectedIndex).ToString.Contains("Delete") Or qcbAcctStatus.Items(qcbAcctStatus.SelectedIndex).ToString.Contains("Closed") Then
                        qgAcct.Editable = False
                    Else
                        qgAcct.Editable = True
                    End If
                End If
                ' District, year and model stay locked until cmdInspect re-enables them.
                qcbDistrict.Editable = False
                qcbYear.Editable = False
                qcbModel.Editable = False

                qcbDistrict.Enabled = False
                qcbYear.Enabled = False
                qcbModel.Enabled = False


                If qgAcct.RowCount > 0 And Not qgAcct.CurrentRow Is Nothing Then

                    Dim lRowNumber As Integer = CInt(Val(qgAcct.CurrentRow.Index.ToString))
                    qgAcct.Focus()
                    ' Editing starts on the gACAmount cell of the current row.
                    qgAcct.CurrentCell = qgAcct.Item(qgAcct.Columns.Item("gACAmount").Index, lRowNumber)
                    qgAcct.CurrentCell.Selected = True
                    qgAcct.BeginEdit(True)

                End If

        End Select

    End Sub

    ''' <summary>
    ''' Saves the budget action entry. Focus moves to the district box and the grid edit is
    ''' committed. The screen's district, year and model, with the description and date, are then
    ''' copied into _BudgetActionDataOne, and UpdateData sends them through _MySocketProxy.
    ''' </summary>
    Private Sub InvokeBudgetActionSave()
        qcbDistrict.Focus()
        qgBudgetAction.EndEdit()
        DataSetForceChangedRowsToUpdate(_BudgetActionDataOne.SearchOneDataAsDataset)

        ' SearchParms is read, modified and assigned back. If BASearchParms is a structure, that
        ' assignment is what stores the new values.
        Dim lSearchParms As InfoBudgetAction.BASearchParms = _BudgetActionDataOne.SearchParms
        With lSearchParms
            .District = qcbDistrict.Text
            ' Year keeps characters 3 and 4 of the year text, so '1234' gives '34'. Model keeps
            ' the first two characters, so '12 Main' gives '12'.
            .Year = Mid(qcbYear.Text, 3, 2)
            .Model = Mid(qcbModel.Text, 1, 2)
        End With
        _BudgetActionDataOne.SearchParms = lSearchParms

        _BudgetActionDataOne.BudgetActionDescription = qtbBAMainDesc.Text
        _BudgetActionDataOne.BudgetActionDate = qdtBADate.DateOnScreen

        _BudgetActionDataOne.UpdateData(_MySocketProxy)

        ' AcceptChanges marks all rows unchanged and Clear empties the tables before cmdInspect
        ' returns the selected tab to Inspect. If UpdateData throws, these steps are skipped and
        ' the dataset and mode stay as they were.
        _BudgetActionDataOne.SearchOneDataAsDataset.AcceptChanges()
        _BudgetActionDataOne.SearchOneDataAsDataset.Clear()
        cmdInspect()

    End Sub

#End Region

#End Region


End Class
