' Handlers for the main form's tab controls and for the cell display of its import and quick-entry
' grids. The outer tab handler refuses to leave a maintenance tab that is not in Inspect mode.
' When the change is allowed, it prepares the tab being entered: grid header text, district and
' year lists drawn from a security entry, and that tab's saved status message. For the benefit
' mapping tab it also starts any search its sub-tab still needs. The inner tab handlers refresh
' the toolbar, and the grid handlers show zero and null amounts as blank text.
Imports System.Data.SqlClient
Imports TELTANORSystem.TELTANORNetBase
Imports TELTANORSystem.GUI.Controls

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form
    Implements ITerminator
#Region "Class Wide Variables"
#End Region

#Region "Controls"
#End Region

#Region "Tab Index Changes"
    ''' <summary>
    ''' Every exit from one tab to another passes through here, so this is the one place that keeps
    ''' unsaved work from being left behind. Cancelling e stops the switch, and lastTab then keeps
    ''' pointing at the tab the user is still on.
    ''' </summary>
    Private Sub TabcApp_Selecting(ByVal sender As Object, ByVal e As System.Windows.Forms.TabControlCancelEventArgs) Handles TabcApp.Selecting
        ' Static, so the index of the tab last entered survives between calls. It starts at 0, so
        ' on the first switch the page at index 0 is treated as the one being left.
        Static lastTab As Integer = 0
        'Do not allow the user to select a disabled tab
        If Not e.TabPage.Enabled Then
            e.Cancel = True
            Exit Sub
        End If
        'Clear the messages at the bottom of the screen when leaving a tab.
        EntryPoint._mainForm.DisplayStatus("") 'this clears the statustool strip messages.
        ' Each case checks the edit mode of the tab being left. For example, with lastTab on
        ' tabpAcct and _AcctMode in a non-Inspect mode, clicking tabpQuick shows the message,
        ' cancels, and exits before lastTab is updated.
        Try
            Select Case TabcApp.TabPages(lastTab).Name
                Case "tabpBudgetAction"
                    If _BudgetActionMode <> Program_Modes.Inspect Then
                        MsgBox("You have not saved the changes to this tab. Before going to another tab, press F9 to save your changes to this tab, or else press CTRL+F5 to return to Inspect mode and abandon your changes", MsgBoxStyle.Information, "Unable to change tabs in update mode")
                        e.Cancel = True
                        Exit Sub
                    End If
                Case "tabpAcct"
                    If _AcctMode <> Program_Modes.Inspect Then
                        MsgBox("You have not saved the changes to this tab. Before going to another tab, press F9 to save your changes to this tab, or else press CTRL+F5 to return to Inspect mode and abandon your changes", MsgBoxStyle.Information, "Unable to change tabs in update mode")
                        e.Cancel = True
                        Exit Sub
                    End If
                Case "tabpQuick"
                    If _QuickMode <> Program_Modes.Inspect Then
                        MsgBox("You have not saved the changes to this tab. Before going to another tab, press F9 to save your changes to this tab, or else press CTRL+F5 to return to Inspect mode and abandon your changes", MsgBoxStyle.Information, "Unable to change tabs in update mode")
                        e.Cancel = True
                        Exit Sub
                    End If
                Case "tabpModel"
                    If _ModelMaintMode <> Program_Modes.Inspect Then
                        MsgBox("You have not saved the changes to this tab. Before going to another tab, press F9 to save your changes to this tab, or else press CTRL+F5 to return to Inspect mode and abandon your changes", MsgBoxStyle.Information, "Unable to change tabs in update mode")
                        e.Cancel = True
                        Exit Sub
                    End If
                Case "tabpImport"
                    If _ImportMode <> Program_Modes.Inspect Then
                        MsgBox("You have not saved the changes to this tab. Before going to another tab, press F9 to save your changes to this tab, or else press CTRL+F5 to return to Inspect mode and abandon your changes", MsgBoxStyle.Information, "Unable to change tabs in update mode")
                        e.Cancel = True
                        Exit Sub
                    End If

            End Select

            ' While Selecting runs, SelectedIndex already points at e.TabPage. So this block sets up
            ' the tab being entered (its grid header, and the district and year lists by its own
            ' security entry), and the next block restores its status and searches.
            Select Case TabcApp.TabPages(TabcApp.SelectedIndex).Name
                Case "tabpBudgetAction"
                    If Not TeltanorAccountClass0.AcctTitle Is Nothing Then
                        qgBudgetAction.Columns("gBAAcct").HeaderText = TeltanorAccountClass0.AcctTitle.ToString()
                    End If
                    _BudgetActionStatusText = _SSManager.getStatusMessage()
                    ' Character index 1 of the security entry goes to ReturnDistricts, and
                    ' character index 2 goes to ReturnYears. The other budget tabs read BDE001,
                    ' while the model tab reads BDE003.
                    ReturnDistricts(qcbDistrict, EntryPoint._SecuritySettings("BDE001").Substring(1, 1).ToString(), TELTANORClass.UserDiNo)
                    ReturnYears(qcbYear, EntryPoint._SecuritySettings("BDE001").Substring(2, 1).ToString(), "BDE001", qcbYear.Text)
                Case "tabpImport"
                    _ImportStatusText = _SSManager.getStatusMessage()
                    ReturnDistricts(qcbDistrict, EntryPoint._SecuritySettings("BDE001").Substring(1, 1).ToString(), TELTANORClass.UserDiNo)
                    ReturnYears(qcbYear, EntryPoint._SecuritySettings("BDE001").Substring(2, 1).ToString(), "BDE001", qcbYear.Text)
                Case "tabpAcct"
                    _AcctStatusText = _SSManager.getStatusMessage()
                    ReturnDistricts(qcbDistrict, EntryPoint._SecuritySettings("BDE001").Substring(1, 1).ToString(), TELTANORClass.UserDiNo)
                    ReturnYears(qcbYear, EntryPoint._SecuritySettings("BDE001").Substring(2, 1).ToString(), "BDE001", qcbYear.Text)
                Case "tabpQuick"
                    _QuickStatusText = _SSManager.getStatusMessage()
                    ReturnDistricts(qcbDistrict, EntryPoint._SecuritySettings("BDE001").Substring(1, 1).ToString(), TELTANORClass.UserDiNo)
                    ReturnYears(qcbYear, EntryPoint._SecuritySettings("BDE001").Substring(2, 1).ToString(), "BDE001", qcbYear.Text)
                Case "tabpModel"
                    _ModelStatusText = _SSManager.getStatusMessage()
                    ReturnDistricts(qcbDistrict, EntryPoint._SecuritySettings("BDE003").Substring(1, 1).ToString(), TELTANORClass.UserDiNo)
                    ReturnYears(qcbYear, EntryPoint._SecuritySettings("BDE003").Substring(2, 1).ToString(), "BDE003", qcbYear.Text)
                Case "tabpBenefitMapping"
                    ' The status text is kept per benefit sub-tab, chosen by whichever inner page
                    ' is currently selected.
                    Select Case tabcBenefitMapping.TabPages(tabcBenefitMapping.SelectedIndex).Name
                        Case "tabpBenefitAcctclassToColumn" 'the first tab in tabc
                            If Not TeltanorAccountClass0.AcctTitle Is Nothing Then
                                qgBenefitAcctclassToColumn.Columns("gBenAtoCAcctclass").HeaderText = TeltanorAccountClass0.AcctTitle.ToString()
                            End If
                            _BenefitAcctclassToColumnStatusText = _SSManager.getStatusMessage()
                        Case "tabpBenefitAmountToRow"
                            _BenefitAmountToRowStatusText = _SSManager.getStatusMessage()
                        Case "tabpBenefitObjectToRow"
                            _BenefitObjectToRowStatusText = _SSManager.getStatusMessage()
                    End Select
                    ReturnDistricts(qcbDistrict, EntryPoint._SecuritySettings("BDE011").Substring(1, 1).ToString(), TELTANORClass.UserDiNo)
                    ' BDE011 is not passed to ReturnYears directly: an "L" at index 2 becomes "C",
                    ' and any other character becomes "A".
                    ReturnYears(qcbYear, IIf(EntryPoint._SecuritySettings("BDE011").Substring(2, 1).ToString() = "L", "C", "A"), "BDE011", qcbYear.Text)
            End Select

            ' Restores the status message last saved for the tab being entered. DisplayStatus("")
            ' above has already cleared any text left by the tab being left.
            Select Case e.TabPage.Name
                Case "tabpBudgetAction"
                    EntryPoint._mainForm.DisplayStatus(_BudgetActionStatusText)
                Case "tabpImport"
                    EntryPoint._mainForm.DisplayStatus(_ImportStatusText)
                Case "tabpAcct"
                    EntryPoint._mainForm.DisplayStatus(_AcctStatusText)
                Case "tabpQuick"
                    EntryPoint._mainForm.DisplayStatus(_QuickStatusText)
                Case "tabpModel"
                    EntryPoint._mainForm.DisplayStatus(_ModelStatusText)
                Case "tabpBenefitMapping"
                    Select Case tabcBenefitMapping.TabPages(tabcBenefitMapping.SelectedIndex).Name
                        Case "tabpBenefitAcctclassToColumn" 'the first tab in tabc
                            EntryPoint._mainForm.DisplayStatus(_BenefitAcctclassToColumnStatusText)
                        Case "tabpBenefitAmountToRow"
                            EntryPoint._mainForm.DisplayStatus(_BenefitAmountToRowStatusText)
                        Case "tabpBenefitObjectToRow"
                            EntryPoint._mainForm.DisplayStatus(_BenefitObjectToRowStatusText)
                    End Select

            End Select
            'If tab selected is benefit tab and has not been populated, then invoke a search so that it does have a table to display
            If e.TabPage.Name = "tabpBenefitMapping" Then
                Select Case tabcBenefitMapping.TabPages(tabcBenefitMapping.SelectedIndex).Name
                    Case "tabpBenefitAcctclassToColumn" 'the first tab in tabc
                        ' On the first sub-tab, the object-to-row search runs before the account
                        ' class search whenever its ready flag is false. Each search is started
                        ' only while its ready flag is false, so returning to a tab that is
                        ' already loaded does not query again.
                        If Not _BenefitObjectToRowReady Then InvokeBenefitObjectToRowSearch()
                        If Not _BenefitAcctclassToColumnReady Then InvokeBenefitAcctclassToColumnSearch()
                    Case "tabpBenefitAmountToRow"
                        If Not _BenefitAmountToRowReady Then InvokeBenefitAmountToRowSearch()
                    Case "tabpBenefitObjectToRow"
                        If Not _BenefitObjectToRowReady Then InvokeBenefitObjectToRowSearch()
                End Select
                ' The limitation notice appears only when no other status message is showing and
                ' BDE011 has "L" at index 2. It includes the trimmed BDE011 entry.
                If EntryPoint._mainForm._SSManager.getStatusMessage.Length < 1 And EntryPoint._SecuritySettings("BDE011").Substring(2, 1).ToString() = "L" Then
                    EntryPoint._mainForm.DisplayStatus("Benefit Year selection limited by BDE011 Usersec entry.  BDE011:" + EntryPoint._SecuritySettings("BDE011").Trim)
                End If
            End If
        Catch ex As Exception

        End Try
        ' Reached only when the switch was not cancelled. It also runs after an exception, because
        ' the empty Catch discards the exception and execution falls through to here.
        lastTab = e.TabPageIndex
    End Sub

    ''' <summary>
    ''' Quick totals are recalculated only when the quick grid has rows, but the toolbar and status
    ''' are refreshed on every inner tab change.
    ''' </summary>
    Private Sub tabcBudgets_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles tabcBudgets.SelectedIndexChanged
        If qgQuick.Rows.Count > 0 Then
            ShowQuickTotals()
        Else
        End If
        SetMode_ToolBarandStatus()
    End Sub

    ''' <summary>
    ''' Blocks selecting a disabled page in the budgets tab control. Unlike the outer handler, it
    ''' applies no mode check.
    ''' </summary>
    Private Sub tabcBudgets_Selecting(ByVal sender As Object, ByVal e As System.Windows.Forms.TabControlCancelEventArgs) Handles tabcBudgets.Selecting
        'Do not allow the user to select a disabled tab
        If Not e.TabPage.Enabled Then
            e.Cancel = True
            Exit Sub
        End If
    End Sub

    ''' <summary>
    ''' Refreshes the toolbar and status to match the newly shown budget action page.
    ''' </summary>
    Private Sub tabcBudgetAction_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TabcBudgetAction.SelectedIndexChanged
        SetMode_ToolBarandStatus()
    End Sub

    ''' <summary>
    ''' Besides disabled pages, blocks any inner page change while budget action is in Change mode.
    ''' Other non-Inspect modes are not blocked here.
    ''' </summary>
    Private Sub tabcBudgetAction_Selecting(ByVal sender As Object, ByVal e As System.Windows.Forms.TabControlCancelEventArgs) Handles TabcBudgetAction.Selecting
        'Do not allow the user to select a disabled tab
        If Not e.TabPage.Enabled Or _BudgetActionMode = Program_Modes.Change Then
            e.Cancel = True
            Exit Sub
        End If
    End Sub
#End Region

#Region "Import"
    ''' <summary>
    ''' Paints a 1-based row number into each row header after the row is drawn. Row index 0 shows
    ''' "1", placed 20 pixels right and 4 pixels down from the row's top-left corner, in the
    ''' header's fore color.
    ''' </summary>
    Private Sub qgImport_RowPostPaint(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowPostPaintEventArgs) Handles qgImport.RowPostPaint
        Using bBrush As SolidBrush = New SolidBrush(qgImport.RowHeadersDefaultCellStyle.ForeColor)
            e.Graphics.DrawString((e.RowIndex + 1).ToString(), e.InheritedRowStyle.Font, bBrush, e.RowBounds.Location.X + 20, e.RowBounds.Location.Y + 4)
        End Using
    End Sub

    ''' <summary>
    ''' Only the amount and FTE columns are reformatted. Both DBNull and a zero value display as an
    ''' empty string, so blank and zero look the same in the grid.
    ''' </summary>
    Private Sub qgimport_CellFormatting(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellFormattingEventArgs) Handles qgImport.CellFormatting
        Try
            ' The column indexes are looked up by name on every call, so renaming gImpAmount or
            ' gImpFTE in the designer makes Columns() return Nothing and throw. The Catch then
            ' blanks the cell.
            If (e.ColumnIndex = qgImport.Columns("gImpAmount").Index) Or (e.ColumnIndex = qgImport.Columns("gImpFTE").Index) Then
                If e.Value Is DBNull.Value Then
                    e.Value = ""
                ElseIf CDbl(e.Value) <> 0 Then
                    If e.ColumnIndex = qgImport.Columns("gImpFTE").Index Then
                        ' FTE keeps four decimals with no grouping, so 1.5 displays as "1.5000".
                        e.Value = String.Format("{0:##0.0000}", Val(e.Value))
                        e.FormattingApplied = True
                    Else
                        ' Amounts get thousands separators and two decimals, so 1234567.8 displays
                        ' as "1,234,567.80".
                        e.Value = String.Format("{0:##,###,###,###,##0.00}", Val(e.Value))
                        e.FormattingApplied = True
                    End If
                Else : e.Value = ""
                End If
            End If
        Catch ex As Exception
            ' Any value that CDbl cannot convert, or any other failure in this handler, is shown
            ' as blank instead of raising an error from formatting.
            e.Value = ""
        End Try
    End Sub

    Private Sub qgimport_CellLeave(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles qgImport.CellLeave
    End Sub
#End Region '****************************IMPORT

#Region "Quick Entry"
    ''' <summary>
    ''' Jumps from an account cell in the quick grid to account maintenance for that account. This
    ''' is allowed only when both the quick tab and the account tab are in Inspect mode.
    ''' </summary>
    Private Sub qgQuick_CellContentDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles qgQuick.CellContentDoubleClick
        If _QuickMode <> Program_Modes.Inspect Then
            MsgBox("Please save or cancel changes before changing to Account Maintenance", MsgBoxStyle.Information, "Switch to Account Maintenance")
            Exit Sub
        End If
        ' A RowIndex of -1 is the column header, so header double-clicks are ignored.
        If e.RowIndex > -1 Then
            If e.ColumnIndex = qgQuick.Columns("QEAccount").Index Then
                If _AcctMode = Program_Modes.Inspect Then
                    ' Changing SelectedTab raises TabcApp_Selecting. That handler's save check
                    ' passes here, because the quick tab was already confirmed to be in Inspect
                    ' mode.
                    TabcApp.SelectedTab = TabcApp.TabPages("tabpAcct")
                    ' Lets the tab switch and its Selecting work finish before the account box is
                    ' filled and searched.
                    Application.DoEvents()
                    ' Takes the account from the grid's current cell rather than from e, relying
                    ' on the double-clicked cell having become current.
                    qacAccount.FormattedText = qgQuick.CurrentCell.Value.ToString
                    InvokeAcctSearch()
                    qgAcct.Focus()
                Else
                    MsgBox("Unable to show this account because account maintenance is in change mode.", MsgBoxStyle.Information, "Show Account")
                    Exit Sub
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Uses the same blank-for-null-or-zero rule as the import grid, applied to both the old and
    ''' new amount and FTE columns. This handler has no Try, so a value CDbl cannot convert is not
    ''' caught here.
    ''' </summary>
    Private Sub qgQuick_CellFormatting(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellFormattingEventArgs) Handles qgQuick.CellFormatting
        If (e.ColumnIndex = qgQuick.Columns("QEAmount").Index) Or (e.ColumnIndex = qgQuick.Columns("QEFTE").Index) Or (e.ColumnIndex = qgQuick.Columns("QEAmountNew").Index) Or (e.ColumnIndex = qgQuick.Columns("QEFTENew").Index) Then
            If e.Value Is DBNull.Value Then
                e.Value = ""
            ElseIf CDbl(e.Value) <> 0 Then
                ' QEFTE and QEFTENew get four decimals. QEAmount and QEAmountNew take the Else
                ' branch and get the grouped two-decimal format.
                If e.ColumnIndex = qgQuick.Columns("QEFTE").Index Or e.ColumnIndex = qgQuick.Columns("QEFTENew").Index Then
                    e.Value = String.Format("{0:##0.0000}", Val(e.Value))
                    e.FormattingApplied = True
                Else
                    e.Value = String.Format("{0:##,###,###,###,##0.00}", Val(e.Value))
                    e.FormattingApplied = True
                End If
            Else : e.Value = ""
            End If
        End If
    End Sub
#End Region '************************QUICK TAB

End Class
