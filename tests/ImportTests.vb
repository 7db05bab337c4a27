Imports DALRANO
Imports TELTANORSystem.GUI.Controls

''' <summary>The Import Accounts tab: import a file, check it, save it, abandon it, open an imported account.</summary>
Public Class ImportTests

    ''' <summary>
    ''' The column order of every import file; ImportFile writes this line before the data lines.
    ''' </summary>
    Private Const Header As String = "Account,Amount,FTE,Account desc,Detail desc"

    ''' <summary>Selects the Import tab, sets the duplicates option and imports the lines (after a header) through Import Data.</summary>
    Private Shared Sub ImportFile(ByVal p As ProgramHarness, ByVal duplicates As String, ByVal ParamArray lines() As String)
        Dim file = Path.Combine(p.DataFolder, "import.csv")
        IO.File.WriteAllLines(file, {Header}.Concat(lines))
        ' ChooseFile is shared and is left pointing at this file, so any later call to it in the
        ' same test returns the same path.
        TELTANORGridNET.ChooseFile = Function(title, save) file
        p.Form.TabcApp.SelectedTab = p.Form.tabpImport
        ' The duplicates option is chosen by its text, for example "Allowed", before the import
        ' reads it.
        p.Form.qcbDuplicate.Text = duplicates
        p.Click(p.Form.tsmImport)
    End Sub

    ''' <summary>Both presses of Check Data (Ctrl+F9): the first enters Check mode, the second runs the check.</summary>
    Private Shared Sub CheckData(ByVal p As ProgramHarness)
        ' The first press enters Check mode.
        p.Click(p.Form.tsmChange)
        ' The second press runs the check.
        p.Click(p.Form.tsmChange)
    End Sub

    Private Shared Function Cells(ByVal p As ProgramHarness, ByVal column As String) As String()
        ' Convert.ToString turns an empty cell into "", so rows without a value compare as empty
        ' strings.
        Return p.Form.qgImport.Rows.Cast(Of DataGridViewRow).Select(Function(r) Convert.ToString(r.Cells(column).Value)).ToArray
    End Function

    <Fact>
    Public Sub ImportShowsTheRowsAndTotals()
        Using p As New ProgramHarness()
            p.Form.qtbImpDetailDesc.Text = "From file"
            ' The accounts are shown with their dashes removed, so "10-110-100-0001" becomes
            ' "101101000001". Rows without their own detail description take the one typed in the
            ' box, and the second row's empty FTE counts as 0.
            ImportFile(p, "Allowed", "10-110-100-0001,1000,2", "10-110-400-0001,500,,,Own desc", "10-270-300-0000,300,1")
            Assert.Equal({"101101000001", "101104000001", "102703000000"}, Cells(p, "gImpAcctclass"))
            Assert.Equal({"From file", "Own desc", "From file"}, Cells(p, "gImpDetailDesc"))
            Assert.Equal("3", p.Form.qtbImpTotalAccounts.Text)
            ' The amounts total 1000 + 500 + 300 = 1800 and the FTEs total 2 + 0 + 1 = 3.
            Assert.Equal(String.Format("{0:C2}", 1800), p.Form.qtbImpTotalAmount.Text)
            Assert.Equal(String.Format("{0:N4}", 3), p.Form.qtbImpTotalFTE.Text)
            ' Unit cost: the amount on rows with FTE over the total FTE.
            Assert.Equal(String.Format("{0:C4}", 1300 / 3), p.Form.qtbImpUC.Text)
            Assert.True(p.Form.tsmChange.Enabled)
            ' With FTE that cancels out there is no unit cost.
            ImportFile(p, "Allowed", "10-110-100-0001,1000,1", "10-110-400-0001,500,-1")
            Assert.Equal("", p.Form.qtbImpUC.Text)
        End Using
    End Sub

    ''' <summary>
    ''' The same account is given once with dashes and once without, so both spellings must count as
    ''' one account. Allowed keeps both rows silently; the other two options keep one row and show
    ''' one message.
    ''' </summary>
    <Theory>
    <InlineData("Allowed", 2, 0)>
    <InlineData("Bypassed", 1, 1)>
    <InlineData("Cause Error", 1, 1)>
    Public Sub DuplicateAccountsFollowTheOption(ByVal duplicates As String, ByVal rows As Integer, ByVal reports As Integer)
        Using p As New ProgramHarness()
            ImportFile(p, duplicates, "10-110-100-0001,1000,2", "101101000001,5,0")
            Assert.Equal(rows, p.Form.qgImport.RowCount)
            Assert.Equal(reports, p.Messages.Count)
        End Using
    End Sub

    <Fact>
    Public Sub RowsBreakingTheColumnRulesAreReportedAndLeftOut()
        Using p As New ProgramHarness()
            ' Each row breaks one column rule: no account, an account one digit short or one too
            ' long, an amount or FTE out of range, a non-numeric amount, and a detail description
            ' of 31 characters.
            Dim bad = {",100,1", "10-110-100-001,100,1", "10-110-100-00011,100,1", "10-110-100-0001,99999999999,1", "10-110-100-0001,100,1000", "10-110-100-0001,ten,1", "10-110-100-0001,1,1,,1234567890123456789012345678901"}
            ImportFile(p, "Allowed", bad)
            Assert.Contains("were not imported", p.Messages(0))
            Assert.StartsWith("No data imported", p.Messages(1))
            Assert.False(p.Form.qgImport.Visible)
            ' With one valid row added, a single further message reports the rejected rows, making
            ' three messages in all, and only the valid row reaches the grid.
            ImportFile(p, "Allowed", bad.Concat({"10-110-400-0001,1,1"}).ToArray)
            Assert.Equal(3, p.Messages.Count)
            Assert.Equal({"101104000001"}, Cells(p, "gImpAcctclass"))
        End Using
    End Sub

    <Fact>
    Public Sub CleanCheckMovesToChangeModeAndSaveCreatesAccountsAndLines()
        Using p As New ProgramHarness()
            ' The second account is new, and its account description "Bus routes" is used when the
            ' account is created.
            ImportFile(p, "Allowed", "10-110-100-0001,1000,2,,Raise", "10-270-300-0000,250.5,0,Bus routes,New routes")
            CheckData(p)
            ' A warning alone does not block the save: the mode moves to Change and Save is
            ' enabled.
            Assert.Equal({"", "WARN: Account is not on file and will be created"}, Cells(p, "gImpStatusDescription"))
            Assert.Contains("Check Account data with server -   Warnings: 1 - Check 'Status Desc' Column", p.Messages.Last)
            Assert.Equal("Change", p.Form._SSManager.DataAccessModePanel.Text)
            Assert.True(p.Form.tsmSave.Enabled)

            p.Click(p.Form.tsmSave)
            Assert.Contains("Save Account data on server", p.Messages.Last)
            Assert.Equal("Inspect", p.Form._SSManager.DataAccessModePanel.Text)
            ' The account line is identified by its prefix followed by the twelve account digits.
            Assert.Contains(File.ReadAllLines(Path.Combine(p.DataFolder, "accounts.txt")), Function(l) l.StartsWith("0126102703000000") AndAlso l.Contains("Bus routes"))
            Dim lines = File.ReadAllLines(Path.Combine(p.DataFolder, "budget.txt")).Where(Function(l) l.Contains("IMPORT")).ToArray
            Assert.Equal(2, lines.Length)
            ' The amount 250.5 is stored with two decimals as "250.50".
            Assert.Contains(lines, Function(l) l.StartsWith("012600102703000000") AndAlso l.Contains("250.50") AndAlso l.Contains("New routes"))

            ' Double-clicking an imported account opens it on Account Maintenance.
            ProgramHarness.DoubleClickCell(p.Form.qgImport, 1, "gImpAcctclass")
            ' The imported account opens on Account Maintenance formatted with dashes, and its
            ' grid shows the imported detail description.
            Assert.Same(p.Form.tabpAcct, p.Form.TabcApp.SelectedTab)
            Assert.Equal("10-270-300-0000", p.Form.qacAccount.FormattedText)
            Assert.Contains(p.Form.qgAcct.Rows.Cast(Of DataGridViewRow), Function(r) r.Cells.Cast(Of DataGridViewCell).Any(Function(c) Convert.ToString(c.Value) = "New routes"))
        End Using
    End Sub

    <Fact>
    Public Sub CheckMarksErrorsAndWarningsAndStaysInCheckModeThenACleanCheckCountsNone()
        ' Account 10-110-100-0002 is locked in this copy of the data.
        Dim lockOne = Sub(folder As String)
                          Dim f = Path.Combine(folder, "accounts.txt")
                          ' Only the line of account 10-110-100-0002 is changed; every other line
                          ' is written back as it was.
                          File.WriteAllLines(f, File.ReadAllLines(f).Select(Function(l) If(l.StartsWith("0126101101000002"), l.Replace("OADMN", "LADMN"), l)))
                      End Sub
        Using p As New ProgramHarness(prepare:=lockOne)
            ' The four rows are a known account, an account not in the chart, an inactive account
            ' and the locked one.
            ImportFile(p, "Allowed", "10-110-100-0001,1,0", "99-999-999-9999,1,0", "10-260-500-0000,1,0", "10-110-100-0002,1,0")
            CheckData(p)
            Assert.Equal({"", "ERROR: Acctclass is not in the GL chart of accounts", "ERROR: Acctclass is inactive in the GL chart of accounts", "WARN: Account is locked"}, Cells(p, "gImpStatusDescription"))
            Assert.Equal("Check Complete...  Errors: 2  Warnings: 1 - Check 'Status Desc' Column", p.Form._SSManager.MessagePanel.Text)
            ' These results appear only in the status panel, with no message box; because errors
            ' were found, the mode stays Check and Save stays disabled.
            Assert.Empty(p.Messages)
            Assert.Equal("Check", p.Form._SSManager.DataAccessModePanel.Text)
            Assert.False(p.Form.tsmSave.Enabled)
            ' A file of accounts already on file then checks clean: no counts are left from before.
            p.Click(p.Form.tsmInspect)
            ImportFile(p, "Allowed", "10-110-100-0001,1,0", "10-110-400-0001,1,0")
            CheckData(p)
            Assert.Equal({"", ""}, Cells(p, "gImpStatusDescription"))
            Assert.Equal("Check complete...   OK Check Account data with server - ", p.Messages.Last)
        End Using
    End Sub

    <Fact>
    Public Sub CheckStopsAtTheErrorMaximumAndChecksAFullLastBatch()
        Using p As New ProgramHarness()
            ' 135 rows fill the last batch exactly; 21 unknown accounts pass the server's maximum of 20 errors.
            ImportFile(p, "Allowed", Enumerable.Range(1, 135).Select(Function(i) If(i <= 21, "99" & i.ToString("0000000000"), "101101000001") & ",1,0").ToArray)
            CheckData(p)
            Assert.Contains("Maximum number of import errors reached", p.Messages.Single)
            ' Only 20 rows are marked, although 21 of the accounts are unknown.
            Assert.Equal(20, Cells(p, "gImpStatusDescription").Count(Function(s) s.StartsWith("ERROR:")))
        End Using
    End Sub

    <Fact>
    Public Sub ACheckThatTimesOutSendsNoFurtherBatchAndIsNotTakenAsChecked()
        Using p As New ProgramHarness()
            ' 1001 rows need a second batch of one row after the first 1000.
            ImportFile(p, "Allowed", Enumerable.Repeat("10-110-100-0001,1,0", 1001).ToArray)
            ' The framework reports a server timeout while the first batch of 1000 is checked. The server
            ' sends two statuses a batch.
            Dim statuses As Integer = 0
            ' The private _ImportData field is read by reflection to get the import object whose
            ' ImportCheckDone ends a batch's wait.
            Dim import = CType(GetType(frmMain).GetField("_ImportData", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(p.Form), InfoImport)
            Dim timeout As MySocketCallBack.NotifyReceiveStatusEventHandler =
                Sub()
                    statuses += 1
                    ' The timeout is raised at the first status of the first batch, while the
                    ' batch is still being checked.
                    If statuses = 1 Then EntryPoint._SocketCallBack.ReceiveServerTimeout()
                    ' Nothing would end the wait of a batch sent after the timeout; the program's own handler does, so the test can fail.
                    If statuses = 3 Then AddHandler EntryPoint._SocketCallBack.NotifyReceiveComplete, AddressOf import.ImportCheckDone
                End Sub
            AddHandler EntryPoint._SocketCallBack.NotifyReceiveStatus, timeout
            Try
                CheckData(p)
            Finally
                RemoveHandler EntryPoint._SocketCallBack.NotifyReceiveStatus, timeout
            End Try
            ' Two statuses means only the first batch was checked and the second was never sent.
            Assert.Equal(2, statuses)
            Assert.Empty(p.Messages)
            Assert.Equal("Check", p.Form._SSManager.DataAccessModePanel.Text)
            Assert.False(p.Form.tsmSave.Enabled)
        End Using
    End Sub

    <Fact>
    Public Sub ASecondImportWithFewerRowsReplacesTheFirst()
        Using p As New ProgramHarness()
            ' Six rows, so that row 4 can be made the current row.
            ImportFile(p, "Allowed", "10-110-100-0001,100", "10-110-100-0002,200", "10-110-200-0001,300", "10-110-200-0002,400", "10-110-400-0001,500", "10-110-400-0002,600")
            p.Form.qgImport.CurrentCell = p.Form.qgImport.Rows(4).Cells("gImpAcctclass")
            ' The second import has only two rows, fewer than the current row index 4, and must
            ' still show exactly its own rows.
            ImportFile(p, "Allowed", "10-110-100-0001,10", "10-110-100-0002,20")
            Assert.Equal({"101101000001", "101101000002"}, Cells(p, "gImpAcctclass"))
        End Using
    End Sub

    <Fact>
    Public Sub DoubleClickIsRefusedUntilTheImportIsSavedOrAbandoned()
        Using p As New ProgramHarness()
            ImportFile(p, "Allowed", "10-110-100-0001,1000,2")
            ' One press only enters Check mode, which is enough for the double-click to be
            ' refused.
            p.Click(p.Form.tsmChange)
            ProgramHarness.DoubleClickCell(p.Form.qgImport, 0, "gImpAcctclass")
            Assert.StartsWith("Please save or cancel changes before", p.Messages.Single)
            Assert.Same(p.Form.tabpImport, p.Form.TabcApp.SelectedTab)
        End Using
    End Sub

    <Fact>
    Public Sub InspectAbandonsTheImportAfterThePrompt()
        Using p As New ProgramHarness()
            ImportFile(p, "Allowed", "10-110-100-0001,1000,2")
            p.Click(p.Form.tsmChange)
            ' The answer is queued before Inspect raises the save prompt.
            p.Answers.Enqueue(DialogResult.No)
            p.Click(p.Form.tsmInspect)
            Assert.EndsWith("Yes No Save Changes?", p.Messages.Single)
            ' Answering No abandons the import: the grid is emptied and the mode returns to
            ' Inspect.
            Assert.Equal(0, p.Form.qgImport.RowCount)
            Assert.Equal("Inspect", p.Form._SSManager.DataAccessModePanel.Text)
        End Using
    End Sub

End Class
