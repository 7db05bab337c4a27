Imports DALRANO

''' <summary>The Budget Action tab: search, open one, enter a new action with lines, save.</summary>
Public Class BudgetActionTests

    ''' <summary>
    ''' The defaults 000000 to 999999 cover every six-digit action number, so Search(p) lists all
    ''' actions; the results grid is returned for the asserts.
    ''' </summary>
    Private Shared Function Search(ByVal p As ProgramHarness, Optional ByVal numFrom As String = "000000", Optional ByVal numTo As String = "999999") As DataGridView
        p.Form.TabcApp.SelectedTab = p.Form.tabpBudgetAction
        p.Form.TabcBudgetAction.SelectTab("tabpBudgetActionSearch")
        p.Form.qtbBANumberFrom.Text = numFrom
        p.Form.qtbBANumberTo.Text = numTo
        p.Click(p.Form.tsmSearch)
        Return p.Form.qgBudgetActionSearchResults
    End Function

    Private Shared Function Numbers(ByVal g As DataGridView) As String()
        ' CStr of each row's number cell, in display order.
        Return g.Rows.Cast(Of DataGridViewRow).Select(Function(r) CStr(r.Cells("gBASearchNumber").Value)).ToArray
    End Function

    Private Shared Sub NewAction(ByVal p As ProgramHarness)
        p.Form.TabcApp.SelectedTab = p.Form.tabpBudgetAction
        ' Clicking Add on the entry sub-tab starts a new action in Change mode, as
        ' AddStartsAnEmptyActionInChangeMode checks.
        p.Form.TabcBudgetAction.SelectTab("tabpBudgetActionEntry")
        p.Click(p.Form.tsmAdd)
    End Sub

    ''' <summary>The entry grid's lines and the Rows and Total Change boxes.</summary>
    Private Shared Sub AssertLines(ByVal p As ProgramHarness, ByVal rows As Integer, ByVal total As String)
        ' The Rows box must match the grid's row count, so both are checked against one number.
        Assert.Equal(rows, p.Form.qgBudgetAction.RowCount)
        Assert.Equal(rows.ToString, p.Form.qtbBATotalLines.Text)
        Assert.Equal(total, p.Form.qtbBATotal.Text)
    End Sub

    Private Shared Sub Leave(ByVal p As ProgramHarness, ByVal box As Control, ByVal text As String)
        ' Focus goes to the box and then on to qcbBAMax, so the box's leave handling checks the
        ' text as it would when a user tabs out.
        box.Focus()
        box.Text = text
        p.Form.qcbBAMax.Focus()
    End Sub

    Private Shared Sub AddLine(ByVal p As ProgramHarness, ByVal acct As String, ByVal amount As String, Optional ByVal desc As String = "")
        p.Form.qacBAAcct.Text = acct
        p.Form.qtbBAAmount.Text = amount
        p.Form.qtbBADesc.Text = desc
        ' The Add Line button builds the line from the entry boxes, and the shared Pump runs the
        ' work that the click queues.
        p.Form.qcbAddLine.PerformClick()
        ProgramHarness.Pump()
    End Sub

    <Fact>
    Public Sub SearchListsTheLinesNewestNumberFirstWithTheirTotal()
        Using p As New ProgramHarness
            Dim g = Search(p)
            ' The lines of action 000002 come before those of 000001. The message counts all four
            ' lines and sums them to 15,600.00.
            Assert.Equal({"000002", "000002", "000001", "000001"}, Numbers(g))
            Assert.Equal("Budget action lines: 4   Total amount: 15,600.00", p.Form._SSManager.MessagePanel.Text)
        End Using
    End Sub

    <Fact>
    Public Sub OpeningAResultShowsTheActionOnTheEntryTab()
        ' Also where dates read day first.
        Using p As New ProgramHarness(culture:="en-GB")
            Dim g = Search(p)
            ' Row 2 is the first line of 000001. Double-clicking it opens that action on the entry
            ' tab, here under a day-first culture.
            ProgramHarness.DoubleClickCell(g, 2, "gBASearchDesc")
            Assert.Equal("tabpBudgetActionEntry", p.Form.TabcBudgetAction.SelectedTab.Name)
            Assert.Equal("000001", p.Form.qtbBANo.Text)
            Assert.Equal("Initial staffing adjustments", p.Form.qtbBAMainDesc.Text.Trim)
            Assert.Equal(New Date(2025, 9, 1), p.Form.qdtBADate.Value.Date)
            AssertLines(p, 2, "15,600.00")
        End Using
    End Sub

    <Fact>
    Public Sub AddStartsAnEmptyActionInChangeMode()
        Using p As New ProgramHarness
            NewAction(p)
            ' *AUTO* stays as the number until the save assigns the next one.
            Assert.Equal("*AUTO*", p.Form.qtbBANo.Text)
            Assert.Equal(Date.Today, p.Form.qdtBADate.Value.Date)
            AssertLines(p, 0, "0.00")
            Assert.Equal("Change", p.Form._SSManager.DataAccessModePanel.Text)
        End Using
    End Sub

    <Fact>
    Public Sub AddLineAppendsTheCheckedAccountAndUpdatesTheTotals()
        Using p As New ProgramHarness
            NewAction(p)
            ' The two lines add up to 250.5 + (-50) = 200.50 with no messages, and abandoning on
            ' Inspect clears them again.
            AddLine(p, "10-110-100-0001", "250.5", "More books")
            AddLine(p, "10-110-400-0002", "-50")
            Assert.Empty(p.Messages)
            AssertLines(p, 2, "200.50")
            Assert.Equal("More books", p.Form.qgBudgetAction.Rows(0).Cells("gBADesc").Value)
            p.Answers.Enqueue(DialogResult.No) ' abandon
            p.Click(p.Form.tsmInspect)
            AssertLines(p, 0, "0.00")
        End Using
    End Sub

    <Fact>
    Public Sub NoneFoundSaysSo()
        Using p As New ProgramHarness
            Dim g = Search(p, "000005", "000009")
            ' No action is numbered 000005 to 000009, so the grid is hidden and the message says
            ' so.
            Assert.False(g.Visible)
            Assert.Equal("No budget actions found", p.Form._SSManager.MessagePanel.Text)
        End Using
    End Sub

    <Fact>
    Public Sub ARunningSearchCanBeCancelled()
        ' Before the program starts, 150 lines numbered 000003, with line numbers 1 to 150 padded
        ' to four characters, are appended. They are built from the first line's prefix and tail,
        ' so the search has 154 lines to count.
        Dim more = Sub(folder As String)
                       Dim file = Path.Combine(folder, "ba_lines.txt")
                       Dim first = IO.File.ReadAllLines(file)(0)
                       IO.File.AppendAllLines(file, Enumerable.Range(1, 150).Select(Function(i) first.Substring(0, 6) & "000003" & i.ToString.PadLeft(4) & first.Substring(16)))
                   End Sub
        Using p As New ProgramHarness(prepare:=more)
            ' The user clicks Search again while the server is still counting.
            Dim again As MySocketCallBack.NotifyReceiveStatusEventHandler = Sub() p.Form.tsmSearch.PerformClick()
            AddHandler EntryPoint._SocketCallBack.NotifyReceiveStatus, again
            p.Form.qcbBAMax.SelectedItem = "1000"
            Dim g = Search(p)
            ' The callback object is shared, so the handler is removed before the asserts to stop
            ' it clicking Search in later searches.
            RemoveHandler EntryPoint._SocketCallBack.NotifyReceiveStatus, again
            ' The grid keeps 100 rows rather than all 154, even with the maximum set to 1000, and
            ' Search is enabled again.
            Assert.Equal(100, g.RowCount)
            Assert.True(p.Form.tsbSearch.Enabled)
        End Using
    End Sub

    <Fact>
    Public Sub NumberRangeAndItsChecksSelectTheActions()
        Using p As New ProgramHarness
            Search(p)
            ' abc is refused on leaving the box, which falls back to 000000; a To of 1 then limits
            ' the search to action 000001.
            Leave(p, p.Form.qtbBANumberFrom, "abc")
            Assert.Equal("000000", p.Form.qtbBANumberFrom.Text)
            Leave(p, p.Form.qtbBANumberTo, "1")
            p.Click(p.Form.tsmSearch)
            Assert.Equal({"000001", "000001"}, Numbers(p.Form.qgBudgetActionSearchResults))
            Leave(p, p.Form.qtbBANumberFrom, "2")
            ' With From at 2, the invalid x in To is replaced by 2, so the search finds only
            ' 000002.
            Leave(p, p.Form.qtbBANumberTo, "x")
            Assert.Equal("2", p.Form.qtbBANumberTo.Text)
            p.Click(p.Form.tsmSearch)
            Assert.Equal({"000002", "000002"}, Numbers(p.Form.qgBudgetActionSearchResults))
        End Using
    End Sub

    <Fact>
    Public Sub DateRangeSelectsTheLinesEnteredWithinIt()
        Using p As New ProgramHarness
            ' A From date on its own selects action 000002. Adding a To date closes the range
            ' around the lines of 000001 only.
            p.Form.qdtpBADateFrom.DateOnScreen = New Date(2025, 10, 1)
            Assert.Equal({"000002", "000002"}, Numbers(Search(p)))
            p.Form.qdtpBADateFrom.DateOnScreen = New Date(2025, 9, 1)
            p.Form.qdtpBADateTo.DateOnScreen = New Date(2025, 9, 30)
            Assert.Equal({"000001", "000001"}, Numbers(Search(p)))
        End Using
    End Sub

    <Theory>
    <InlineData("", "10", "Acctclass missing")>
    <InlineData("99-999-999-9999", "10", "Acctclass error")>
    <InlineData("10-110-100-0001", "", "Amount needed")>
    <InlineData("10-110-100-0001", "ten", "Amount needed")>
    <InlineData("10-110-100-0001", "0", "Amount needed")>
    <InlineData("10-110-100-0001", "12345678901", "Check amount entered")>
    Public Sub AddLineRefusesAWrongAccountOrAmount(ByVal acct As String, ByVal amount As String, ByVal title As String)
        ' Each case yields exactly one message whose title ends as given, and no line is added.
        ' The cases cover an empty or unknown account, an amount that is empty, not a number or
        ' zero, and an amount of eleven digits.
        Using p As New ProgramHarness
            NewAction(p)
            AddLine(p, acct, amount)
            Assert.EndsWith(title, Assert.Single(p.Messages))
            AssertLines(p, 0, "0.00")
        End Using
    End Sub

    <Fact>
    Public Sub DeleteRemovesTheCurrentLine()
        Using p As New ProgramHarness
            NewAction(p)
            AddLine(p, "10-110-100-0001", "100")
            AddLine(p, "10-110-400-0002", "30")
            ' Deleting row 0 leaves only the 30 line, so the total becomes 30.00.
            p.Form.qgBudgetAction.CurrentCell = p.Form.qgBudgetAction.Rows(0).Cells("gBAAcct")
            p.Click(p.Form.tsmDelete)
            AssertLines(p, 1, "30.00")
        End Using
    End Sub

    <Fact>
    Public Sub SaveCreatesTheActionAndChangesTheAccount()
        Using p As New ProgramHarness
            NewAction(p)
            p.Form.qtbBAMainDesc.Text = "Library books"
            AddLine(p, "10-110-100-0001", "250", "Books")
            ' Save raises one Create Budget Action message and returns to Inspect. It writes a
            ' header with number 000003, the description padded to 30 characters and today's
            ' stamp. It also posts the 250 Books line to the account, which the account tab then
            ' shows.
            p.Click(p.Form.tsmSave)
            Assert.EndsWith("Create Budget Action", Assert.Single(p.Messages))
            Assert.Equal("Inspect", p.Form._SSManager.DataAccessModePanel.Text)
            Assert.Contains("012600000003Library books                 " & Date.Today.ToString("yyyyMMdd"), File.ReadAllLines(Path.Combine(p.DataFolder, "ba_headers.txt")))
            Assert.Equal({"000003", "000002", "000002", "000001", "000001"}, Numbers(Search(p)))
            p.Form.TabcApp.SelectedTab = p.Form.tabpAcct
            p.Form.qacAccount.FormattedText = "10-110-100-0001"
            p.Click(p.Form.tsmSearch)
            Assert.Contains(p.Form.qgAcct.Rows.Cast(Of DataGridViewRow), Function(r) CStr(r.Cells("gACDesc").Value).Trim = "Books" AndAlso CDec(r.Cells("gACAmountNew").Value) = 250)
        End Using
    End Sub

    <Fact>
    Public Sub NewNumbersComeFromTheNextFreeNumberOfTheDistrict()
        ' options.txt is seeded with 000002 as the next free number. Since 000002 is already
        ' taken, the two saves get 000003 and 000004, and the option moves on to 000005.
        Using p As New ProgramHarness(prepare:=Sub(f) File.WriteAllLines(Path.Combine(f, "options.txt"), {"01Y000002"}))
            For Each amount In {"5", "6"}
                NewAction(p)
                AddLine(p, "10-110-100-0001", amount)
                p.Click(p.Form.tsmSave)
            Next
            ' Substring(6, 6) is the action number that follows the key prefix of each header
            ' line.
            Assert.Equal({"000001", "000002", "000003", "000004"}, File.ReadAllLines(Path.Combine(p.DataFolder, "ba_headers.txt")).Select(Function(l) l.Substring(6, 6)))
            Assert.Equal("01Y000005", File.ReadAllLines(Path.Combine(p.DataFolder, "options.txt"))(0))
        End Using
    End Sub

    <Fact>
    Public Sub ChangeInspectAndDoubleClickOnALineOpensItsAccount()
        Using p As New ProgramHarness
            ' This opens action 000001 and switches to Change. In Change, a double-click on a line
            ' only raises the Switch to Account Maintenance prompt.
            ProgramHarness.DoubleClickCell(Search(p), 2, "gBASearchNumber")
            p.Click(p.Form.tsmChange)
            Assert.Equal("Change", p.Form._SSManager.DataAccessModePanel.Text)
            ProgramHarness.DoubleClickCell(p.Form.qgBudgetAction, 0, "gBAAcct")
            Assert.EndsWith("Switch to Account Maintenance", Assert.Single(p.Messages))
            ' Answering No to Save Changes? abandons and returns to Inspect. There the same
            ' double-click switches straight to the account tab and searches the line's account.
            p.Answers.Enqueue(DialogResult.No)
            p.Click(p.Form.tsmInspect)
            Assert.Equal("Inspect", p.Form._SSManager.DataAccessModePanel.Text)
            ProgramHarness.DoubleClickCell(p.Form.qgBudgetAction, 0, "gBAAcct")
            Assert.Same(p.Form.tabpAcct, p.Form.TabcApp.SelectedTab)
            Assert.Equal("10-110-100-0001", p.Form.qacAccount.FormattedText)
            Assert.True(p.Form.qgAcct.RowCount > 0)
        End Using
    End Sub

End Class
