' Handles the form's grid and control events for account lines, model rows, the three benefit
' mapping tabs and the budget action filters. Cell formatting and validating handlers read a unit
' type from a neighbouring column to choose decimals and limits. The unit-cost dialog can be
' opened by mouse or by Enter on qgAcct; its results are written into the current row and the
' budget dataset is then marked as changed. Benefit tab switches are blocked while the tab being
' left is not in Inspect mode, swap per-tab status text, and start each tab's search the first
' time it is needed.
#Region "Imports"

Imports TELTANORSystem.GUI.Controls
Imports TELTANORSystem.Dialogs
Imports TELTANORSystem.TELTANORNetDatabases
Imports TELTANORSystem.QSSNETReportingMapper
Imports Excel = Microsoft.Office.Interop.Excel
Imports TELTANORSystem.TELTANORNetBase
Imports TELTANORSystem.Entities
#End Region

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Runs after a model cell has been validated, but only while both _CurrentModelRow and
    ''' _CurrentModelCol are not -1. Typing any non-empty description on a row whose Status is
    ''' "Closed" sets it back to "Open"; clearing the description leaves Status as it is.
    ''' </summary>
    Private Sub qgModels_CellValidated(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles qgModels.CellValidated
        If _CurrentModelRow <> -1 And _CurrentModelCol <> -1 Then
            If e.ColumnIndex = qgModels.Columns("Desc").Index Then
                If qgModels.Rows(e.RowIndex).Cells(e.ColumnIndex).Value.ToString.Length > 0 Then
                    If qgModels.Rows(e.RowIndex).Cells("Status").Value.ToString = "Closed" Then
                        qgModels.Rows(e.RowIndex).Cells("Status").Value = "Open"
                    End If
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Clicking the unit-cost button cell opens frmUnitCost, but only outside Inspect mode and only
    ''' on a row whose gACStatus is "Open". All exceptions, including a missing status value, are
    ''' swallowed, so a click that fails does nothing.
    ''' </summary>
    Private Sub qgAcct_CellMouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles qgAcct.CellMouseClick
        Try
            If _AcctMode <> Program_Modes.Inspect Then
                If e.ColumnIndex = qgAcct.Columns("gACUCButton").Index And qgAcct.Rows(e.RowIndex).Cells("gACStatus").Value.ToString = "Open" Then
                    frmUnitCost.ShowDialog()
                    ' Without a window manager Mono gives the keys back to no control after a dialog.
                    qgAcct.Focus()
                    ' A zero UnitCost_Total leaves the row unchanged. Otherwise both original
                    ' columns become 0 and the new and current columns take the dialog's total and
                    ' FTE.
                    If UnitCost_Total <> 0 Then
                        Try
                            qgAcct.Rows(qgAcct.RowIndex).Cells(qgAcct.Columns("gACAmountOriginal").Index).Value = 0
                            qgAcct.Rows(qgAcct.RowIndex).Cells(qgAcct.Columns("gACAmountNew").Index).Value = UnitCost_Total
                            qgAcct.Rows(qgAcct.RowIndex).Cells(qgAcct.Columns("gACAmount").Index).Value = UnitCost_Total
                            qgAcct.Rows(qgAcct.RowIndex).Cells(qgAcct.Columns("gACFTEOriginal").Index).Value = 0
                            ' N4 gives four decimals with group separators in the current culture,
                            ' so 1234.5 becomes "1,234.5000" under en-US.
                            qgAcct.Rows(qgAcct.RowIndex).Cells(qgAcct.Columns("gACFTENew").Index).Value = String.Format("{0:N4}", UnitCost_FTE)
                            qgAcct.Rows(qgAcct.RowIndex).Cells(qgAcct.Columns("gACFTE").Index).Value = String.Format("{0:N4}", UnitCost_FTE)
                            ' Keeps the first 18 characters of the description (padded if shorter)
                            ' and appends the unit cost right-aligned in 12 characters. Example:
                            ' "Supplies" with a unit cost of 3.5 becomes "Supplies" plus 10
                            ' spaces, then 6 spaces and "3.5000", 30 characters in all.
                            qgAcct.Rows(e.RowIndex).Cells(qgAcct.Columns("gACDesc").Index).Value = qgAcct.Rows(e.RowIndex).Cells(qgAcct.Columns("gACDesc").Index).Value.ToString.PadRight(18).Substring(0, 18) & String.Format("{0:N4}", UnitCost_UC).PadLeft(12)
                            qgAcct.Rows(e.RowIndex).Cells(qgAcct.Columns("gACDesc2").Index).Value = ""
                            ' The grid edit is committed before the dataset call, so the dataset
                            ' already holds the values written above.
                            qgAcct.EndEdit()
                            modMain.DataSetForceChangedRowsToUpdate(_AcctData.SearchBudgetDataAsDataset)
                        Catch ex As Exception

                        End Try
                    End If
                End If
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' The keyboard route to the same unit-cost update: Enter while the current column is
    ''' gACUCButton. Unlike the mouse handler it does not check gACStatus, and every write uses
    ''' qgAcct.RowIndex.
    ''' </summary>
    Private Sub qgAcct_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles qgAcct.KeyDown
        Try
            If _AcctMode <> Program_Modes.Inspect Then
                If qgAcct.ColIndex = qgAcct.Columns("gACUCButton").Index And e.KeyCode = Keys.Enter Then
                    ' SuppressKeyPress also marks the key handled, so the grid does not move to
                    ' the next row on Enter. RowIndex therefore still names the row the dialog was
                    ' opened from.
                    e.SuppressKeyPress = True
                    frmUnitCost.ShowDialog()
                    qgAcct.Focus()
                    If UnitCost_Total <> 0 Then
                        qgAcct.Rows(qgAcct.RowIndex).Cells(qgAcct.Columns("gACAmountOriginal").Index).Value = 0
                        qgAcct.Rows(qgAcct.RowIndex).Cells(qgAcct.Columns("gACAmountNew").Index).Value = UnitCost_Total
                        qgAcct.Rows(qgAcct.RowIndex).Cells(qgAcct.Columns("gACAmount").Index).Value = UnitCost_Total
                        qgAcct.Rows(qgAcct.RowIndex).Cells(qgAcct.Columns("gACFTEOriginal").Index).Value = 0
                        qgAcct.Rows(qgAcct.RowIndex).Cells(qgAcct.Columns("gACFTENew").Index).Value = String.Format("{0:N4}", UnitCost_FTE)
                        qgAcct.Rows(qgAcct.RowIndex).Cells(qgAcct.Columns("gACFTE").Index).Value = String.Format("{0:N4}", UnitCost_FTE)
                        qgAcct.Rows(qgAcct.RowIndex).Cells(qgAcct.Columns("gACDesc").Index).Value = qgAcct.Rows(qgAcct.RowIndex).Cells(qgAcct.Columns("gACDesc").Index).Value.ToString.PadRight(18).Substring(0, 18) & String.Format("{0:N4}", UnitCost_UC).PadLeft(12)
                        qgAcct.Rows(qgAcct.RowIndex).Cells(qgAcct.Columns("gACDesc2").Index).Value = ""
                        qgAcct.EndEdit()
                        modMain.DataSetForceChangedRowsToUpdate(_AcctData.SearchBudgetDataAsDataset)
                    End If
                End If
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Shows the gAtoROAmt and gAtoRNAmt amount columns. DBNull, zero and values that cannot be
    ''' converted to a number all display as an empty cell.
    ''' </summary>
    Private Sub qgBenefitAmountToRow_CellFormatting(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellFormattingEventArgs) Handles qgBenefitAmountToRow.CellFormatting
        If e.ColumnIndex > -1 Then
            If qgBenefitAmountToRow.Columns(e.ColumnIndex).Name.Contains("gAtoROAmt") Or qgBenefitAmountToRow.Columns(e.ColumnIndex).Name.Contains("gAtoRNAmt") Then
                If e.Value Is DBNull.Value Then
                    e.Value = ""
                    Exit Sub
                End If
                Try
                    If CDbl(e.Value) <> 0 Then
                        ' The unit type is read from the column two to the left of the
                        ' amount, so column order matters. "Dollar" shows 2 decimals (12.5 ->
                        ' "12.50"); anything else shows 4 (12.5 -> "12.5000").
                        If qgBenefitAmountToRow.Rows(e.RowIndex).Cells(e.ColumnIndex - 2).Value.ToString = "Dollar" Then
                            ' Example: 1234.5 in a Dollar row shows as "1234.50". The pattern has
                            ' no thousands separator.
                            e.Value = String.Format("{0:####0.00}", Val(e.Value))
                        Else
                            ' Example: 0.25 in a non-Dollar row shows as "0.2500".
                            e.Value = String.Format("{0:###0.0000}", Val(e.Value))
                        End If
                        e.FormattingApplied = True
                    Else
                        e.Value = ""
                    End If
                Catch ex As Exception
                    ' A value that cannot be converted is shown blank rather than left to the
                    ' grid's own formatting.
                    e.FormattingApplied = True
                    e.Value = ""
                End Try
            End If
        End If
    End Sub

    ''' <summary>
    ''' Checks amount edits before they are committed. Cancelling keeps the user in the cell until
    ''' the value is fixed. The row's ErrorText is cleared first, so an earlier error disappears
    ''' once a valid value is entered. Empty text and the new-row placeholder are always accepted.
    ''' </summary>
    Private Sub qgBenefitAmountToRow_CellValidating(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellValidatingEventArgs) Handles qgBenefitAmountToRow.CellValidating

        qgBenefitAmountToRow.Rows(e.RowIndex).ErrorText = ""
        If Not qgBenefitAmountToRow.Rows(e.RowIndex).IsNewRow Then
            If qgBenefitAmountToRow.Columns(e.ColumnIndex).Name.Contains("gAtoROAmt") Or qgBenefitAmountToRow.Columns(e.ColumnIndex).Name.Contains("gAtoRNAmt") Then
                If e.FormattedValue.ToString.Length > 0 Then
                    ' Confirm that the cell is a number.
                    Try
                        ' As in CellFormatting, the unit type comes from the cell two columns to
                        ' the left. "Dollar" allows ±99999.99 and any other type allows ±999.9999.
                        ' Example: 100000 is rejected in a Dollar row, and 1000 is rejected in any
                        ' other row.
                        If qgBenefitAmountToRow.Rows(e.RowIndex).Cells(e.ColumnIndex - 2).Value.ToString = "Dollar" Then
                            If CDbl(e.FormattedValue.ToString) < -99999.99 Or CDbl(e.FormattedValue.ToString) > 99999.99 Then
                                e.Cancel = True
                                qgBenefitAmountToRow.Rows(e.RowIndex).ErrorText = "The Dollar amount must be between -99999.99 to 99999.99"
                                MsgBox(qgBenefitAmountToRow.Rows(e.RowIndex).ErrorText, MsgBoxStyle.OkOnly, "Check amount entered")
                            End If
                        Else
                            If CDbl(e.FormattedValue.ToString) < -999.9999 Or CDbl(e.FormattedValue.ToString) > 999.9999 Then
                                e.Cancel = True
                                qgBenefitAmountToRow.Rows(e.RowIndex).ErrorText = "The FTE amount must be between -999.9999 to 999.9999"
                                MsgBox(qgBenefitAmountToRow.Rows(e.RowIndex).ErrorText, MsgBoxStyle.OkOnly, "Check amount entered")

                            End If
                        End If
                    Catch ex As Exception
                        ' The value is not a valid number.
                        If qgBenefitAmountToRow.Rows(e.RowIndex).Cells(e.ColumnIndex - 2).Value.ToString = "Dollar" Then
                            ' Text that cannot be converted to a number gets the same range
                            ' message as an out-of-range number, chosen by the same unit-type
                            ' cell.
                            e.Cancel = True
                            qgBenefitAmountToRow.Rows(e.RowIndex).ErrorText = "The Dollar amount must be between -99999.99 to 99999.99"
                            MsgBox(qgBenefitAmountToRow.Rows(e.RowIndex).ErrorText, MsgBoxStyle.OkOnly, "Check amount entered")
                        Else
                            e.Cancel = True
                            qgBenefitAmountToRow.Rows(e.RowIndex).ErrorText = "The FTE amount must be between -999.9999 to 999.9999"
                            MsgBox(qgBenefitAmountToRow.Rows(e.RowIndex).ErrorText, MsgBoxStyle.OkOnly, "Check amount entered")
                        End If
                    End Try
                End If
            End If
        End If

    End Sub

    ''' <summary>
    ''' Handling DataError keeps the grid from showing its default error dialog. Bad input is
    ''' reported instead through the CellValidating messages.
    ''' </summary>
    Private Sub qgBenefitAmountToRow_DataError(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewDataErrorEventArgs) Handles qgBenefitAmountToRow.DataError

        e.Cancel = True

    End Sub

    Private Sub cmdTestAcct_Click(sender As System.Object, e As System.EventArgs)
    End Sub

    ''' <summary>
    ''' Draws the 1-based row number in each row header, 20 pixels in and 4 pixels down from the
    ''' row's top-left corner. The same drawing is used for all three benefit grids.
    ''' </summary>
    Private Sub qgBenefitAmountToRow_RowPostPaint(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowPostPaintEventArgs) Handles qgBenefitAmountToRow.RowPostPaint
        Using b As SolidBrush = New SolidBrush(qgBenefitAmountToRow.RowHeadersDefaultCellStyle.ForeColor)
            e.Graphics.DrawString((e.RowIndex + 1).ToString, e.InheritedRowStyle.Font, b, e.RowBounds.Location.X + 20, e.RowBounds.Location.Y + 4)
        End Using
    End Sub

    Private Sub qgBenefitObjectToRow_CellFormatting(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellFormattingEventArgs) Handles qgBenefitObjectToRow.CellFormatting
    End Sub

    ''' <summary>
    ''' Only the gBenOtoRObject column is checked. The name and mask columns accept any text.
    ''' Example: "5120" passes and "51a" is rejected. Empty cells and the new row are skipped.
    ''' </summary>
    Private Sub qgBenefitObjectToRow_CellValidating(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellValidatingEventArgs) Handles qgBenefitObjectToRow.CellValidating
        'Sub to validate changes made in the datagridview

        qgBenefitObjectToRow.Rows(e.RowIndex).ErrorText = ""
        If Not qgBenefitObjectToRow.Rows(e.RowIndex).IsNewRow Then
            If e.FormattedValue.ToString.Length > 0 Then

                Select Case qgBenefitObjectToRow.Columns(e.ColumnIndex).Name
                    Case "gBenOtoRName"

                    Case "gBenOtoRObject"

                        Try
                            ' Uses IsNumeric, so any text Visual Basic can read as a number
                            ' passes, including decimals and signs.
                            If Not IsNumeric(e.FormattedValue.ToString) Then
                                e.Cancel = True
                                qgBenefitObjectToRow.Rows(e.RowIndex).ErrorText = "Object must be numeric"
                                MsgBox(qgBenefitObjectToRow.Rows(e.RowIndex).ErrorText, MsgBoxStyle.OkOnly, "Check object entered")
                            End If
                        Catch ex As Exception
                            e.Cancel = True
                            qgBenefitObjectToRow.Rows(e.RowIndex).ErrorText = "Object must be numeric"
                            MsgBox(qgBenefitObjectToRow.Rows(e.RowIndex).ErrorText, MsgBoxStyle.OkOnly, "Check object entered")
                        End Try

                    Case "gBenOtoRMask"

                End Select

            End If

        End If

    End Sub

    Private Sub qgBenefitObjectToRow_DataError(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewDataErrorEventArgs) Handles qgBenefitObjectToRow.DataError
        e.Cancel = True
    End Sub

    ''' <summary>
    ''' Marks Ctrl+V as handled so the grid does nothing further with the paste shortcut. All other
    ''' keys pass through unchanged.
    ''' </summary>
    Private Sub qgBenefitObjectToRow_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles qgBenefitObjectToRow.KeyDown
        If e.Control Then
            If e.KeyCode = Keys.V Then
                e.Handled = True
                Exit Sub
            End If
        End If
    End Sub

    Private Sub qgBenefitObjectToRow_RowPostPaint(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowPostPaintEventArgs) Handles qgBenefitObjectToRow.RowPostPaint
        Using b As SolidBrush = New SolidBrush(qgBenefitObjectToRow.RowHeadersDefaultCellStyle.ForeColor)
            e.Graphics.DrawString((e.RowIndex + 1).ToString, e.InheritedRowStyle.Font, b, e.RowBounds.Location.X + 20, e.RowBounds.Location.Y + 4)
        End Using
    End Sub

    ''' <summary>
    ''' Shows any column whose name contains "Column" as a two-digit number. Example: 7 shows as
    ''' "07" and 15 as "15". Blank, DBNull and zero all show as an empty cell.
    ''' </summary>
    Private Sub qgBenefitAcctclassToColumn_CellFormatting(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellFormattingEventArgs) Handles qgBenefitAcctclassToColumn.CellFormatting
        'Sub to format the columns in the datagridview
        If e.ColumnIndex > -1 Then
            If qgBenefitAcctclassToColumn.Columns(e.ColumnIndex).Name.Contains("Column") Then

                If e.Value Is DBNull.Value Then
                    e.Value = ""
                    Exit Sub
                End If

                If e.Value.ToString.Trim = "" Then
                    e.Value = ""
                ElseIf CDbl(e.Value) <> 0 Then
                    e.Value = String.Format("{0:00}", Val(e.Value))
                    e.FormattingApplied = True
                Else
                    e.Value = ""
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Accepts a column number from 0 to 20 inclusive. Example: 21, -1 and "ab" are all rejected
    ''' with the same message. A 0 passes here but later displays blank through the formatting
    ''' handler above.
    ''' </summary>
    Private Sub qgBenefitAcctclassToColumn_CellValidating(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellValidatingEventArgs) Handles qgBenefitAcctclassToColumn.CellValidating
        'Sub to validate changes made in the datagridview

        qgBenefitAcctclassToColumn.Rows(e.RowIndex).ErrorText = ""
        If Not qgBenefitAcctclassToColumn.Rows(e.RowIndex).IsNewRow Then
            If qgBenefitAcctclassToColumn.Columns(e.ColumnIndex).Name.Contains("Column") Then
                If e.FormattedValue.ToString.Length > 0 Then

                    ' Confirm that the cell is a number between 0 and 20
                    Try
                        If CDbl(e.FormattedValue.ToString) < 0 Or CDbl(e.FormattedValue.ToString) > 20 Then
                            e.Cancel = True
                            qgBenefitAcctclassToColumn.Rows(e.RowIndex).ErrorText = "The column must be between 0 to 20"
                            MsgBox(qgBenefitAcctclassToColumn.Rows(e.RowIndex).ErrorText, MsgBoxStyle.OkOnly, "Check column entered")
                        End If
                    Catch ex As Exception
                        ' The value must be a number between 0 and 20.
                        e.Cancel = True
                        qgBenefitAcctclassToColumn.Rows(e.RowIndex).ErrorText = "The column must be between 0 to 20"
                        MsgBox(qgBenefitAcctclassToColumn.Rows(e.RowIndex).ErrorText, MsgBoxStyle.OkOnly, "Check column entered")
                    End Try
                End If
            End If
        End If


    End Sub

    Private Sub qgBenefitAcctclassToColumn_RowPostPaint(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowPostPaintEventArgs) Handles qgBenefitAcctclassToColumn.RowPostPaint
        Using b As SolidBrush = New SolidBrush(qgBenefitAcctclassToColumn.RowHeadersDefaultCellStyle.ForeColor)
            e.Graphics.DrawString((e.RowIndex + 1).ToString, e.InheritedRowStyle.Font, b, e.RowBounds.Location.X + 20, e.RowBounds.Location.Y + 4)
        End Using
    End Sub

    ''' <summary>
    ''' Refreshes the toolbar and status bar once the selected tab has actually changed. Selecting
    ''' runs first and may cancel the change.
    ''' </summary>
    Private Sub tabcBenefitMapping_SelectedIndexChanged(sender As Object, e As EventArgs) Handles tabcBenefitMapping.SelectedIndexChanged
        SetMode_ToolBarandStatus()
    End Sub

    ''' <summary>
    ''' Decides whether the benefit tab change may happen, moves status text between tabs, and loads
    ''' the target tab's data.
    ''' </summary>
    Private Sub tabcBenefitMapping_Selecting(ByVal sender As System.Object, ByVal e As System.Windows.Forms.TabControlCancelEventArgs) Handles tabcBenefitMapping.Selecting
        ' A Static Integer set to Nothing starts at 0, so the first switch checks the first tab
        ' page. It keeps its value across calls and is updated only at the end, after every cancel
        ' path has been passed.
        Static OldTabPageIndex As Integer = Nothing

        If Not e.TabPage.Enabled Then
            e.Cancel = True
            Exit Sub
        End If

        ' The tab being left is found from the remembered index. Each mapping has its own mode
        ' field, and leaving is refused unless that tab is in Inspect mode.
        Select Case tabcBenefitMapping.TabPages(OldTabPageIndex).Name
            Case "tabpBenefitAcctclassToColumn"
                If _BenefitAcctclassToColumnMode <> Program_Modes.Inspect Then
                    MsgBox("You have not saved the changes to this tab. Before going to another tab, press F9 to save your changes to this tab, or else press CTRL+F5 to return to Inspect mode and abandon your changes", MsgBoxStyle.Information, "Unable to change tabs in update mode")
                    e.Cancel = True
                    Exit Sub
                End If
            Case "tabpBenefitAmountToRow"
                If _BenefitAmountToRowMode <> Program_Modes.Inspect Then
                    MsgBox("You have not saved the changes to this tab. Before going to another tab, press F9 to save your changes to this tab, or else press CTRL+F5 to return to Inspect mode and abandon your changes", MsgBoxStyle.Information, "Unable to change tabs in update mode")
                    e.Cancel = True
                    Exit Sub
                End If
            Case "tabpBenefitObjectToRow"
                If _BenefitObjectToRowMode <> Program_Modes.Inspect Then
                    MsgBox("You have not saved the changes to this tab. Before going to another tab, press F9 to save your changes to this tab, or else press CTRL+F5 to return to Inspect mode and abandon your changes", MsgBoxStyle.Information, "Unable to change tabs in update mode")
                    e.Cancel = True
                    Exit Sub
                End If
        End Select
        ' Saves the status message of the tab being left into its own text field, taken from
        ' _SSManager.
        Select Case tabcBenefitMapping.TabPages(tabcBenefitMapping.SelectedIndex).Name
            Case "tabpBenefitAcctclassToColumn"
                _ImportStatusText = _SSManager.getStatusMessage
            Case "tabpBenefitAmountToRow"
                _AcctStatusText = _SSManager.getStatusMessage
            Case "tabpBenefitObjectToRow"
                _QuickStatusText = _SSManager.getStatusMessage
        End Select
        ' Shows the status text stored for the tab being entered. A tab that has never been left
        ' shows whatever its field already holds.
        Select Case e.TabPage.Name
            Case "tabpBenefitAcctclassToColumn"
                _mainForm.DisplayStatus(_ImportStatusText)
            Case "tabpBenefitAmountToRow"
                _mainForm.DisplayStatus(_AcctStatusText)
            Case "tabpBenefitObjectToRow"
                _mainForm.DisplayStatus(_QuickStatusText)
        End Select

        ' Each tab's search runs only while its Ready flag is false. Entering the
        ' acctclass-to-column tab also loads the object-to-row data, and that load runs first.
        Select Case e.TabPage.Name
            Case "tabpBenefitAcctclassToColumn"
                'The acctclass to column mapping tab
                If Not _BenefitObjectToRowReady Then InvokeBenefitObjectToRowSearch()
                If Not _BenefitAcctclassToColumnReady Then InvokeBenefitAcctclassToColumnSearch()
            Case "tabpBenefitAmountToRow"
                'The benefit amount to row mapping tab
                If Not _BenefitAmountToRowReady Then InvokeBenefitAmountToRowSearch()
            Case "tabpBenefitObjectToRow"
                'The object to benefit row mapping tab
                If Not _BenefitObjectToRowReady Then InvokeBenefitObjectToRowSearch()

        End Select

        OldTabPageIndex = e.TabPageIndex
    End Sub

    ''' <summary>
    ''' Shared by the ten account class lists. Text typed into one of them that is not already an
    ''' item, and that still has content after StripAcct, is inserted as the first item of all ten
    ''' lists, so they keep the same entries. Any failure is ignored.
    ''' </summary>
    Private Sub TeltanorAccountClass0_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TeltanorAccountClass0.LostFocus, TeltanorAccountClass1.LostFocus, TeltanorAccountClass2.LostFocus, TeltanorAccountClass3.LostFocus, TeltanorAccountClass4.LostFocus, TeltanorAccountClass5.LostFocus, TeltanorAccountClass6.LostFocus, TeltanorAccountClass7.LostFocus, TeltanorAccountClass8.LostFocus, TeltanorAccountClass9.LostFocus
        Try
            Dim AcctCombo As TELTANORSystem.GUI.Controls.TELTANORAccountClass = CType(sender, TELTANORSystem.GUI.Controls.TELTANORAccountClass)
            If AcctCombo.Items.IndexOf(AcctCombo.Text) < 0 And StripAcct(AcctCombo.Text).Length > 0 Then
                ' The loop also covers the list that lost focus, so that list gains the new item
                ' too.
                For indx As Integer = 0 To 9
                    ' The lists are found by name, so TeltanorAccountClass0 to 9 must be direct
                    ' children of tabpFilter.
                    DirectCast(Me.tabpFilter.Controls("TeltanorAccountClass" & indx.ToString), TELTANORAccountClass).Items.Insert(0, AcctCombo.Text)
                Next
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' A RowIndex of -1 is the column header, so double-clicking a header does not start a search.
    ''' </summary>
    Private Sub qgBudgetActionSearchResults_CellContentDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles qgBudgetActionSearchResults.CellContentDoubleClick
        If e.RowIndex > -1 Then
            InvokeBudgetActionOneSearch()
        End If
    End Sub

    ''' <summary>
    ''' Only the button that became checked acts, so one switch between the two buttons calls
    ''' SwitchAddReplaceMode once.
    ''' </summary>
    Private Sub rbAmtsAdded_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbAmtsAdded.CheckedChanged
        If rbAmtsAdded.Checked Then _QuickData.SwitchAddReplaceMode(rbAmtsAdded.Checked)
    End Sub

    Private Sub rbAmtsReplaced_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbAmtsReplaced.CheckedChanged
        ' Receives rbAmtsAdded.Checked, the same argument rbAmtsAdded_CheckedChanged passes.
        If rbAmtsReplaced.Checked Then _QuickData.SwitchAddReplaceMode(rbAmtsAdded.Checked)
    End Sub

    ''' <summary>
    ''' Sends the description to _QuickData every time the box loses focus, whether or not the text
    ''' changed.
    ''' </summary>
    Private Sub qtbDetailDesc_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles qtbDetailDesc.LostFocus
        _QuickData.ChangeDescription(qtbDetailDesc.Text)
    End Sub

    Private Sub qcbAddLine_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles qcbAddLine.Click
        cmdAddLine()
    End Sub

    ''' <summary>
    ''' Text that is not numeric or is negative is reset to "000000". Example: "abc" and "-5" both
    ''' become "000000", while "1200" is left as typed.
    ''' </summary>
    Private Sub qtbBANumberFrom_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles qtbBANumberFrom.LostFocus
        If Not IsNumeric(qtbBANumberFrom.Text) Or Val(qtbBANumberFrom.Text) < 0 Then
            qtbBANumberFrom.Text = "000000"
        End If
    End Sub

    ''' <summary>
    ''' Text that is not numeric or is above 999999 is replaced by the From number when that is
    ''' numeric, otherwise by "999999". Example: From "001200" and To "abc" gives To "001200".
    ''' </summary>
    Private Sub qtbBANumberTo_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles qtbBANumberTo.LostFocus
        If Not IsNumeric(qtbBANumberTo.Text) Or Val(qtbBANumberTo.Text) > 999999 Then
            If IsNumeric(qtbBANumberFrom.Text) Then
                qtbBANumberTo.Text = qtbBANumberFrom.Text
            Else
                qtbBANumberTo.Text = "999999"
            End If
        End If
    End Sub

    ''' <summary>
    ''' Totals are recalculated only when no earlier handler has cancelled validation.
    ''' </summary>
    Private Sub qgBudgetAction_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles qgBudgetAction.Validating
        If Not e.Cancel Then ShowTotalsOne()
    End Sub


End Class
