' Event handlers for the main form's quick grid and totals panel. They select all text when
' certain text boxes gain focus, sort the account column, switch the totals panel between plain
' amounts and income/expense/custom (or difference) ranges, limit range-box input, scroll the grid
' by wheel notches, keep a minimum window size and send help requests. Sorting depends on the form
' fields _CustomSortNormal, _CustomSortChanged, _QuickData and _FieldNames. Most totals-related
' handlers change labels or range values and then call ShowQuickTotals, usually only when the grid
' has rows.
Imports System.ComponentModel
Imports System.Drawing.Printing
Imports DALRANO.GridView
Imports TELTANORSystem.TELTANORNetBase
Imports TELTANORSystem.DB.DBQuery
Imports TELTANORSystem.Common
Imports TELTANORSystem.TextFileLib
Partial Public Class frmMain
    Inherits System.Windows.Forms.Form
    Implements ITerminator
#Region "Constants"
    Private Enum Program_Modes
        Inspect = 0  'default
        Change = 1  'change data mode
        Add = 2 'add data mode
        Delete = 3  ' delete data mode
        Search = 4  'search data mode
        Check = 5 ' check data mode
    End Enum
#End Region
#Region "Private Data"
#End Region
    Private Enum Acct_Search_Mode As Integer
        Acct_Only = 0
        Both_Acct_Detail = 1
    End Enum
    Private Enum Model_Search_Result_Type As Integer
        Maint = 0
        QuickComboList = 1
        AcctComboList = 2
        ImportComboList = 3
        BudgetActionComboList = 4
    End Enum
    ''' <summary>
    ''' Selects the whole text so typing replaces it. A sender that is not a TELTANORTextBox makes
    ''' the cast throw, and the empty Catch turns the handler into a no-op.
    ''' </summary>
    Private Sub Process_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles qtbAcctActualsModel.GotFocus, qtbAcctActuals.GotFocus, qtbAcctPseudo.GotFocus, qtbAcctStateCode.GotFocus, qtbAcctDesc.GotFocus, qtbImpDetailDesc.GotFocus,
                                                                                              qtbBADesc.GotFocus, qtbBAMainDesc.GotFocus, qtbBAAmount.GotFocus
        Try
            With CType(sender, TELTANORSystem.GUI.Controls.TELTANORTextBox)
                .SelectionStart = 0
                .SelectionLength = .Text.Length
            End With
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Only the QEAccount header starts the custom account sort. Clicks on other headers do nothing
    ''' in this handler.
    ''' </summary>
    Private Sub qgQuick_ColumnHeaderMouseClick(sender As Object, e As DataGridViewCellMouseEventArgs) Handles qgQuick.ColumnHeaderMouseClick
        If qgQuick.Columns(e.ColumnIndex).Name = "QEAccount" Then
            SortAcctColumn()
        End If
    End Sub
    ''' <summary>
    ''' Flips the sort direction: ascending becomes descending, and any other grid state (unsorted
    ''' or descending) becomes ascending. With ForceAsc set, the result is always ascending. The
    ''' grid is sorted either directly on QEAccount or on the QEAccountSort key column. That key is
    ''' rebuilt first through ResetAcctSort when _CustomSortChanged is set.
    ''' </summary>
    Private Sub SortAcctColumn(Optional ForceAsc As Boolean = False)
        If qgQuick.RowCount >= 1 Then
            Dim ColumnNumber As Integer = qgQuick.ColIndex

            Const ColumnName As String = "QEAccountSort"
            Dim NewGridCol As DataGridViewColumn
            Dim SortDirection As ListSortDirection
            Try
                ' A negative current column index is clamped to 0 so the Columns lookup below
                ' finds a column; the glyph then goes on the first column.
                If ColumnNumber < 0 Then ColumnNumber = 0
            Catch ex As Exception
                'do not raise exception
            End Try

            Cursor = Cursors.WaitCursor
            NewGridCol = qgQuick.Columns(ColumnNumber)

            If qgQuick.SortOrder = SortOrder.Ascending And ForceAsc = False Then
                SortDirection = ListSortDirection.Descending
                NewGridCol.HeaderCell.SortGlyphDirection = SortOrder.Descending
            Else
                SortDirection = ListSortDirection.Ascending
                NewGridCol.HeaderCell.SortGlyphDirection = SortOrder.Ascending
            End If

            ' In normal mode the account text is sorted as is. Otherwise the precomputed
            ' QEAccountSort values decide the order.
            If _CustomSortNormal Then
                qgQuick.Sort(qgQuick.Columns("QEAccount"), SortDirection)
            Else
                If _CustomSortChanged Then
                    _QuickData.ResetAcctSort(_FieldNames)
                End If
                qgQuick.Sort(qgQuick.Columns(ColumnName), SortDirection)
            End If
            ' ListSortDirection (Ascending=0, Descending=1) plus one gives SortOrder (Ascending=1,
            ' Descending=2); for example, Descending 1 + 1 = SortOrder.Descending. The glyph is
            ' set again after Sort so the current column shows the direction actually applied.
            NewGridCol.HeaderCell.SortGlyphDirection = CType(SortDirection + 1, SortOrder)
            Cursor = Cursors.Default
        End If
    End Sub
    ''' <summary>
    ''' Totals are recomputed before the labels change. In amount mode the difference box is cleared
    ''' and disabled. In range mode it is enabled but reset to unchecked; if it was checked, this
    ''' fires qcbShowDif_CheckedChanged and the totals are recomputed a second time.
    ''' </summary>
    Private Sub rbAmt_CheckedChanged(sender As Object, e As EventArgs) Handles rbAmt.CheckedChanged
        ShowQuickTotals()
        If rbAmt.Checked Then
            qtbQuickAmtNew.BackColor = Color.White
            lblRev.Visible = False
            lblAmounts.Visible = True
            qcbShowDif.Checked = False
            qcbShowDif.Enabled = False
            ToolTip1.SetToolTip(qtbQuickAmtOrg, "This is the 'original' total amount")
            ToolTip1.SetToolTip(qtbQuickAmtChg, "This is the total 'Changes'")
            ToolTip1.SetToolTip(qtbQuickAmtNew, "This is the 'new' total amount")
        Else
            qtbQuickAmtNew.BackColor = Color.White
            qcbShowDif.Enabled = True
            qcbShowDif.Checked = False
            lblRev.Visible = True
            lblAmounts.Visible = False
            ToolTip1.SetToolTip(qtbQuickAmtOrg, "Object total by Income Range")
            ToolTip1.SetToolTip(qtbQuickAmtChg, "Object total by Expense Range")
            ToolTip1.SetToolTip(qtbQuickAmtNew, "Object total by Custom Range")
        End If
    End Sub
    Private Sub qtbCustomEnd_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles qtbCustomEnd.LostFocus
        ' Val reads only a leading number, so text that does not start with digits counts as 0.
        ' Start "500" with end "100" shows the message and skips the recalculation.
        If Val(qtbCustomStart.Text) > Val(qtbCustomEnd.Text) Then
            MsgBox("Custom Object Range Start Value should be less than or equal to the End Value", MsgBoxStyle.Information,
                   "Setup Object Totals by Range")
        Else
            If qgQuick.Rows.Count > 0 Then ShowQuickTotals()
        End If
    End Sub

    ''' <summary>
    ''' The start box recomputes without checking the order; the start/end check happens only when
    ''' the end box loses focus.
    ''' </summary>
    Private Sub qtbCustomStart_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles qtbCustomStart.LostFocus
        If qgQuick.Rows.Count > 0 Then ShowQuickTotals()
    End Sub
    Private Sub tsmSetSort_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsmSetSort.Click
        cmdSetUpAccountSort()
    End Sub
    ''' <summary>
    ''' Enforces a minimum size of 956 by 726 by snapping the form back whenever a resize goes below
    ''' it.
    ''' </summary>
    Private Sub frmMain_Resize1(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        If Me.Height < 726 Then Me.Height = 726
        If Me.Width < 956 Then Me.Width = 956
    End Sub
    Private Sub RangeBoxLostFocus(sender As Object, e As EventArgs) Handles qtbFrom0.LostFocus, qtbFrom1.LostFocus, qtbFrom2.LostFocus, qtbFrom3.LostFocus, qtbFrom4.LostFocus, qtbFrom5.LostFocus, qtbFrom6.LostFocus, qtbFrom7.LostFocus, qtbFrom8.LostFocus,
           qtbFrom9.LostFocus, qtbFrom10.LostFocus, qtbFrom11.LostFocus, qtbTo0.LostFocus, qtbTo1.LostFocus, qtbTo2.LostFocus, qtbTo3.LostFocus, qtbTo4.LostFocus, qtbTo5.LostFocus, qtbTo6.LostFocus, qtbTo7.LostFocus, qtbTo8.LostFocus, qtbTo9.LostFocus,
           qtbTo10.LostFocus, qtbTo11.LostFocus
        ' Uppercasing here is what lets RangeBoxKeyPress accept lower-case letters.
        With CType(sender, TELTANORSystem.GUI.Controls.TELTANORTextBox)
            .Text = .Text.ToUpper
        End With
    End Sub

    Private Sub RangeBoxKeyPress(sender As Object, e As KeyPressEventArgs) Handles qtbFrom0.KeyPress, qtbFrom1.KeyPress, qtbFrom2.KeyPress, qtbFrom3.KeyPress, qtbFrom4.KeyPress, qtbFrom5.KeyPress, qtbFrom6.KeyPress, qtbFrom7.KeyPress, qtbFrom8.KeyPress,
           qtbFrom9.KeyPress, qtbFrom10.KeyPress, qtbFrom11.KeyPress, qtbTo0.KeyPress, qtbTo1.KeyPress, qtbTo2.KeyPress, qtbTo3.KeyPress, qtbTo4.KeyPress, qtbTo5.KeyPress, qtbTo6.KeyPress, qtbTo7.KeyPress, qtbTo8.KeyPress, qtbTo9.KeyPress, qtbTo10.KeyPress,
           qtbTo11.KeyPress
        ' Only ASCII letters, digits and backspace are accepted; setting Handled swallows any other key.
        ' Lower case is allowed because the text is uppercased when the box loses focus.
        If e.KeyChar <> ControlChars.Back AndAlso "ABCDEFGHIJKLMNOPQRSTUVWXYZabcdefghijklmnopqrstuvwxyz0123456789".IndexOf(e.KeyChar) = -1 Then e.Handled = True
    End Sub

    ''' <summary>
    ''' The help handlers differ only in the request kind and in whether ProductName is passed as
    ''' the third argument.
    ''' </summary>
    Private Sub ShowProgramsSecurityToolStripMenuItem_Click(sender As Object, e As EventArgs)
        TELTANORClass.HelpAddRequest("Usersec", "", ProductName, "")
    End Sub

    Private Sub AllToolStripMenuItem_Click(sender As Object, e As EventArgs)
        TELTANORClass.HelpAddRequest("Video", "", "", "")
    End Sub

    Private Sub BudgetDevelopmentOnlyToolStripMenuItem_Click(sender As Object, e As EventArgs)
        TELTANORClass.HelpAddRequest("Video", "", ProductName, "")
    End Sub

    ''' <summary>
    ''' Scrolls the grid by the system's lines-per-notch setting, counted in rows. Only a delta of
    ''' exactly one notch up or down is handled; other deltas fall through with no scroll. Example:
    ''' first displayed row 10, 3 lines per notch, one notch down gives row 13, capped at RowCount -
    ''' 1.
    ''' </summary>
    Private Sub qgQuick_MouseWheel(sender As Object, e As MouseEventArgs) Handles qgQuick.MouseWheel
        Dim thisFDSRI As Integer = qgQuick.FirstDisplayedScrollingRowIndex
        Dim scrollLines As Integer = SystemInformation.MouseWheelScrollLines

        ' The empty-grid exit comes before any assignment because setting
        ' FirstDisplayedScrollingRowIndex needs an existing row.
        If qgQuick.RowCount = 0 Then Exit Sub
        Select Case e.Delta
            Case SystemInformation.MouseWheelScrollDelta * -1
                qgQuick.FirstDisplayedScrollingRowIndex = Math.Min(qgQuick.RowCount - 1, thisFDSRI + scrollLines)
            Case SystemInformation.MouseWheelScrollDelta
                qgQuick.FirstDisplayedScrollingRowIndex = Math.Max(0, thisFDSRI - scrollLines)
        End Select
    End Sub

    ''' <summary>
    ''' Switches the third totals slot between the custom range and the income-minus-expense
    ''' difference, marking the difference mode in lime. Totals are recomputed only when the grid
    ''' has rows.
    ''' </summary>
    Private Sub qcbShowDif_CheckedChanged(sender As Object, e As EventArgs) Handles qcbShowDif.CheckedChanged
        If qcbShowDif.Checked Then
            qtbQuickAmtNew.BackColor = Color.Lime
            rbExp.Text = "Inc/Exp/Diff."
            lblRev.Text = "Income/Expense/DIFF:"
            lblRev.BackColor = Color.Lime
            ToolTip1.SetToolTip(qtbQuickAmtNew, "Custom shows the difference between Income and Expense")
        Else
            lblRev.BackColor = Color.Transparent
            lblRev.Text = "Income/Expense/Cust.:"
            qtbQuickAmtNew.BackColor = Color.White
            ToolTip1.SetToolTip(qtbQuickAmtNew, "Object total by Custom Range")
            rbExp.Text = "Inc/Exp/Cust."
        End If
        If qgQuick.Rows.Count > 0 Then ShowQuickTotals()
    End Sub
End Class
