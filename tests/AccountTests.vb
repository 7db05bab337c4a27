Imports DALRANO

''' <summary>The Account Maintenance tab: search, add, change and delete lines, unit cost, save, delete across models.</summary>
Public Class AccountTests

    ''' <summary>
    ''' Every test here starts from this point: the program runs with the BUDGET argument, switches
    ''' to the account tab and searches acct, so the grid and totals already show that account.
    ''' prepare gets the data folder before the program reads it, which lets
    ''' AuditDateHeaderSortsTheLines rewrite budget.txt. culture runs the program under another
    ''' culture.
    ''' </summary>
    Private Shared Function Open(ByVal acct As String, Optional ByVal prepare As Action(Of String) = Nothing, Optional ByVal culture As String = Nothing) As ProgramHarness
        Dim p As New ProgramHarness("BUDGET", prepare, culture)
        p.Form.TabcApp.SelectedTab = p.Form.tabpAcct
        ' Pump runs the messages queued by the tab change before the account box is filled and
        ' searched.
        p.Pump()
        p.Form.qacAccount.Text = acct
        p.Click(p.Form.tsmSearch)
        Return p
    End Function

    ''' <summary>Types text into a cell of the account grid and leaves it for another cell of the row.</summary>
    Private Shared Sub Type(ByVal p As ProgramHarness, ByVal row As Integer, ByVal col As String, ByVal text As String)
        Dim g = p.Form.qgAcct
        g.CurrentCell = g.Rows(row).Cells(col)
        ' BeginEdit(True) puts the cell into edit mode so that EditingControl exists; outside edit
        ' mode that property is Nothing.
        g.BeginEdit(True)
        g.EditingControl.Text = text
        ' Moving the current cell to another cell of the same row ends the edit, so the grid
        ' commits the text and the program's cell validation runs as when a user tabs away.
        ' Callers never type into gACDesc2 itself, because then the current cell would not move.
        g.CurrentCell = g.Rows(row).Cells("gACDesc2")
        p.Pump()
    End Sub

    Private Shared Function Cell(ByVal p As ProgramHarness, ByVal row As Integer, ByVal col As String) As String
        ' Convert.ToString gives an empty string for Nothing or DBNull, so empty cells compare as
        ' empty text instead of throwing.
        Return Convert.ToString(p.Form.qgAcct.Rows(row).Cells(col).Value)
    End Function

    Private Shared Function BudgetLines(ByVal p As ProgramHarness, ByVal key As String) As String()
        ' This is a prefix match, so a key such as 012600101101000002 picks one account's lines
        ' under that prefix only. Lines with the same account digits under 012601 or 012500 are
        ' left out. The file is read fresh on each call, so it shows what the program last wrote.
        Return File.ReadAllLines(Path.Combine(p.DataFolder, "budget.txt")).Where(Function(l) l.StartsWith(key)).ToArray
    End Function

    <Fact>
    Public Sub SearchByPseudoCodeShowsAccountLinesAndTotals()
        Using p = Open("TCHHIGH")
            Dim f = p.Form
            ' TCHHIGH is a pseudo code, and the search resolves it to the full account number
            ' asserted here.
            Assert.Equal("10-110-100-0002", f.qacAccount.Text)
            Assert.Equal("Teacher salaries high school", f.qtbAcctDesc.Text.Trim)
            Assert.Equal("10-100", f.qtbAcctStateCode.Text.Trim)
            Assert.Equal("TCHHIGH", f.qtbAcctPseudo.Text.Trim)
            Assert.Equal("Open", f.qcbAcctStatus.Text)
            ' Rows also counts the grid's new-row placeholder, so that row is filtered out; two
            ' real lines remain, and row 1 is the Adjustment line.
            Assert.Equal(2, f.qgAcct.Rows.Cast(Of DataGridViewRow).Count(Function(r) Not r.IsNewRow))
            Assert.Equal("Adjustment", Cell(p, 1, "gACDesc").Trim)
            ' Expected texts go through Format so they match the culture's currency and number
            ' style. Unit cost is amount over FTE: 30000 / 5.5 = 5454.5455 at four places. Working
            ' equals the total, and the effect of change is zero because nothing has been edited.
            Assert.Equal(Format(30000D, "C2"), f.qtbTotalAmount.Text)
            Assert.Equal(Format(5.5D, "N4"), f.qtbTotalFTE.Text)
            Assert.Equal(Format(30000D / 5.5D, "C4"), f.qtbTotalUC.Text)
            Assert.Equal(Format(30000D, "C2"), f.qtbWorking.Text)
            Assert.Equal(Format(0D, "C2"), f.qtbAffectofChange.Text)
        End Using
    End Sub

    <Fact>
    Public Sub ASearchWithFewerLinesMovesTheCurrentLineIntoTheNewOnes()
        Using p = Open("TCHHIGH")
            Dim g = p.Form.qgAcct
            ' The current cell is put on row 1 first. The next account has only one line, so the
            ' grid must move the current cell into row 0.
            g.CurrentCell = g.Rows(1).Cells("gACDesc")
            p.Form.qacAccount.Text = "10-110-200-0001"
            p.Click(p.Form.tsmSearch)
            Assert.Equal(0, g.CurrentCell.RowIndex)
            Assert.Equal("Base Teacher benefits elementa", Cell(p, 0, "gACDesc").Trim)
            ' This account is not on file, so the grid ends with no real lines at all.
            p.Form.qacAccount.Text = "10-270-300-0000"
            p.Click(p.Form.tsmSearch)
            Assert.Equal(0, g.Rows.Cast(Of DataGridViewRow).Count(Function(r) Not r.IsNewRow))
        End Using
    End Sub

    <Fact>
    Public Sub UnknownAccountShowsTheServerMessageAndAddSavesIt()
        Using p = Open("10-270-300-0000")
            Dim f = p.Form
            ' Unlike an account that is in neither table, this one gets the not on file message
            ' and can still be added.
            Assert.Contains("not on file", f._SSManager.MessagePanel.Text)
            p.Click(f.tsmAdd)
            Assert.True(f.qtbAcctDesc.Editable)
            f.qtbAcctDesc.Text = "Transportation"
            f.qtbAcctPseudo.Text = "BUS"
            ' With no lines on file, row 0 is the new-row line, so typing the amount starts the
            ' first detail line.
            Type(p, 0, "gACAmount", "1200")
            Type(p, 0, "gACDesc", "Routes")
            p.Click(f.tsmSave)
            ' The accounts.txt key lacks the two digits that budget.txt keys carry after 0126,
            ' which is why the two prefixes differ in length.
            Assert.Contains(File.ReadAllLines(Path.Combine(p.DataFolder, "accounts.txt")), Function(l) l.StartsWith("0126102703000000") AndAlso l.Contains("BUS") AndAlso l.Contains("Transportation"))
            Assert.Single(BudgetLines(p, "012600102703000000"), Function(l) l.Contains("1200.00") AndAlso l.Contains("Routes"))
            Assert.Equal("Transportation", f.qtbAcctDesc.Text.Trim)
        End Using
    End Sub

    <Fact>
    Public Sub ChangeAddsADetailLineWithDefaultsAndTotalsFollow()
        Using p = Open("10-110-100-0002")
            Dim f = p.Form
            p.Click(f.tsmChange)
            Type(p, 2, "gACAmount", "500")
            Assert.Equal(Format(30500D, "C2"), f.qtbTotalAmount.Text)
            Assert.Equal("3", Cell(p, 2, "gACLine"))
            Assert.Equal("Open", Cell(p, 2, "gACStatus"))
            Assert.Equal("GUIBDE", Cell(p, 2, "gACSourceID"))
            Type(p, 2, "gACFTE", "1")
            Type(p, 2, "gACDesc", "Substitute")
            ' Typing FTE and a description leaves the amount as it was. FTE grows 5.5 + 1 = 6.5,
            ' and the effect of change is the 500 difference from the working total of 30000.
            Assert.Equal(Format(30500D, "C2"), f.qtbTotalAmount.Text)
            Assert.Equal(Format(6.5D, "N4"), f.qtbTotalFTE.Text)
            Assert.Equal(Format(500D, "C2"), f.qtbAffectofChange.Text)
        End Using
    End Sub

    <Fact>
    Public Sub UnitCostSaveSetsTheLineAndCancelChangesNothingAndBothGiveTheWindowBack()
        Using p = Open("10-110-100-0002")
            Dim f = p.Form
            p.Click(f.tsmChange)
            ' Cancel must leave the Adjustment line's new amount at its stored 1500.00.
            ClickUnitCost(p, 1, Sub(uc) uc.qcbCancel.PerformClick())
            Assert.Equal("1500.00", Cell(p, 1, "gACAmountNew"))
            ' Saving FTE 2 at unit cost 1000 sets the new amount to 2 × 1000 = 2000. It also
            ' appends the unit cost to the description: the text padded to 18 characters, then
            ' 1000 in N4 form right-aligned in 12.
            ClickUnitCost(p, 1, Sub(uc)
                                     Enter(uc.qtbFTE, "2")
                                     Enter(uc.qtbUnitCost, "1000")
                                     uc.qtbSave.PerformClick()
                                 End Sub)
            Assert.Equal(2000D, CDec(Cell(p, 1, "gACAmountNew")))
            Assert.Equal(2D, CDec(Cell(p, 1, "gACFTENew")))
            Assert.Equal("Adjustment".PadRight(18) & Format(1000D, "N4").PadLeft(12), Cell(p, 1, "gACDesc"))
        End Using
    End Sub

    ''' <summary>Clicks the UC button of a row; once the dialog shows, use drives it. The window then takes clicks and keys again.</summary>
    Private Shared Sub ClickUnitCost(ByVal p As ProgramHarness, ByVal row As Integer, ByVal use As Action(Of frmUnitCost))
        ' The reflective click below returns only after the grid's click handling, which shows the
        ' dialog, has ended, so use cannot simply be called afterwards. Instead it is posted with
        ' BeginInvoke from VisibleChanged, and it runs once the dialog is on screen and messages
        ' are being pumped.
        Dim g = p.Form.qgAcct
        Dim col = g.Columns("gACUCButton").Index
        g.CurrentCell = g.Rows(row).Cells(col)
        ' The handler is attached to the default instance from My.Forms. VisibleChanged also fires
        ' when the dialog hides, so the Visible check runs use only when it is shown.
        Dim uc = Global.DALRANO.My.MyProject.Forms.frmUnitCost
        Dim shown As EventHandler = Sub() If uc.Visible Then uc.BeginInvoke(use, uc)
        AddHandler uc.VisibleChanged, shown
        ' OnCellMouseClick is protected, so reflection calls it to raise CellMouseClick for the
        ' button cell at (col, row), as a left click would, without real mouse input.
        GetType(DataGridView).GetMethod("OnCellMouseClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(g, {New DataGridViewCellMouseEventArgs(col, row, 1, 1, New MouseEventArgs(MouseButtons.Left, 1, 1, 1, 0))})
        ' Removing the handler stops a later ClickUnitCost in the same test, which attaches its
        ' own handler, from running this use as well.
        RemoveHandler uc.VisibleChanged, shown
        p.Pump()
        ' After the dialog closes, the main window must be enabled and the grid focused again,
        ' ready for clicks and keys.
        Assert.True(p.Form.Enabled)
        Assert.True(g.Focused)
    End Sub

    ''' <summary>Types into a box of the dialog and leaves it.</summary>
    Private Shared Sub Enter(ByVal box As Control, ByVal text As String)
        box.Text = text
        ' OnLostFocus is protected. Calling it by reflection raises LostFocus without moving
        ' focus, so the dialog's handling of a box being left runs on the new text.
        GetType(Control).GetMethod("OnLostFocus", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(box, {EventArgs.Empty})
    End Sub

    <Fact>
    Public Sub DeleteDetailLineRemovesItAndTotalsFollow()
        Using p = Open("10-110-100-0002")
            Dim f = p.Form
            p.Click(f.tsmChange)
            ' Row 1 is the Adjustment line of 1500, so deleting it drops the total to 30000 - 1500
            ' = 28500 and makes the effect of change -1500.
            f.qgAcct.CurrentCell = f.qgAcct.Rows(1).Cells("gACDesc")
            p.Click(f.tsmDelete)
            Assert.Equal(1, f.qgAcct.Rows.Cast(Of DataGridViewRow).Count(Function(r) Not r.IsNewRow))
            Assert.Equal(Format(28500D, "C2"), f.qtbTotalAmount.Text)
            Assert.Equal(Format(-1500D, "C2"), f.qtbAffectofChange.Text)
        End Using
    End Sub

    <Fact>
    Public Sub SaveWritesTheLinesAndTheAccountIsShownAgain()
        ' Also where dates read day first.
        Using p = Open("10-110-100-0002", culture:="en-GB")
            Dim f = p.Form
            p.Click(f.tsmChange)
            ' Typing 100 into row 0's amount adds to that line rather than replacing it, so its
            ' new amount becomes 28500 + 100 = 28600. The saved budget line carries that amount
            ' along with ACCTMNT.
            Type(p, 0, "gACAmount", "100")
            ' The state code change is saved together with the lines, and it must still show after
            ' the save displays the account again.
            f.qtbAcctStateCode.Text = "10-101"
            p.Click(f.tsmSave)
            Assert.Equal("28600.00", Cell(p, 0, "gACAmountNew"))
            Assert.Equal("10-101", f.qtbAcctStateCode.Text.Trim)
            Assert.Contains(BudgetLines(p, "012600101101000002"), Function(l) l.Contains("28600.00") AndAlso l.Contains("ACCTMNT"))
            Assert.Contains(File.ReadAllLines(Path.Combine(p.DataFolder, "accounts.txt")), Function(l) l.StartsWith("0126101101000002") AndAlso l.Contains("10-101"))
        End Using
    End Sub

    <Fact>
    Public Sub DeleteAcrossAllModelsRemovesTheAccountAndItsLines()
        Using p = Open("10-110-100-0002")
            ' No answer is queued here, and these asserts require that the prompt then lets the
            ' deletion go ahead; DeleteAcrossModelsAnsweredNoKeepsTheAccount queues No for the
            ' other outcome.
            p.Click(p.Form.tsmDeleteAll)
            Assert.Contains(p.Messages, Function(m) m.Contains("Delete acctclass"))
            Assert.DoesNotContain(File.ReadAllLines(Path.Combine(p.DataFolder, "accounts.txt")), Function(l) l.StartsWith("0126101101000002"))
            ' Lines under 012600 and 012601 are removed while the same account's lines under
            ' 012500 stay, so the deletion reaches more than one model but not every prefix in the
            ' file.
            Assert.Empty(BudgetLines(p, "012600101101000002"))
            Assert.Empty(BudgetLines(p, "012601101101000002"))
            Assert.NotEmpty(BudgetLines(p, "012500101101000002"))
            Assert.False(p.Form.qgAcct.Visible)
        End Using
    End Sub

    <Fact>
    Public Sub InspectAbandonsChangesAfterThePrompt()
        Using p = Open("10-110-100-0002")
            Dim f = p.Form
            p.Click(f.tsmChange)
            ' Both texts are captured before the edit so the test can show they return to exactly
            ' these values after abandoning.
            Dim total = f.qtbTotalAmount.Text
            Dim affect = f.qtbAffectofChange.Text
            Type(p, 0, "gACAmount", "100")
            Assert.NotEqual(total, f.qtbTotalAmount.Text)
            ' Answering No to the Save Changes? prompt abandons the edit. Row 0 goes back to its
            ' stored 28500.00, the grid leaves edit mode and Search is enabled again.
            p.Answers.Enqueue(DialogResult.No)
            p.Click(f.tsmInspect)
            Assert.Contains(p.Messages, Function(m) m.Contains("Save Changes?"))
            Assert.Equal("28500.00", Cell(p, 0, "gACAmountNew"))
            Assert.Equal(total, f.qtbTotalAmount.Text)
            Assert.Equal(affect, f.qtbAffectofChange.Text)
            Assert.False(f.qgAcct.Editable)
            Assert.True(f.tsmSearch.Enabled)
        End Using
    End Sub

    <Fact>
    Public Sub AuditDateHeaderSortsTheLines()
        ' This runs on the data folder before the program starts. It gives the account's
        ' Adjustment line an older audit stamp than its Base line, so the two lines sort apart by
        ' that column.
        Dim older = Sub(folder As String)
                        Dim name = Path.Combine(folder, "budget.txt")
                        File.WriteAllLines(name, File.ReadAllLines(name).Select(Function(l) If(l.StartsWith("012600101101000002") AndAlso l.Contains("Adjustment"), l.Replace("20250701", "20240101"), l)).ToArray)
                    End Sub
        Using p = Open("10-110-100-0002", older)
            Dim g = p.Form.qgAcct
            ' OnColumnHeaderMouseClick is protected; when it is raised by reflection, row index -1
            ' marks the header of the audit column.
            Dim header = Sub() GetType(DataGridView).GetMethod("OnColumnHeaderMouseClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(g, {New DataGridViewCellMouseEventArgs(g.Columns("gACAuditDateandTime").Index, -1, 1, 1, New MouseEventArgs(MouseButtons.Left, 1, 1, 1, 0))})
            ' The first click sorts descending, newest first, so the Base line comes on top; the
            ' second click reverses to ascending, and the older Adjustment line leads.
            header()
            Assert.Equal("gACAuditDateandTime", g.SortedColumn.Name)
            Assert.Equal(SortOrder.Descending, g.SortOrder)
            Assert.StartsWith("Base", Cell(p, 0, "gACDesc"))
            header()
            Assert.Equal(SortOrder.Ascending, g.SortOrder)
            Assert.Equal("Adjustment", Cell(p, 0, "gACDesc").Trim)
        End Using
    End Sub

    <Fact>
    Public Sub AnAccountInNeitherTableShowsTheServerErrorAndCannotBeAddedOrChanged()
        Using p = Open("99-999-999-9999")
            Dim f = p.Form
            ' An account in neither table gets the server error, no grid and no Add even after
            ' Change. Unlike an account that is merely not on file, it does not hold the user on
            ' the tab.
            Assert.Contains("not in the GL chart", f._SSManager.MessagePanel.Text)
            Assert.False(f.qgAcct.Visible)
            Assert.False(f.tsmAdd.Enabled)
            p.Click(f.tsmChange)
            Assert.False(f.tsmAdd.Enabled)
            Assert.False(f.tsmSave.Enabled)
            f.TabcApp.SelectedTab = f.tabpModel
            Assert.Same(f.tabpModel, f.TabcApp.SelectedTab)
        End Using
    End Sub

    <Fact>
    Public Sub AfterSearchingAnAccountNotOnFileInspectLetsTheUserLeaveTheTab()
        Using p = Open("10-270-300-0000")
            Dim f = p.Form
            ' While an account that is not on file is shown, the tab refuses to be left and
            ' Inspect stays enabled. Once Inspect is clicked, the tab change goes through.
            f.TabcApp.SelectedTab = f.tabpModel
            Assert.Same(f.tabpAcct, f.TabcApp.SelectedTab)
            Assert.True(f.tsmInspect.Enabled)
            p.Click(f.tsmInspect)
            f.TabcApp.SelectedTab = f.tabpModel
            Assert.Same(f.tabpModel, f.TabcApp.SelectedTab)
        End Using
    End Sub

    <Fact>
    Public Sub LockedLinesStayReadOnlyAndCannotBeDeleted()
        Using p As New ProgramHarness()
            Dim f = p.Form
            f.TabcApp.SelectedTab = f.tabpAcct
            ' This test uses the default constructor instead of Open, so it picks the first model
            ' whose text starts with 01 before searching. FindIndex returns -1 when nothing
            ' matches, which clears the selection.
            f.qcbModel.SelectedIndex = f.qcbModel.Items.Cast(Of Object).ToList.FindIndex(Function(m) m.ToString.StartsWith("01"))
            p.Pump()
            f.qacAccount.Text = "10-110-100-0001"
            p.Click(f.tsmSearch)
            p.Click(f.tsmChange)
            ' In Change mode the locked line keeps its amount read-only, and Delete on that line
            ' leaves the single line in place.
            Assert.Equal("Locked", Cell(p, 0, "gACStatus"))
            Assert.True(f.qgAcct.Rows(0).Cells("gACAmount").ReadOnly)
            f.qgAcct.CurrentCell = f.qgAcct.Rows(0).Cells("gACDesc")
            p.Click(f.tsmDelete)
            Assert.Equal(1, f.qgAcct.Rows.Cast(Of DataGridViewRow).Count(Function(r) Not r.IsNewRow))
        End Using
    End Sub

    <Fact>
    Public Sub UnitCostPerFteIsBlankWithoutFte()
        Using p = Open("10-110-200-0001")
            ' With no FTE on the lines, the unit cost box stays empty rather than showing 29750
            ' divided by zero.
            Assert.Equal(Format(29750D, "C2"), p.Form.qtbTotalAmount.Text)
            Assert.Equal("", p.Form.qtbTotalUC.Text)
        End Using
    End Sub

    <Fact>
    Public Sub SaveReplacesTheLinesOfTheAccountInTheModelOnly()
        Using p = Open("10-110-100-0002")
            Dim f = p.Form
            p.Click(f.tsmChange)
            ' Deleting the Base line and saving rewrites only this model's lines. The 012600
            ' prefix keeps just Adjustment, the two lines under 012601 are untouched, and the grid
            ' shows one line after the save.
            f.qgAcct.CurrentCell = f.qgAcct.Rows(0).Cells("gACDesc")
            p.Click(f.tsmDelete)
            p.Click(f.tsmSave)
            Assert.Single(BudgetLines(p, "012600101101000002"), Function(l) l.Contains("Adjustment"))
            Assert.Equal(2, BudgetLines(p, "012601101101000002").Length)
            Assert.Equal(1, f.qgAcct.Rows.Cast(Of DataGridViewRow).Count(Function(r) Not r.IsNewRow))
        End Using
    End Sub

    <Fact>
    Public Sub AnAmountThatIsNotANumberIsRefusedAndBlocksSave()
        Using p = Open("10-110-100-0002")
            Dim f = p.Form
            p.Click(f.tsmChange)
            ' abc is refused with a message when the cell is left. Save then stops with a Save
            ' Data message, and budget.txt still holds the old 28500.00.
            Type(p, 0, "gACAmount", "abc")
            Assert.Contains(p.Messages, Function(m) m.Contains("Check amount entered"))
            p.Click(f.tsmSave)
            Assert.Contains(p.Messages, Function(m) m.Contains("Save Data"))
            Assert.Contains(BudgetLines(p, "012600101101000002"), Function(l) l.Contains("28500.00"))
        End Using
    End Sub

    <Fact>
    Public Sub DeleteAcrossModelsAnsweredNoKeepsTheAccount()
        Using p = Open("10-110-100-0002")
            ' Answering No to the delete prompt keeps the account record and leaves the grid
            ' visible.
            p.Answers.Enqueue(DialogResult.No)
            p.Click(p.Form.tsmDeleteAll)
            Assert.Contains(File.ReadAllLines(Path.Combine(p.DataFolder, "accounts.txt")), Function(l) l.StartsWith("0126101101000002"))
            Assert.True(p.Form.qgAcct.Visible)
        End Using
    End Sub

End Class

