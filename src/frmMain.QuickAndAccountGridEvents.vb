' Event handlers for the form's grids. In the quick-entry grid qgQuick, each row holds an Amount
' and an FTE entry cell, a mode flag for each, and Original and New values. Leaving a cell
' recomputes New from the entry, and validation checks numeric ranges; both then refresh the
' totals through ShowQuickTotals. The account grid qgAcct sorts by audit date from a header click,
' fills defaults into a newly entered row, and blanks null or zero numbers when it displays them.
' Menu clicks go through cmdCentral. Double-clicking an account in the budget action grid switches
' to account maintenance and runs a search.
#Region "Option Statements"
Option Strict On
Option Explicit On

#End Region

#Region "Imports Statements"
Imports TELTANORSystem.TELTANORNetBase
Imports TELTANORSystem.TELTANORNetBase.TELTANORGlobal
Imports TELTANORSystem.TELTANORNetDB
Imports TELTANORSystem.TELTANORNetDB.QSSSQLDBBase
Imports TELTANORSystem.TELTANORNetDBQueries
Imports TELTANORSystem.TELTANORNetControls.TELTANORNumeralTextBox
Imports TELTANORSystem.TELTANORNetControls.TELTANORUserControls
Imports TELTANORSystem.TELTANORNetControls.TELTANORDateTimePicker
Imports TELTANORSystem.TELTANORNetControls.TELTANORMaskedTextBox
#End Region

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form
    Implements ITerminator


#Region "Public Shared Methods"
#End Region

#Region "Response to events"
    ''' <summary>
    ''' Runs when focus leaves any qgQuick cell, but only recomputes New for the Amount, Amount
    ''' mode, FTE and FTE mode columns. Nothing at all happens unless _ReadyToProcessData is set,
    ''' the grid is enabled and _QuickData has records.
    ''' </summary>
    Private Sub qgQuick_CellLeave(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles qgQuick.CellLeave
        Try
            ' `And` does not short-circuit, so all three conditions are always evaluated. Any
            ' exception in the body, such as ToString on a cell whose Value is Nothing, is
            ' swallowed by the empty Catch. In that case New keeps its old value and the totals
            ' are not refreshed.
            If _ReadyToProcessData And qgQuick.Enabled = True And _QuickData.RecordCount > 0 Then
                Dim ColIndex As Integer
                ColIndex = e.ColumnIndex
                ' Column indexes are looked up by name on every call. Leaving any other column
                ' skips the recompute but still commits the edit and refreshes the totals below.
                Select Case ColIndex
                    Case qgQuick.Columns.Item("QEAmount").Index
                        ' Commits the pending edit so that Value holds the typed text before it is
                        ' read.
                        qgQuick.EndEdit()
                        ' An empty entry means "no change", so New falls back to Original. A write
                        ' happens only when the text differs, which leaves an already correct cell
                        ' untouched.
                        If qgQuick.Rows(e.RowIndex).Cells(qgQuick.Columns.Item("QEAmount").Index).Value.ToString().Length < 1 Then
                            If qgQuick.Rows(e.RowIndex).Cells("QEAmountNew").Value.ToString <> qgQuick.Rows(e.RowIndex).Cells("QEAmountOriginal").Value.ToString Then
                                qgQuick.Rows(e.RowIndex).Cells("QEAmountNew").Value = qgQuick.Rows(e.RowIndex).Cells("QEAmountOriginal").Value
                            End If
                        ElseIf CBool(qgQuick.Rows(e.RowIndex).Cells(qgQuick.Columns.Item("QEAmountMode").Index).Value) Then
                            ' A mode of True means the entry replaces the value. For example,
                            ' Original 1000 with entry 250 gives New 250.
                            If qgQuick.Rows(e.RowIndex).Cells("QEAmountNew").Value.ToString <> qgQuick.Rows(e.RowIndex).Cells("QEAmount").Value.ToString Then
                                qgQuick.Rows(e.RowIndex).Cells("QEAmountNew").Value = qgQuick.Rows(e.RowIndex).Cells("QEAmount").Value
                            End If
                        Else
                            ' A mode of False means the entry is added to Original, so 1000 with
                            ' entry 250 gives New 1250. Val reads leading numeric text and yields
                            ' 0 for text that is not numeric.
                            If qgQuick.Rows(e.RowIndex).Cells("QEAmountNew").Value.ToString <> (Val(qgQuick.Rows(e.RowIndex).Cells(qgQuick.Columns.Item("QEAmountOriginal").Index).Value) + Val(qgQuick.Rows(e.RowIndex).Cells(qgQuick.Columns.Item("QEAmount").Index).Value)).ToString Then
                                qgQuick.Rows(e.RowIndex).Cells("QEAmountNew").Value = Val(qgQuick.Rows(e.RowIndex).Cells(qgQuick.Columns.Item("QEAmountOriginal").Index).Value) + Val(qgQuick.Rows(e.RowIndex).Cells(qgQuick.Columns.Item("QEAmount").Index).Value)
                            End If
                        End If
                    ' Leaving the mode checkbox applies the same three-way rule, so toggling
                    ' between replace and add updates New straight away rather than waiting for
                    ' the amount cell to be edited.
                    Case qgQuick.Columns.Item("QEAmountMode").Index
                        qgQuick.EndEdit()
                        If qgQuick.Rows(e.RowIndex).Cells(qgQuick.Columns.Item("QEAmount").Index).Value.ToString().Length < 1 Then
                            If qgQuick.Rows(e.RowIndex).Cells("QEAmountNew").Value.ToString <> qgQuick.Rows(e.RowIndex).Cells("QEAmountOriginal").Value.ToString Then
                                qgQuick.Rows(e.RowIndex).Cells("QEAmountNew").Value = qgQuick.Rows(e.RowIndex).Cells("QEAmountOriginal").Value
                            End If
                        ElseIf CBool(qgQuick.Rows(e.RowIndex).Cells(qgQuick.Columns.Item("QEAmountMode").Index).Value) Then
                            If qgQuick.Rows(e.RowIndex).Cells("QEAmountNew").Value.ToString <> qgQuick.Rows(e.RowIndex).Cells("QEAmount").Value.ToString Then
                                qgQuick.Rows(e.RowIndex).Cells("QEAmountNew").Value = qgQuick.Rows(e.RowIndex).Cells("QEAmount").Value
                            End If
                        Else
                            If qgQuick.Rows(e.RowIndex).Cells("QEAmountNew").Value.ToString <> (Val(qgQuick.Rows(e.RowIndex).Cells(qgQuick.Columns.Item("QEAmountOriginal").Index).Value) + Val(qgQuick.Rows(e.RowIndex).Cells(qgQuick.Columns.Item("QEAmount").Index).Value)).ToString Then
                                qgQuick.Rows(e.RowIndex).Cells("QEAmountNew").Value = Val(qgQuick.Rows(e.RowIndex).Cells(qgQuick.Columns.Item("QEAmountOriginal").Index).Value) + Val(qgQuick.Rows(e.RowIndex).Cells(qgQuick.Columns.Item("QEAmount").Index).Value)
                            End If
                        End If
                    ' The FTE columns follow the same rule as Amount. For example, Original 1.5
                    ' with entry 0.25 and mode False gives New 1.75; with mode True it gives 0.25.
                    Case qgQuick.Columns.Item("QEFTE").Index
                        qgQuick.EndEdit()
                        If qgQuick.Rows(e.RowIndex).Cells(qgQuick.Columns.Item("QEFTE").Index).Value.ToString().Length < 1 Then
                            If qgQuick.Rows(e.RowIndex).Cells("QEFTENew").Value.ToString <> qgQuick.Rows(e.RowIndex).Cells("QEFTEOriginal").Value.ToString Then
                                qgQuick.Rows(e.RowIndex).Cells("QEFTENew").Value = qgQuick.Rows(e.RowIndex).Cells("QEFTEOriginal").Value
                            End If
                        ElseIf CBool(qgQuick.Rows(e.RowIndex).Cells(qgQuick.Columns.Item("QEFTEMode").Index).Value) Then
                            If qgQuick.Rows(e.RowIndex).Cells("QEFTENew").Value.ToString <> qgQuick.Rows(e.RowIndex).Cells("QEFTE").Value.ToString Then
                                qgQuick.Rows(e.RowIndex).Cells("QEFTENew").Value = qgQuick.Rows(e.RowIndex).Cells("QEFTE").Value
                            End If
                        Else
                            If qgQuick.Rows(e.RowIndex).Cells("QEFTENew").Value.ToString <> (Val(qgQuick.Rows(e.RowIndex).Cells(qgQuick.Columns.Item("QEFTEOriginal").Index).Value) + Val(qgQuick.Rows(e.RowIndex).Cells(qgQuick.Columns.Item("QEFTE").Index).Value)).ToString Then
                                qgQuick.Rows(e.RowIndex).Cells("QEFTENew").Value = Val(qgQuick.Rows(e.RowIndex).Cells(qgQuick.Columns.Item("QEFTEOriginal").Index).Value) + Val(qgQuick.Rows(e.RowIndex).Cells(qgQuick.Columns.Item("QEFTE").Index).Value)
                            End If
                        End If
                    ' Toggling the FTE mode recomputes New with the same rule, so switching from
                    ' add to replace turns 1.75 back into 0.25 in the example above.
                    Case qgQuick.Columns.Item("QEFTEMode").Index
                        qgQuick.EndEdit()
                        If qgQuick.Rows(e.RowIndex).Cells(qgQuick.Columns.Item("QEFTE").Index).Value.ToString().Length < 1 Then
                            If qgQuick.Rows(e.RowIndex).Cells("QEFTENew").Value.ToString <> qgQuick.Rows(e.RowIndex).Cells("QEFTEOriginal").Value.ToString Then
                                qgQuick.Rows(e.RowIndex).Cells("QEFTENew").Value = qgQuick.Rows(e.RowIndex).Cells("QEFTEOriginal").Value
                            End If
                        ElseIf CBool(qgQuick.Rows(e.RowIndex).Cells(qgQuick.Columns.Item("QEFTEMode").Index).Value) Then
                            If qgQuick.Rows(e.RowIndex).Cells("QEFTENew").Value.ToString <> qgQuick.Rows(e.RowIndex).Cells("QEFTE").Value.ToString Then
                                qgQuick.Rows(e.RowIndex).Cells("QEFTENew").Value = qgQuick.Rows(e.RowIndex).Cells("QEFTE").Value
                            End If
                        Else
                            If qgQuick.Rows(e.RowIndex).Cells("QEFTENew").Value.ToString <> (Val(qgQuick.Rows(e.RowIndex).Cells(qgQuick.Columns.Item("QEFTEOriginal").Index).Value) + Val(qgQuick.Rows(e.RowIndex).Cells(qgQuick.Columns.Item("QEFTE").Index).Value)).ToString Then
                                qgQuick.Rows(e.RowIndex).Cells("QEFTENew").Value = Val(qgQuick.Rows(e.RowIndex).Cells(qgQuick.Columns.Item("QEFTEOriginal").Index).Value) + Val(qgQuick.Rows(e.RowIndex).Cells(qgQuick.Columns.Item("QEFTE").Index).Value)
                            End If
                        End If
                End Select
                ' The edit is committed again so the recomputed value is stored before focus moves
                ' on, and the totals follow it (Mono validates the cell before this event, not after).
                qgQuick.EndEdit()
                ' The totals are recomputed only after New has been written, so they reflect the
                ' value just derived.
                ShowQuickTotals()
            End If
        Catch ex As Exception
            'Do Nothing
        End Try
    End Sub
    ''' <summary>
    ''' Clears the row's error first, so an earlier message disappears once the input is valid. The
    ''' placeholder new row is skipped entirely, including the totals refresh.
    ''' </summary>
    Private Sub qgQuick_CellValidating(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellValidatingEventArgs) Handles qgQuick.CellValidating
        qgQuick.Rows(e.RowIndex).ErrorText = ""
        If Not qgQuick.Rows(e.RowIndex).IsNewRow Then
            ' Range checks apply to the entry columns and the New columns. Any other column still
            ' reaches the totals refresh.
            If e.ColumnIndex = qgQuick.Columns.Item("QEAmount").Index Or e.ColumnIndex = qgQuick.Columns.Item("QEFTE").Index Or e.ColumnIndex = qgQuick.Columns.Item("QEAmountNew").Index Or e.ColumnIndex = qgQuick.Columns.Item("QEFTENew").Index Then
                ' Empty text is accepted, because CellLeave treats an empty entry as "revert to
                ' Original".
                If e.FormattedValue.ToString().Length > 0 Then
                    Try
                        '---------validation to make sure cell who change contains an entry 
                        Dim ValueCheck As Double
                        ' CDbl parses with the current culture. Text that is not numeric throws
                        ' and is reported by the Catch with the same range message.
                        ValueCheck = CDbl(e.FormattedValue.ToString)
                        If e.ColumnIndex = qgQuick.Columns.Item("QEFTE").Index Then
                            ' QEFTE must lie within ±999.9999, so 1000 is rejected. Setting
                            ' e.Cancel keeps the user in the cell until the value is corrected.
                            If ValueCheck < -999.9999 Or ValueCheck > 999.9999 Then
                                e.Cancel = True
                                qgQuick.Rows(e.RowIndex).ErrorText = "The FTE amount must be between -999.9999 to 999.9999"
                                MsgBox(qgQuick.Rows(e.RowIndex).ErrorText, vbOKOnly, "Check FTE entered")
                            End If
                        Else
                            ' Every checked column other than QEFTE, including QEFTENew, uses the
                            ' dollar bound of ±9999999999.99.
                            If ValueCheck < -9999999999.99 Or ValueCheck > 9999999999.99 Then
                                e.Cancel = True
                                qgQuick.Rows(e.RowIndex).ErrorText = "The Dollar amount must be between -9999999999.99 to 9999999999.99"
                                MsgBox(qgQuick.Rows(e.RowIndex).ErrorText, vbOKOnly, "Check amount entered")
                            End If
                        End If
                    Catch ex As Exception
                        ' A parse failure is handled like an out-of-range value: the cell is
                        ' cancelled and the column's range message is shown.
                        e.Cancel = True
                        If e.ColumnIndex = qgQuick.Columns.Item("QEFTE").Index Then
                            qgQuick.Rows(e.RowIndex).ErrorText = "The FTE amount must be between -999.9999 to 999.9999"
                            MsgBox("The FTE amount must be between -999.9999 to 999.9999", vbOKOnly, "Check FTE entered")
                        Else
                            qgQuick.Rows(e.RowIndex).ErrorText = "The Dollar amount must be between -9999999999.99 to 9999999999.99"
                            MsgBox("The amount must be between -9999999999.99 to 9999999999.99", vbOKOnly, "Check amount entered")
                        End If
                    End Try
                End If
            End If
            ' Totals refresh only for accepted input, so a rejected value never reaches the
            ' totals.
            If e.Cancel = False Then
                ShowQuickTotals()
            End If
        End If
    End Sub
    Private Sub mnuShowStatus_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuShowStatus.Click
        ShowStatus()
    End Sub
    ''' <summary>
    ''' One handler serves all these menu items. sender.ToString on a ToolStripMenuItem returns its
    ''' Text, so each caption is the command key that cmdCentral receives.
    ''' </summary>
    Private Sub MenuItemClicked_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsmClear.Click, tsmDelete.Click, tsmSearch.Click, tsmChange.Click, tsmInspect.Click, tsmPrint.Click, tsmGridOutput.Click, tsmSave.Click, tsmAdd.Click, tsmImport.Click, AboutToolStripMenuItem.Click, tsmDeleteAll.Click, tsmCheck.Click, tsmUncheck.Click
        cmdCentral(sender.ToString)
    End Sub
    ''' <summary>
    ''' Handling DataError stops the grid from raising its default error dialog. Bad input is left
    ''' to CellValidating and the formatting handlers.
    ''' </summary>
    Private Sub qgQuick_DataError(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewDataErrorEventArgs) Handles qgQuick.DataError
        e.Cancel = True
    End Sub
    ''' <summary>
    ''' Draws the 1-based row number in the row header, 20 px right and 4 px down from the row's
    ''' corner, using the header's text colour. The brush is disposed after each paint.
    ''' </summary>
    Private Sub qgQuick_RowPostPaint(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowPostPaintEventArgs) Handles qgQuick.RowPostPaint
        Using b As New SolidBrush(qgQuick.RowHeadersDefaultCellStyle.ForeColor)
            e.Graphics.DrawString((e.RowIndex + 1).ToString(), e.InheritedRowStyle.Font, b, e.RowBounds.Location.X + 20, e.RowBounds.Location.Y + 4)
        End Using
    End Sub
    ''' <summary>
    ''' Acts only in Inspect mode, and only on a data row (RowIndex &gt; -1) in the gBAAcct column.
    ''' In any other mode the user is told to save or cancel first.
    ''' </summary>
    Private Sub qgBudgetAction_CellContentDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles qgBudgetAction.CellContentDoubleClick
        If _BudgetActionMode = Program_Modes.Inspect Then
            If e.RowIndex > -1 AndAlso e.ColumnIndex = qgBudgetAction.Columns.Item("gBAAcct").Index Then
                ' DoEvents lets the tab switch finish processing before the account text is set
                ' and the search is run. CurrentCell is the cell that was just double-clicked.
                Me.TabcApp.SelectedTab = Me.TabcApp.TabPages.Item("tabpAcct")
                Application.DoEvents()
                Me.qacAccount.FormattedText = qgBudgetAction.CurrentCell.Value.ToString
                InvokeAcctSearch()
                qgAcct.Focus()
            End If
        ElseIf _BudgetActionMode <> Program_Modes.Inspect Then
            MsgBox("Please save or cancel changes before changing to Account Maintenance", vbInformation, "Switch to Account Maintenance")
        End If
    End Sub
    ''' <summary>
    ''' Same row numbering as qgQuick, drawn for the budget action grid.
    ''' </summary>
    Private Sub qgBudgetAction_RowPostPaint(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowPostPaintEventArgs) Handles qgBudgetAction.RowPostPaint
        Using b As New SolidBrush(qgBudgetAction.RowHeadersDefaultCellStyle.ForeColor)
            e.Graphics.DrawString((e.RowIndex + 1).ToString(), e.InheritedRowStyle.Font, b, e.RowBounds.Location.X + 20, e.RowBounds.Location.Y + 4)
        End Using
    End Sub
    ''' <summary>
    ''' Same row numbering as qgQuick, drawn for the search results grid.
    ''' </summary>
    Private Sub qgBudgetActionSearchResults_RowPostPaint(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowPostPaintEventArgs) Handles qgBudgetActionSearchResults.RowPostPaint
        Using b As New SolidBrush(qgBudgetActionSearchResults.RowHeadersDefaultCellStyle.ForeColor)
            e.Graphics.DrawString((e.RowIndex + 1).ToString(), e.InheritedRowStyle.Font, b, e.RowBounds.Location.X + 20, e.RowBounds.Location.Y + 4)
        End Using
    End Sub

    ''' <summary>
    ''' Only the audit date header is sorted here.
    ''' </summary>
    Private Sub qgAcct_ColumnHeaderMouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles qgAcct.ColumnHeaderMouseClick
        If qgAcct.Columns(e.ColumnIndex).Name = "gACAuditDateandTime" Then SortAuditDate()
    End Sub
    ''' <summary>
    ''' Toggles the audit date sort between ascending and descending. Passing ForceAsc as True
    ''' always gives ascending.
    ''' </summary>
    Private Sub SortAuditDate(Optional ForceAsc As Boolean = False)
        If qgAcct.RowCount >= 1 Then
            Me.Cursor = Cursors.WaitCursor
            Dim ColumntoSortSource As DataGridViewColumn
            Dim SortOrd As System.ComponentModel.ListSortDirection

            ColumntoSortSource = qgAcct.Columns.Item(qgAcct.Columns("gACAuditDateandTime").Index)
            ' qgAcct.SortOrder reflects the grid's last sort on any column. So if another column
            ' was last sorted ascending, this click sorts the audit date descending.
            If qgAcct.SortOrder = SortOrder.Ascending And Not ForceAsc Then
                SortOrd = System.ComponentModel.ListSortDirection.Descending
                qgAcct.Columns.Item(qgAcct.Columns("gACAuditDateandTime").Index).HeaderCell.SortGlyphDirection = SortOrder.Descending
            Else
                SortOrd = System.ComponentModel.ListSortDirection.Ascending
                qgAcct.Columns.Item(qgAcct.Columns("gACAuditDateandTime").Index).HeaderCell.SortGlyphDirection = SortOrder.Ascending
            End If

            qgAcct.Sort(qgAcct.Columns("gACAuditDateandTime"), SortOrd)
            ' Maps ListSortDirection (Ascending 0, Descending 1) onto SortOrder (None 0, Ascending
            ' 1, Descending 2) by adding one. For example, Descending 1 becomes SortOrder 2.
            ColumntoSortSource.HeaderCell.SortGlyphDirection = CType(SortOrd + 1, SortOrder)

            Me.Cursor = Cursors.Default
        End If
    End Sub
    ''' <summary>
    ''' Moves the binding source to the entered row so that Current is that row. A new row whose
    ''' AmountMode is still DBNull receives defaults once; after that its mode is no longer null and
    ''' the defaults are not applied again.
    ''' </summary>
    Private Sub qgAcct_CellEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles qgAcct.CellEnter
        If _ReadyToProcessData And qgAcct.Enabled = True And qgAcct.Editable = True Then
            _BudgetMaintBindingSource.Position = e.RowIndex
            Dim xDRView As DataRowView
            xDRView = CType(_BudgetMaintBindingSource.Current, DataRowView)
            If xDRView.IsNew Then
                If qgAcct.Rows(e.RowIndex).Cells(qgAcct.Columns.Item("gACAmountMode").Index).Value Is DBNull.Value Then
                    Dim x As Integer = 0
                    For n As Integer = 0 To qgAcct.Rows.Count - 1
                        If Val(qgAcct.Rows(n).Cells(qgAcct.Columns.Item("gACLine").Index).Value.ToString) > x Then
                            x = CInt(Val(qgAcct.Rows(n).Cells(qgAcct.Columns.Item("gACLine").Index).Value.ToString))
                        End If
                    Next

                    ' The entry cells start null and display blank, and mode False means add. New
                    ' and Original start at 0 and the status starts as Open.
                    xDRView.Item("gACAmount") = DBNull.Value
                    xDRView.Item("gACAmountMode") = False
                    xDRView.Item("gACAmountNew") = 0
                    xDRView.Item("gACAmountOriginal") = 0
                    xDRView.Item("gACFTE") = DBNull.Value
                    xDRView.Item("gACFTEMode") = False
                    xDRView.Item("gACFTENew") = 0
                    xDRView.Item("gACFTEOriginal") = 0
                    xDRView.Item("gACStatus") = "Open"
                    xDRView.Item("gACOdometer") = 0
                    xDRView.Item("gACLine") = x + 1
                    xDRView.Item("gACAuditID") = "    "
                    xDRView.Item("gACSourceID") = "GUIBDE"
                    ' DataRowView.EndEdit commits the new row, with these defaults, into the
                    ' underlying table.
                    xDRView.EndEdit()
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' For the four numeric columns, null, empty and zero values display blank. FTE values show
    ''' four decimals, so 0.5 becomes "0.5000". Amounts show separators and two decimals, so
    ''' 1234567.5 becomes "1,234,567.50".
    ''' </summary>
    Private Sub qgAcct_CellFormatting(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellFormattingEventArgs) Handles qgAcct.CellFormatting
        Try

            If e.ColumnIndex > -1 Then
                If Not qgAcct.Columns.Item(e.ColumnIndex) Is Nothing And Not e.Value Is Nothing Then
                    Try
                        Select Case e.ColumnIndex
                            Case qgAcct.Columns.Item("gACAmount").Index, qgAcct.Columns.Item("gACFTE").Index, qgAcct.Columns.Item("gACAmountNew").Index, qgAcct.Columns.Item("gACFTENew").Index
                                If e.Value Is DBNull.Value Then
                                    e.Value = ""
                                ElseIf e.Value.ToString = "" Then
                                    e.Value = ""
                                Else               'check if value is zero
                                    ' CDbl throws on text that is not numeric, and the inner Catch
                                    ' then blanks the cell.
                                    If CDbl(e.Value) <> 0 Then
                                        If e.ColumnIndex = qgAcct.Columns.Item("gACFTE").Index Or e.ColumnIndex = qgAcct.Columns.Item("gACFTENew").Index Then
                                            e.Value = String.Format("{0:##0.0000}", Val(e.Value))
                                            e.FormattingApplied = True
                                        Else
                                            e.Value = String.Format("{0:##,###,###,###,##0.00}", Val(e.Value))
                                            e.FormattingApplied = True
                                        End If
                                    Else
                                        ' Zero displays the same as empty, so a zero amount cannot
                                        ' be told apart from no entry on screen.
                                        e.Value = ""
                                    End If
                                End If
                        End Select
                    Catch ex As Exception
                        e.Value = ""
                    End Try
                End If
            End If
        Catch ex As Exception
            e.Value = ""
        End Try


    End Sub
#End Region

End Class
