' Handles the main form's events that keep an account's line grid consistent while it is edited.
' Leaving an amount or FTE cell, or its mode cell, recomputes the row's new value from its
' original value. Validation bounds typed numbers and locks a row's editable cells when its status
' or the account's status is closed or locked. Both paths end in ShowTotals, so totals follow each
' accepted edit. Changing the account text or the model clears the loaded data, blanks the display
' fields and hides the grid unless _Force_TextChange is set, and the status combobox decides
' whether the grid is editable once _ReadyToProcessData is true.
Imports TELTANORSystem.TELTANORNetBase
Imports TELTANORSystem.TELTANORNetBase.CustomButtonstrip
Imports TELTANORSystem.TELTANORNetControls.LibExtensions.ComboboxExtensions
Imports TELTANORSystem.TELTANORNetBase.CoreRoutines
Imports TELTANORSystem.TELTANORNetBase.Text.Trimmer
Imports TELTANORSystem.TELTANORNetControls
Imports TELTANORSystem.TELTANORNetControls.LibExtensions.TextBoxExtensions
Imports TELTANORSystem.QSSNETShared.Extensions.ComboboxExtensions


Partial Public Class frmMain
    Inherits System.Windows.Forms.Form
    Implements TELTANORSystem.TELTANORNetBase.ITerminator

#Region "Ongoing chores for jagged matrix creation"

    ''' <summary>
    ''' Runs only once data is ready and the grid is enabled and editable. Each watched column first
    ''' commits the pending edit so the cell value is current, then rebuilds the row's New cell. A
    ''' blank entry restores Original, a checked mode cell makes the entry replace Original, and an
    ''' unchecked one adds the entry to it. Example: Original 1000 and entry 250 give New 1250 when
    ''' unchecked, or 250 when checked. Any exception, such as calling ToString on a Nothing cell
    ''' value, is swallowed, so that row is left as it was.
    ''' </summary>
    Private Sub qgAcct_CellLeave(sender As Object, e As DataGridViewCellEventArgs) Handles qgAcct.CellLeave

        Try
            If _ReadyToProcessData = True Then
                If qgAcct.Enabled = True Then
                    If qgAcct.Editable = True Then
                        Select Case e.ColumnIndex
                            Case qgAcct.Columns("gACAmount").Index
                                qgAcct.EndEdit()
                                ' A blank entry means no change is asked for, so New falls back to
                                ' Original.
                                If qgAcct.Rows(e.RowIndex).Cells(qgAcct.Columns("gACAmount").Index).Value.ToString.Length < 1 Then
                                    If qgAcct.Rows(e.RowIndex).Cells("gACAmountNew").Value.ToString <> qgAcct.Rows(e.RowIndex).Cells("gACAmountOriginal").Value.ToString Then
                                        qgAcct.Rows(e.RowIndex).Cells("gACAmountNew").Value = qgAcct.Rows(e.RowIndex).Cells("gACAmountOriginal").Value
                                    End If
                                Else
                                    If CType(qgAcct.Rows(e.RowIndex).Cells(qgAcct.Columns("gACAmountMode").Index).Value, Boolean) = True Then
                                        If qgAcct.Rows(e.RowIndex).Cells("gACAmountNew").Value.ToString <> qgAcct.Rows(e.RowIndex).Cells("gACAmount").Value.ToString Then
                                            qgAcct.Rows(e.RowIndex).Cells("gACAmountNew").Value = qgAcct.Rows(e.RowIndex).Cells("gACAmount").Value
                                        End If
                                    Else
                                        ' Val reads the leading number of each value and gives 0
                                        ' for text with none, so a non-numeric Original counts as
                                        ' zero in the sum. The comparison is made on strings, and
                                        ' New is written only when the text differs.
                                        If qgAcct.Rows(e.RowIndex).Cells("gACAmountNew").Value.ToString <> (Val(qgAcct.Rows(e.RowIndex).Cells(qgAcct.Columns("gACAmountOriginal").Index).Value) + Val(qgAcct.Rows(e.RowIndex).Cells(qgAcct.Columns("gACAmount").Index).Value)).ToString Then
                                            qgAcct.Rows(e.RowIndex).Cells("gACAmountNew").Value = Val(qgAcct.Rows(e.RowIndex).Cells(qgAcct.Columns("gACAmountOriginal").Index).Value) + Val(qgAcct.Rows(e.RowIndex).Cells(qgAcct.Columns("gACAmount").Index).Value)
                                        End If
                                    End If
                                End If
                            ' Toggling the mode re-derives New from the entry already in
                            ' gACAmount, so switching between replace and add takes effect without
                            ' retyping. Unlike the amount case, New is written here without
                            ' comparing first.
                            Case qgAcct.Columns("gACAmountMode").Index
                                qgAcct.EndEdit()
                                If qgAcct.Rows(e.RowIndex).Cells(qgAcct.Columns("gACAmount").Index).Value.ToString.Length < 1 Then
                                    If qgAcct.Rows(e.RowIndex).Cells("gACAmountNew").Value.ToString <> qgAcct.Rows(e.RowIndex).Cells("gACAmountOriginal").Value.ToString Then
                                        qgAcct.Rows(e.RowIndex).Cells("gACAmountNew").Value = qgAcct.Rows(e.RowIndex).Cells("gACAmountOriginal").Value
                                    End If
                                Else
                                    If CType(qgAcct.Rows(e.RowIndex).Cells(qgAcct.Columns("gACAmountMode").Index).Value, Boolean) = True Then
                                        qgAcct.Rows(e.RowIndex).Cells("gACAmountNew").Value = qgAcct.Rows(e.RowIndex).Cells("gACAmount").Value
                                    Else
                                        qgAcct.Rows(e.RowIndex).Cells("gACAmountNew").Value = Val(qgAcct.Rows(e.RowIndex).Cells(qgAcct.Columns("gACAmountOriginal").Index).Value) + Val(qgAcct.Rows(e.RowIndex).Cells(qgAcct.Columns("gACAmount").Index).Value)
                                    End If
                                End If
                            ' FTE follows the same rule as the amount, using the gACFTE,
                            ' gACFTEMode, gACFTEOriginal and gACFTENew cells.
                            Case qgAcct.Columns("gACFTE").Index
                                qgAcct.EndEdit()
                                If qgAcct.Rows(e.RowIndex).Cells(qgAcct.Columns("gACFTE").Index).Value.ToString.Length < 1 Then
                                    If qgAcct.Rows(e.RowIndex).Cells("gACFTENew").Value.ToString <> qgAcct.Rows(e.RowIndex).Cells("gACFTEOriginal").Value.ToString Then
                                        qgAcct.Rows(e.RowIndex).Cells("gACFTENew").Value = qgAcct.Rows(e.RowIndex).Cells("gACFTEOriginal").Value
                                    End If
                                Else
                                    If CType(qgAcct.Rows(e.RowIndex).Cells(qgAcct.Columns("gACFTEMode").Index).Value, Boolean) = True Then
                                        qgAcct.Rows(e.RowIndex).Cells("gACFTENew").Value = qgAcct.Rows(e.RowIndex).Cells("gACFTE").Value
                                    Else
                                        qgAcct.Rows(e.RowIndex).Cells("gACFTENew").Value = Val(qgAcct.Rows(e.RowIndex).Cells(qgAcct.Columns("gACFTEOriginal").Index).Value) + Val(qgAcct.Rows(e.RowIndex).Cells(qgAcct.Columns("gACFTE").Index).Value)
                                    End If
                                End If

                            ' Toggling the FTE mode re-derives gACFTENew from the existing FTE
                            ' entry, as the amount mode does above.
                            Case qgAcct.Columns("gACFTEMode").Index
                                qgAcct.EndEdit()
                                If qgAcct.Rows(e.RowIndex).Cells(qgAcct.Columns("gACFTE").Index).Value.ToString.Length < 1 Then
                                    If qgAcct.Rows(e.RowIndex).Cells("gACFTENew").Value.ToString <> qgAcct.Rows(e.RowIndex).Cells("gACFTEOriginal").Value.ToString Then
                                        qgAcct.Rows(e.RowIndex).Cells("gACFTENew").Value = qgAcct.Rows(e.RowIndex).Cells("gACFTEOriginal").Value
                                    End If
                                Else
                                    If CType(qgAcct.Rows(e.RowIndex).Cells(qgAcct.Columns("gACFTEMode").Index).Value, Boolean) = True Then
                                        qgAcct.Rows(e.RowIndex).Cells("gACFTENew").Value = qgAcct.Rows(e.RowIndex).Cells("gACFTE").Value
                                    Else
                                        qgAcct.Rows(e.RowIndex).Cells("gACFTENew").Value = Val(qgAcct.Rows(e.RowIndex).Cells(qgAcct.Columns("gACFTEOriginal").Index).Value) + Val(qgAcct.Rows(e.RowIndex).Cells(qgAcct.Columns("gACFTE").Index).Value)
                                    End If
                                End If
                        End Select
                        ' The totals follow the stored amount and FTE (Mono validates the cell
                        ' before this event, not after).
                        qgAcct.EndEdit()
                        ShowTotals()
                    End If
                End If
            End If
        Catch
            'Error ignored intentionally
        End Try
    End Sub

    ''' <summary>
    ''' Clears the row's error text first, so a value that now passes shows no stale message. Range
    ''' checks apply to existing rows only; status locking follows, and totals are refreshed only
    ''' when the value was accepted.
    ''' </summary>
    Private Sub qgAcct_CellValidating(sender As Object,
                                      e As DataGridViewCellValidatingEventArgs) Handles qgAcct.CellValidating
        qgAcct.Rows(e.RowIndex).ErrorText = ""
        If Not qgAcct.Rows(e.RowIndex).IsNewRow Then
            If e.ColumnIndex = qgAcct.Columns("gACAmount").Index Or e.ColumnIndex = qgAcct.Columns("gACFTE").Index Or e.ColumnIndex = qgAcct.Columns("gACAmountNew").Index Or e.ColumnIndex = qgAcct.Columns("gACFTENew").Index Then
                If e.FormattedValue.ToString.Length > 0 Then
                    'Try to make sure value is within modest reason
                    Try
                        ' The text is converted to Double implicitly, so an entry that is not a
                        ' number throws and lands in the Catch, which cancels with the same range
                        ' message. Example: 12.5 in gACFTE passes, while 1000 fails the FTE bound.
                        Dim numValue As Double = e.FormattedValue.ToString
                        ' Only gACFTE uses the FTE bounds; gACAmount, gACAmountNew and gACFTENew
                        ' all take the dollar bounds in the Else branch.
                        If e.ColumnIndex = qgAcct.Columns("gACFTE").Index Then
                            'Max FTE is 999.9999 & -999.9999
                            If numValue < -999.9999 Or numValue > 999.9999 Then
                                ' Cancelling validation keeps focus in the cell until a value in
                                ' range is entered.
                                e.Cancel = True
                                qgAcct.Rows(e.RowIndex).ErrorText = "The FTE amount must be between -999.9999 to 999.9999"
                                MsgBox(qgAcct.Rows(e.RowIndex).ErrorText, MsgBoxStyle.OkOnly, "Check FTE entered")
                            End If
                        Else
                            'Max amount is $9,999,999,999.99 & -$9,999,999,999.99
                            If numValue < -9999999999.99 Or numValue > 9999999999.99 Then
                                e.Cancel = True
                                qgAcct.Rows(e.RowIndex).ErrorText = "The Dollar amount must be between -9999999999.99 to 9999999999.99"
                                MsgBox(qgAcct.Rows(e.RowIndex).ErrorText, MsgBoxStyle.OkOnly, "Check amount entered")
                            End If
                        End If
                    Catch ex As Exception
                        e.Cancel = True
                        If e.ColumnIndex = qgAcct.Columns("gACFTE").Index Then
                            qgAcct.Rows(e.RowIndex).ErrorText = "The FTE amount must be between -999.9999 to 999.9999"
                            MsgBox("The FTE amount must be between -999.9999 to 999.9999", MsgBoxStyle.OkOnly, "Check FTE entered")
                        Else
                            qgAcct.Rows(e.RowIndex).ErrorText = "The Dollar amount must be between -9999999999.99 to 9999999999.99"
                            MsgBox("The amount must be between -9999999999.99 to 9999999999.99", MsgBoxStyle.OkOnly, "Check amount entered")
                        End If
                    End Try
                End If
            End If
            ' The account status counts as Open when nothing is selected in qcbAcctStatus.
            Dim strValue As String = "Open"
            If qcbAcctStatus.SelectedIndex > -1 Then
                strValue = qcbAcctStatus.Items(qcbAcctStatus.SelectedIndex).ToString
            End If
            If e.Cancel = False Then
                ' Only an edit to the status column changes the lock state. The match uses
                ' Contains, so any row or account status text that includes Closed or Locked makes
                ' the amount, FTE, mode and description cells read-only; any other value unlocks
                ' them.
                If e.ColumnIndex = qgAcct.Columns("gACStatus").Index Then
                    If e.FormattedValue.ToString.Contains("Closed") Or e.FormattedValue.ToString.Contains("Locked") _
                        Or strValue.Contains("Locked") Or strValue.Contains("Closed") Then
                        qgAcct.Rows(e.RowIndex).Cells(qgAcct.Columns("gACAmount").Index).ReadOnly = True
                        qgAcct.Rows(e.RowIndex).Cells(qgAcct.Columns("gACAmountMode").Index).ReadOnly = True
                        qgAcct.Rows(e.RowIndex).Cells(qgAcct.Columns("gACFTE").Index).ReadOnly = True
                        qgAcct.Rows(e.RowIndex).Cells(qgAcct.Columns("gACFTEMode").Index).ReadOnly = True
                        qgAcct.Rows(e.RowIndex).Cells(qgAcct.Columns("gACDesc").Index).ReadOnly = True
                        qgAcct.Rows(e.RowIndex).Cells(qgAcct.Columns("gACDesc2").Index).ReadOnly = True
                    Else
                        qgAcct.Rows(e.RowIndex).Cells(qgAcct.Columns("gACAmount").Index).ReadOnly = False
                        qgAcct.Rows(e.RowIndex).Cells(qgAcct.Columns("gACAmountMode").Index).ReadOnly = False
                        qgAcct.Rows(e.RowIndex).Cells(qgAcct.Columns("gACFTE").Index).ReadOnly = False
                        qgAcct.Rows(e.RowIndex).Cells(qgAcct.Columns("gACFTEMode").Index).ReadOnly = False
                        qgAcct.Rows(e.RowIndex).Cells(qgAcct.Columns("gACDesc").Index).ReadOnly = False
                        qgAcct.Rows(e.RowIndex).Cells(qgAcct.Columns("gACDesc2").Index).ReadOnly = False
                    End If
                End If
            End If
            If e.Cancel = False Then
                ShowTotals()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Sets e.Cancel from the grid's Editable flag: True while the grid is editable and False
    ''' otherwise, so a bad value is handled differently in each mode.
    ''' </summary>
    Private Sub qgAcct_DataError(sender As Object, e As DataGridViewDataErrorEventArgs) Handles qgAcct.DataError
        If qgAcct.Editable = False Then
            e.Cancel = False
        Else
            e.Cancel = True
        End If
    End Sub

    ''' <summary>
    ''' Draws the 1-based row number in the row header after each row paints, 20 pixels right and 4
    ''' pixels down from the row's corner, so row index 0 shows 1. The Using block disposes the
    ''' brush after each row.
    ''' </summary>
    Private Sub qgAcct_RowPostPaint(sender As Object, e As DataGridViewRowPostPaintEventArgs) Handles qgAcct.RowPostPaint
        Using b As SolidBrush = New SolidBrush(qgAcct.RowHeadersDefaultCellStyle.ForeColor)
            e.Graphics.DrawString((e.RowIndex + 1).ToString(), e.InheritedRowStyle.Font, b, e.RowBounds.Location.X + 20, e.RowBounds.Location.Y + 4)
        End Using
    End Sub

    ''' <summary>
    ''' Both fields are reset to -1 on every cell entry. They hold a position only while the current
    ''' cell is an empty Desc cell; any other cell leaves them at -1.
    ''' </summary>
    Private Sub qgModels_CellEnter(sender As Object, e As DataGridViewCellEventArgs) Handles qgModels.CellEnter
        _CurrentModelRow = -1 : _CurrentModelCol = -1
        If e.ColumnIndex = qgModels.Columns("Desc").Index Then
            If qgModels.Rows(e.RowIndex).Cells(e.ColumnIndex).Value.ToString.Length < 1 Then
                _CurrentModelRow = e.RowIndex : _CurrentModelCol = e.ColumnIndex
            End If
        End If
    End Sub

#End Region

#Region "Combobox processing"
    ''' <summary>
    ''' _Force_TextChange lets code set the account text without wiping the form. A user edit clears
    ''' the loaded account data, disables the change button and menu item, blanks the totals and
    ''' account fields, and hides the grid until data is loaded again.
    ''' </summary>
    Private Sub qacAccount_TextChanged(sender As Object, e As EventArgs) Handles qacAccount.TextChanged
        If _Force_TextChange = False Then
            _AcctData.Clear()
            tsbChange.Enabled = False
            tsmChange.Enabled = False
            qtbAffectofChange.Text = ""
            qtbTotalAmount.Text = ""
            qtbTotalFTE.Text = ""
            qtbTotalUC.Text = ""
            qtbWorking.Text = ""
            qtbAcctDesc.Text = "" : qtbAcctPseudo.Text = "" : qtbAcctStateCode.Text = ""
            ' Setting the index raises qcbAcctStatus_SelectedIndexChanged, which does its work
            ' only when _ReadyToProcessData is true.
            qcbAcctStatus.SelectedIndex = 1
            qgAcct.Visible = False
        End If
    End Sub
    ''' <summary>
    ''' Recomputes edit rights whenever the account status changes. The grid is editable only in
    ''' Change mode, and only when the status text contains none of Lock, Delete or Closed. Each
    ''' row's cells are then locked or unlocked, and Refresh repaints the grid so the new read-only
    ''' state shows.
    ''' </summary>
    Private Sub qcbAcctStatus_SelectedIndexChanged(sender As Object, e As EventArgs) Handles qcbAcctStatus.SelectedIndexChanged
        If _ReadyToProcessData = True Then
            Dim strValue As String = "Open"
            If qcbAcctStatus.SelectedIndex > -1 Then
                strValue = qcbAcctStatus.Items(qcbAcctStatus.SelectedIndex).ToString
            End If
            If _AcctMode = Program_Modes.Change Then
                If strValue.Contains("Lock") Or strValue.Contains("Delete") Or strValue.Contains("Closed") Then
                    qgAcct.Editable = False
                Else
                    qgAcct.Editable = True
                End If
            Else
                qgAcct.Editable = False
            End If
            ' Rows are walked by index, including the new-row placeholder, which is skipped
            ' because it holds no status.
            For nx As Integer = 0 To qgAcct.RowCount - 1
                If Not qgAcct.Rows(nx).IsNewRow Then
                    ' This needs a status value on every row. A row without one throws here, since
                    ' there is no Try.
                    Dim datagridvalue As String = qgAcct.Rows(nx).Cells(qgAcct.Columns("gACStatus").Index).Value.ToString
                    Dim acctvalue As String = strValue
                    ' This test uses exact equality with Closed or Locked, whereas the status-cell
                    ' check in qgAcct_CellValidating uses Contains. A change to either should keep
                    ' both in mind.
                    If datagridvalue = "Closed" Or datagridvalue = "Locked" Or acctvalue = "Closed" Or acctvalue = "Locked" Then
                        qgAcct.Rows(nx).Cells(qgAcct.Columns("gACAmount").Index).ReadOnly = True
                        qgAcct.Rows(nx).Cells(qgAcct.Columns("gACAmountMode").Index).ReadOnly = True
                        qgAcct.Rows(nx).Cells(qgAcct.Columns("gACFTE").Index).ReadOnly = True
                        qgAcct.Rows(nx).Cells(qgAcct.Columns("gACFTEMode").Index).ReadOnly = True
                        qgAcct.Rows(nx).Cells(qgAcct.Columns("gACDesc").Index).ReadOnly = True
                        qgAcct.Rows(nx).Cells(qgAcct.Columns("gACDesc2").Index).ReadOnly = True
                    Else
                        qgAcct.Rows(nx).Cells(qgAcct.Columns("gACAmount").Index).ReadOnly = False
                        qgAcct.Rows(nx).Cells(qgAcct.Columns("gACAmountMode").Index).ReadOnly = False
                        qgAcct.Rows(nx).Cells(qgAcct.Columns("gACFTE").Index).ReadOnly = False
                        qgAcct.Rows(nx).Cells(qgAcct.Columns("gACFTEMode").Index).ReadOnly = False
                        qgAcct.Rows(nx).Cells(qgAcct.Columns("gACDesc").Index).ReadOnly = False
                        qgAcct.Rows(nx).Cells(qgAcct.Columns("gACDesc2").Index).ReadOnly = False
                    End If
                End If
            Next
            qgAcct.Refresh()
        End If
    End Sub

    ''' <summary>
    ''' Allows only digits, uppercase letters and backspace (code 8). Lowercase letters are folded
    ''' to uppercase by subtracting 32 from the character code, so q (113) becomes Q (81). Any other
    ''' key, such as a hyphen, is marked handled and never reaches the box.
    ''' </summary>
    Private Sub qtbAcctPseudo_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles qtbAcctPseudo.KeyPress
        If e.KeyChar >= "a" And e.KeyChar <= "z" Then
            e.KeyChar = Chr(Asc(e.KeyChar) - 32)
        ElseIf ((e.KeyChar < "0" Or e.KeyChar > "9") And (e.KeyChar < "A" Or e.KeyChar > "Z") And Asc(e.KeyChar) <> 8) Then
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Unless _Force_TextChange is set, a new model selection drops both the account data and the
    ''' quick data. It unbinds and hides the quick grid, blanks its totals, sets the line count to
    ''' 0, and then clears the account fields as qacAccount_TextChanged does. Exceptions in the
    ''' quick-grid reset are ignored so the rest still runs.
    ''' </summary>
    Private Sub qcbModel_SelectedIndexChanged(sender As Object, e As EventArgs) Handles qcbModel.SelectedIndexChanged
        If _Force_TextChange = False Then
            Try
                _AcctData.Clear()
                _QuickData.Clear()
                qgQuick.DataSource = Nothing
                qtbQuickAmtOrg.Text = ""
                qtbQuickAmtChg.Text = ""
                qtbQuickAmtNew.Text = ""
                qtbQuickFTEOrg.Text = ""
                qtbQuickFTEChg.Text = ""
                qtbQuickFTENew.Text = ""
                qtbLines.Text = "0"
                qgQuick.Editable = False
                qgQuick.Visible = False
            Catch ex As Exception
                'ignored intentionally
            End Try
            'change buttons back to locked status

            tsbChange.Enabled = False
            tsmChange.Enabled = False

            qtbAffectofChange.Text = ""
            qtbTotalAmount.Text = ""
            qtbTotalFTE.Text = ""
            qtbTotalUC.Text = ""
            qtbWorking.Text = ""
            qtbAcctDesc.Text = "" : qtbAcctPseudo.Text = "" : qtbAcctStateCode.Text = ""
            ' This also raises qcbAcctStatus_SelectedIndexChanged.
            qcbAcctStatus.SelectedIndex = 1
            qgAcct.Visible = False

        End If
        ' Called on every selection change, forced ones included, so the toolbar and status follow
        ' the model even when the fields are kept.
        SetMode_ToolBarandStatus()
    End Sub
#End Region

#Region "Misc edit routines"
    Private Sub mnuExit_Click(sender As Object, e As EventArgs) Handles mnuExit.Click
        Close()
    End Sub

    ''' <summary>
    ''' Copies the menu item's Checked state into booClearSettingsOnExit, so the flag matches what
    ''' the menu shows after each click.
    ''' </summary>
    Private Sub mnuClearSettings_Click(sender As Object, e As EventArgs) Handles mnuClearSettings.Click
        If mnuClearSettings.Checked Then
            booClearSettingsOnExit = True
        Else
            booClearSettingsOnExit = False
        End If
    End Sub

#End Region

    ''' <summary>
    ''' Sets the caption on every paint. If building it throws, the handler retries with UserDiName
    ''' in both positions; if that also throws, it uses UserDiNo with NO NAME. Whichever of the
    ''' three calls succeeds first sets the caption.
    ''' </summary>
    Private Sub frmMain_Paint(sender As Object, e As PaintEventArgs) Handles Me.Paint
        Try
            'Set the caption bar
            SetupFormCaption(Me, TELTANORGlobal.ApplicationFriendlyName, TELTANORClass.UserDiNo & " - " & TELTANORClass.UserDiName, "TELTANOR/OASIS")
        Catch ex As Exception
            Try
                SetupFormCaption(Me, TELTANORGlobal.ApplicationFriendlyName, TELTANORClass.UserDiName & " - " & TELTANORClass.UserDiName, "TELTANOR/OASIS")
            Catch ex2 As Exception
                SetupFormCaption(Me, TELTANORGlobal.ApplicationFriendlyName, TELTANORClass.UserDiNo & " - " & "NO NAME", "TELTANOR/OASIS")
            End Try
        End Try
    End Sub
End Class
