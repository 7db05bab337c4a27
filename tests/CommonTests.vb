Imports DALRANO
Imports System.Drawing
Imports System.Reflection
Imports TELTANORSystem.GUI.Controls

''' <summary>The window's common commands: toolbar, keys, tab change, grid output, print, about, status, reports menu, settings, exit.</summary>
Public Class CommonTests

    ''' <summary>A mouse click on a toolbar button, as the toolbar (or its overflow, where the button sits there) receives it.</summary>
    Friend Shared Sub ClickToolbar(ByVal item As ToolStripItem)
        ' The click point sits 3 pixels inside the item's top-left corner; item.Bounds is measured
        ' in the coordinates of the strip that holds the item, so the point lands on the button on
        ' the main toolbar and on the overflow drop-down alike.
        Dim e As New MouseEventArgs(MouseButtons.Left, 1, item.Bounds.X + 3, item.Bounds.Y + 3, 0)
        ' Move, then down, then up, in that order: the move makes the strip take the button as the
        ' one under the mouse, and the up that follows a down on the same button is what the strip
        ' treats as a click.
        For Each name In {"OnMouseMove", "OnMouseDown", "OnMouseUp"}
            ' The mouse handlers are protected, so they are reached by reflection;
            ' GetCurrentParent is the overflow drop-down while the button sits there, and Invoke
            ' dispatches to that strip's own override.
            GetType(ToolStrip).GetMethod(name, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(item.GetCurrentParent, {e})
        Next
        ProgramHarness.Pump()
    End Sub

    <Fact>
    Public Sub ToolbarSearchRunsAndASecondPressCancels()
        ' 150 more accounts, so the search asks whether to go on past 100.
        Using p As New ProgramHarness("BUDGET", Sub(dir)
                                                    Dim f = Path.Combine(dir, "accounts.txt")
                                                    Dim model = File.ReadLines(f).First(Function(l) l.StartsWith("0126"))
                                                    ' The 150 copies keep the model line and replace its
                                                    ' four characters from position 12 with 5000 to
                                                    ' 5149. For example, n = 5000 gives the first 12
                                                    ' characters, then "5000", then the rest from 16 on,
                                                    ' so every copy has the model's length.
                                                    File.AppendAllLines(f, Enumerable.Range(5000, 150).Select(Function(n) model.Substring(0, 12) & n & model.Substring(16)))
                                                End Sub)
            p.Form.TabcApp.SelectedTab = p.Form.tabpQuick
            p.Form.qcbMaxLines.SelectedIndex = 1
            ' The answer is queued before the search starts because the prompt is raised while the
            ' search is running.
            p.Answers.Enqueue(DialogResult.No) ' keep 250 lines
            Dim tip As String = Nothing
            ' The handler runs on each receive-status notification during the search. The first
            ' call records the tooltip of the toolbar's second item while the search is under way
            ' and presses Search again. Once tip is set, later calls return at once, so exactly
            ' one second press happens.
            Dim secondPress As MySocketCallBack.NotifyReceiveStatusEventHandler = Sub()
                                                                                     If tip IsNot Nothing Then Exit Sub
                                                                                     tip = p.Form.tsMain.Items(1).ToolTipText
                                                                                     ClickToolbar(p.Form.tsbSearch)
                                                                                 End Sub
            ' _SocketCallBack is shared, so the handler is removed in Finally; otherwise it would
            ' still fire in later tests even if the click threw.
            AddHandler EntryPoint._SocketCallBack.NotifyReceiveStatus, secondPress
            Try
                ClickToolbar(p.Form.tsbSearch)
            Finally
                RemoveHandler EntryPoint._SocketCallBack.NotifyReceiveStatus, secondPress
            End Try
            ' The tooltip read mid-search shows the Search button had turned into Cancel; the grid
            ' then holds 100 rows, not all of the accounts.
            Assert.Equal("Cancel Search [F3]", tip)
            Assert.Equal(100, p.Form.qgQuick.RowCount)
        End Using
    End Sub

    <Fact>
    Public Sub PromisedKeyOfADisabledMenuItemRunsItsToolbarButton()
        Using p As New ProgramHarness()
            ' Only the menu item is disabled; the toolbar button and the F11 key stay as they
            ' were.
            p.Form.tsmPrint.Enabled = False
            ' The key as the window receives it: the menu shortcuts first, then the form's KeyDown.
            Dim target As Control = If(p.Form.ActiveControl, p.Form)
            ' &H100 is the Win32 WM_KEYDOWN message, with the key code of F11 as its wParam.
            Dim m = Message.Create(target.Handle, &H100, New IntPtr(Keys.F11), IntPtr.Zero)
            ' False means no menu shortcut took the key, as expected with the item disabled, so
            ' the message goes on to the normal key handling.
            Assert.False(target.PreProcessMessage(m))
            ' ProcessKeyMessage is protected; calling it by reflection passes the key on to the
            ' form's KeyDown handling, as the window would.
            GetType(Control).GetMethod("ProcessKeyMessage", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(target, {m})
            ProgramHarness.Pump()
            Assert.Equal("Screen print has been routed to local printer", p.Form._SSManager.MessagePanel.Text)
        End Using
    End Sub

    <Fact>
    Public Sub ChangingTabAppliesItsDistrictRulesAndToolbar()
        ' Models (BDE003) is limited to the user's own district; the other tabs (BDE001) are not.
        Using p As New ProgramHarness("BUDGET", Sub(dir) File.WriteAllLines(Path.Combine(dir, "usersec.txt"), File.ReadAllLines(Path.Combine(dir, "usersec.txt")).Select(Function(l) l.Replace("BDE003  YAA", "BDE003  YNA"))))
            ' The district list is joined into one string such as "01,02", so the allowed
            ' districts can be compared in a single assert.
            Dim districts = Function() String.Join(",", p.Form.qcbDistrict.Items.Cast(Of Object))
            p.Form.TabcApp.SelectedTab = p.Form.tabpQuick
            ProgramHarness.Pump()
            ' On Quick Entry the user sees both districts and may search.
            Assert.Equal("01,02", districts())
            Assert.True(p.Form.tsbSearch.Enabled)
            p.Form.TabcApp.SelectedTab = p.Form.tabpModel
            ProgramHarness.Pump()
            ' On Models only "01" is offered and the Search button is disabled.
            Assert.Equal("01", districts())
            Assert.False(p.Form.tsbSearch.Enabled)
        End Using
    End Sub

    <Fact>
    Public Sub EnteringATabTheFirstTimeHeadsItsAccountColumnWithTheAccountTitle()
        Using p As New ProgramHarness()
            ' The same title is expected on two tabs whose account columns have different names.
            Const title = "Fd Res Dis Desc Y Objt Func Goal Locn St1 St02"
            p.Form.TabcApp.SelectedTab = p.Form.tabpBudgetAction
            ProgramHarness.Pump()
            Assert.Equal(title, p.Form.qgBudgetAction.Columns("gBAAcct").HeaderText)
            p.Form.TabcApp.SelectedTab = p.Form.tabpBenefitMapping
            ProgramHarness.Pump()
            Assert.Equal(title, p.Form.qgBenefitAcctclassToColumn.Columns("gBenAtoCAcctclass").HeaderText)
        End Using
    End Sub

    <Fact>
    Public Sub GridOutputWritesTheVisibleGridToTheChosenFile()
        Using p As New ProgramHarness()
            Dim file = Path.Combine(p.DataFolder, "models.csv")
            ' ChooseFile is shared, so pointing it at the path skips the file dialog here, and it
            ' is reset in Finally so later tests are not affected.
            TELTANORGridNET.ChooseFile = Function(title, save) file
            Try
                p.Form.TabcApp.SelectedTab = p.Form.tabpModel
                p.Click(p.Form.tsmGridOutput)
            Finally
                TELTANORGridNET.ChooseFile = Nothing
            End Try
            Dim lines = IO.File.ReadAllLines(file)
            ' One header line plus one line for each grid row.
            Assert.Equal(p.Form.qgModels.RowCount + 1, lines.Length)
            Assert.Contains(p.Form.qgModels.Columns(0).HeaderText, lines(0))
            Assert.Contains(p.Messages, Function(m) m.EndsWith("Output grid")) ' the box telling where
        End Using
    End Sub

    <Fact>
    Public Sub PrintScreenFromTheToolbarOverflowWritesThePictureOfTheWindowOnceAndSaysItWasRouted()
        Using p As New ProgramHarness()
            ' The button must start on the overflow for this test to exercise that path.
            Assert.True(p.Form.tsbPrint.IsOnOverflow)
            ' Opening the overflow makes the drop-down the button's current parent, which
            ' ClickToolbar then clicks.
            p.Form.tsMain.OverflowButton.ShowDropDown()
            ProgramHarness.Pump()
            ClickToolbar(p.Form.tsbPrint)
            ' Assert.Single requires exactly one picture in the print folder, so a second capture
            ' would fail the test.
            Dim png = Assert.Single(Directory.GetFiles(Path.Combine(p.DataFolder, "print"), "*.png"))
            Using img As New Bitmap(png)
                ' The menus, toolbar, tabs and text in their colours, not one plain background.
                Dim colours = (From x In Enumerable.Range(0, img.Width \ 4), y In Enumerable.Range(0, img.Height \ 4) Select img.GetPixel(x * 4, y * 4)).Distinct.Count
                Assert.True(colours > 20, colours & " colours")
            End Using
            Assert.Equal("Screen print has been routed to local printer", p.Form._SSManager.MessagePanel.Text)
        End Using
    End Sub

    <Fact>
    Public Sub AboutShowsNameAndVersionAndShowStatusTheLoggedMessages()
        Using p As New ProgramHarness()
            p.Click(p.Form.AboutToolStripMenuItem)
            ' The expected version is read from the assembly holding frmMain, so the test follows
            ' whatever version that assembly carries.
            Assert.Contains(p.Messages, Function(m) m.Contains("Budget Development (DALRANO)") AndAlso m.Contains("Version " & GetType(frmMain).Assembly.GetName.Version.ToString))
            ' The message is logged just before Show Status, so it must appear in the status box
            ' shown next.
            p.Form.DisplayStatus("checking the status log")
            p.Click(p.Form.mnuShowStatus)
            Assert.Contains(p.Messages, Function(m) m.Contains("checking the status log"))
        End Using
    End Sub

    <Fact>
    Public Sub ReportsMenuStartsTheJobMenuWithItsGroupAndTitle()
        Using p As New ProgramHarness()
            ' The job menu processes already running are recorded first, so only the one started
            ' by this click is picked out.
            Dim before = JobMenus()
            p.Click(p.Form.ToolStripMenuItem3)
            Dim started As Integer() = Nothing
            ' The process starts asynchronously, so WaitFor polls until a new one appears.
            ProgramHarness.WaitFor(Function()
                                       started = JobMenus().Except(before).ToArray
                                       Return started.Length > 0
                                   End Function)
            ' /proc/<pid>/cmdline separates the arguments with NUL characters; turning them into
            ' spaces lets the asserts search the whole command line.
            Dim cmdLine = IO.File.ReadAllText("/proc/" & started(0) & "/cmdline").Replace(ControlChars.NullChar, " ")
            ' The process is killed before the asserts, so it is ended whether they pass or not.
            Process.GetProcessById(started(0)).Kill()
            Assert.Contains("MENUGROUP=FINRBUDGET", cmdLine)
            Assert.Contains("TITLE=Budget Reports/Processes", cmdLine)
        End Using
    End Sub

    ''' <summary>
    ''' Lists the numeric directories of /proc, which are the process IDs, and keeps those whose
    ''' command line mentions qssjobmenu.exe. A process that ends between the listing and the read
    ''' raises IOException and is skipped.
    ''' </summary>
    Private Shared Function JobMenus() As Integer()
        Return Directory.GetDirectories("/proc").Select(Function(d) Path.GetFileName(d)).Where(Function(n) n.All(AddressOf Char.IsDigit)) _
            .Where(Function(n)
                       Try
                           Return IO.File.ReadAllText("/proc/" & n & "/cmdline").Contains("qssjobmenu.exe")
                       Catch ex As IOException
                           Return False
                       End Try
                   End Function).Select(Function(n) CInt(n)).ToArray
    End Function

    <Fact>
    Public Sub ExitSavesTheSettingsAndTheNextStartAppliesThem()
        Dim settings As String
        Using p As New ProgramHarness()
            AddHandler p.Form.FormClosing, Sub(s, e) e.Cancel = True ' the program would end the test run
            p.Form.qcbMaxLines.SelectedIndex = 2
            ' These values differ from the defaults, so finding them on the next start shows they
            ' came from the saved file.
            p.Form.Bounds = New Rectangle(20, 10, 1000, 760)
            p.Click(p.Form.mnuExit)
            ' The settings text is read before the harness is disposed, while its data folder
            ' still exists.
            settings = IO.File.ReadAllText(Path.Combine(p.DataFolder, "settings.txt"))
        End Using
        ' The second harness writes the saved text into its own data folder before the program
        ' starts, so the start reads it.
        Using p As New ProgramHarness("BUDGET", Sub(dir) IO.File.WriteAllText(Path.Combine(dir, "settings.txt"), settings))
            Assert.Equal(2, p.Form.qcbMaxLines.SelectedIndex)
            Assert.Equal(New Rectangle(20, 10, 1000, 760), p.Form.Bounds)
        End Using
    End Sub

    <Fact>
    Public Sub ClearSettingsOnExitClearsThem()
        Using p As New ProgramHarness()
            AddHandler p.Form.FormClosing, Sub(s, e) e.Cancel = True
            p.Click(p.Form.mnuClearSettings)
            p.Click(p.Form.mnuExit)
            ' After Clear Settings and Exit, no line of the settings file may begin with the
            ' "BUDGET " key.
            Assert.DoesNotContain(IO.File.ReadAllLines(Path.Combine(p.DataFolder, "settings.txt")), Function(l) l.StartsWith("BUDGET "))
        End Using
    End Sub

End Class
