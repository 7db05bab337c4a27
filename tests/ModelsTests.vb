Imports DALRANO

''' <summary>The Models tab and the district, year and model-type selectors.</summary>
Public Class ModelsTests

    ''' <summary>Shows the Models tab and chooses the year, which lists that year's models.</summary>
    Private Shared Function Open(Optional ByVal prepare As Action(Of String) = Nothing, Optional ByVal year As String = "2025", Optional ByVal culture As String = Nothing) As ProgramHarness
        ' The first constructor argument is left at its default.
        Dim p As New ProgramHarness(, prepare, culture)
        p.Form.TabcApp.SelectedTab = p.Form.tabpModel
        ' A year absent from the list gives an index of -1, which leaves no year selected.
        p.Form.qcbYear.SelectedIndex = p.Form.qcbYear.Items.IndexOf(year)
        p.Pump()
        Return p
    End Function

    Private Shared Function Cell(ByVal p As ProgramHarness, ByVal row As Integer, ByVal col As String) As String
        ' The cell must hold a value.
        Return p.Form.qgModels.Rows(row).Cells(col).Value.ToString
    End Function

    Private Shared Function ModelList(ByVal p As ProgramHarness) As String
        Return String.Join(";", p.Form.qcbModel.Items.Cast(Of Object))
    End Function

    ''' <summary>Types text into a model's description as a user does, leaving the cell after.</summary>
    Private Shared Sub TypeDesc(ByVal p As ProgramHarness, ByVal row As Integer, ByVal text As String)
        Dim g = p.Form.qgModels
        g.CurrentCell = g.Rows(row).Cells("Desc")
        ' BeginEdit(True) selects the cell's text, so the new text replaces it.
        g.BeginEdit(True)
        g.EditingControl.Text = text
        ' Moving the current cell to Model commits the typed text and ends the edit, as leaving
        ' the cell does for a user.
        g.CurrentCell = g.Rows(row).Cells("Model")
        p.Pump()
    End Sub

    <Fact>
    Public Sub ChoosingYearOrDistrictListsItsModelsAndKeepsTheChosenModel()
        Using p = Open()
            Dim f = p.Form
            Assert.Equal(100, f.qgModels.RowCount)
            Assert.Equal("Adopted budget|Open|ADMN|1614000.00|404500.00|16", String.Join("|", {"Desc", "Status", "AuditID", "Revenue", "Expense", "AccountCount"}.Select(Function(c) Cell(p, 0, c))))
            Assert.Equal("Closed", Cell(p, 3, "Status"))
            Assert.Equal("00 Adopted budget;01 Proposed budget;02 Prior revision", ModelList(p))
            ' The model is chosen before the district changes, so the next asserts can check that
            ' the change keeps it.
            f.qcbModel.SelectedIndex = 1
            f.qcbDistrict.SelectedIndex = f.qcbDistrict.Items.IndexOf("02")
            p.Pump()
            ' Revenue now comes from district 02's models.
            Assert.Equal("1616000.00", Cell(p, 0, "Revenue"))
            Assert.Equal("01 Proposed budget", f.qcbModel.Text)
            Assert.True(f.tsmChange.Enabled)
        End Using
    End Sub

    <Fact>
    Public Sub ChangingTheYearOrTheModelTypeClearsTheLinesQuickEntryHadLoaded()
        Using p As New ProgramHarness
            ' Quick Entry's search is reached through its Filter tab.
            p.Form.tabcBudgets.SelectedTab = p.Form.tabpFilter
            p.Pump()
            p.Click(p.Form.tsmSearch)
            Assert.True(p.Form.qgQuick.Visible)
            p.Form.qcbYear.SelectedIndex = p.Form.qcbYear.Items.IndexOf("2025")
            p.Pump()
            ' Changing the year clears the lines that were loaded: the grid is hidden and the
            ' count returns to 0.
            Assert.False(p.Form.qgQuick.Visible)
            Assert.Equal("0", p.Form.qtbLines.Text)
            p.Form.tabcBudgets.SelectedTab = p.Form.tabpFilter
            p.Pump()
            p.Click(p.Form.tsmSearch)
            ' A new search loads 16 lines for the chosen year.
            Assert.Equal("16", p.Form.qtbLines.Text)
            p.Form.rbFilterActuals.Checked = True
            p.Pump()
            Assert.Equal("00 Actuals", p.Form.qcbModel.Text)
            ' Switching to the Actuals type picks "00 Actuals" and clears the loaded lines as
            ' well.
            Assert.Equal("0", p.Form.qtbLines.Text)
            Assert.False(p.Form.qgQuick.Visible Or p.Form.tsmChange.Enabled)
        End Using
    End Sub

    <Fact>
    Public Sub RevenueAndExpenseAreSummedFromTheModelsBudgetLinesByAccountType()
        ' Model 01 of 2026 holds the lines of model 00 plus 3,750 revenue and 11,250 expense.
        Using p = Open(year:="2026")
            ' Model 01 adds 3,750 revenue to 1,618,000 for 1,621,750, and 11,250 expense to
            ' 416,500 for 427,750. Row 2's model has no revenue lines, which shows as 0.00.
            Assert.Equal({"1618000.00", "416500.00", "1621750.00", "427750.00", "0.00"}, {Cell(p, 0, "Revenue"), Cell(p, 0, "Expense"), Cell(p, 1, "Revenue"), Cell(p, 1, "Expense"), Cell(p, 2, "Revenue")})
        End Using
    End Sub

    <Fact>
    Public Sub TheActualsTypeListsOnlyActualsModels()
        Using p = Open()
            p.Form.rbFilterActuals.Checked = True
            p.Pump()
            Assert.Equal("Actuals", Cell(p, 0, "Desc"))
            Assert.Equal("Closed", Cell(p, 1, "Status"))
            Assert.Equal("00 Actuals", ModelList(p))
            ' Switching back to Budget restores the full budget model list.
            p.Form.rbFilterBudget.Checked = True
            p.Pump()
            Assert.Equal("00 Adopted budget;01 Proposed budget;02 Prior revision", ModelList(p))
        End Using
    End Sub

    <Theory>
    <InlineData("YAA0D", "00 Adopted budget")>
    <InlineData("YAA1S", "01 Proposed budget")>
    Public Sub UsersLimitedToOneModelSeeOnlyThatModel(ByVal bde001 As String, ByVal only As String)
        ' The user's BDE001 rights in usersec.txt are replaced with the value under test before
        ' the program starts.
        Dim limit As Action(Of String) = Sub(folder) File.WriteAllText(Path.Combine(folder, "usersec.txt"), File.ReadAllText(Path.Combine(folder, "usersec.txt")).Replace("BDE001  YAA0 ", "BDE001  " & bde001))
        Using p = Open(prepare:=limit)
            Assert.Equal(only, ModelList(p))
            ' Mid(only, 4) drops the three-character number and space, for example "00 Adopted
            ' budget" becomes "Adopted budget", which must match the grid's last row.
            Assert.Equal(Mid(only, 4), Cell(p, p.Form.qgModels.RowCount - 1, "Desc"))
        End Using
    End Sub

    <Fact>
    Public Sub ChangeLocksTheSelectorsAndADescriptionReopensAClosedModel()
        Using p = Open()
            Dim f = p.Form
            p.Click(f.tsmChange)
            Assert.True(f.qgModels.Editable)
            ' While in Change, none of the selectors can be used.
            Assert.False(f.qcbDistrict.Enabled Or f.qcbYear.Enabled Or f.rbFilterActuals.Enabled Or f.rbFilterBudget.Enabled)
            Assert.True(f.tsmSave.Enabled)
            TypeDesc(p, 5, "Board draft")
            ' After the description is edited, row 5 reads Open.
            Assert.Equal("Open", Cell(p, 5, "Status"))
        End Using
    End Sub

    <Fact>
    Public Sub DeleteClosesTheModelAndSaveTakesItOffTheModelList()
        Using p = Open()
            Dim f = p.Form
            p.Click(f.tsmChange)
            f.qgModels.CurrentCell = f.qgModels.Rows(1).Cells("Desc")
            ' Delete asks for confirmation first, then marks the row as deleted by setting its
            ' description and closing it.
            p.Click(f.tsmDelete)
            Assert.Contains(p.Messages, Function(m) m.Contains("Really Delete this model"))
            Assert.Equal("Deleted by user|Closed", Cell(p, 1, "Desc") & "|" & Cell(p, 1, "Status"))
            p.Click(f.tsmSave)
            ' After the save, model 01 no longer appears in the model list.
            Assert.Equal("00 Adopted budget;02 Prior revision", ModelList(p))
            Assert.Contains(File.ReadAllLines(Path.Combine(p.DataFolder, "models.txt")), Function(l) l.StartsWith("01250101") AndAlso l.Contains("Deleted by user"))
        End Using
    End Sub

    <Fact>
    Public Sub SaveStoresTheChangedModelAndShowsItWithANewAuditStamp()
        ' Also where dates read day first.
        Using p = Open(culture:="en-GB")
            Dim f = p.Form
            p.Click(f.tsmChange)
            TypeDesc(p, 5, "Board draft")
            p.Click(f.tsmSave)
            Assert.Equal("Inspect", f._SSManager.DataAccessModePanel.Text)
            ' The save stamps the row with the saving user's ID and an update count of 1.
            Assert.Equal("Board draft|Open|BUDG|1", String.Join("|", {"Desc", "Status", "AuditID", "UpdateCount"}.Select(Function(c) Cell(p, 5, c))))
            ' CDate reads the audit date under the en-GB culture, and only its date part must
            ' equal today.
            Assert.Equal(Date.Today, CDate(f.qgModels.Rows(5).Cells("AuditDate").Value).Date)
            ' The renamed model appears in the list under its number with the new description.
            Assert.Contains("05 Board draft", ModelList(p))
            Assert.Contains(File.ReadAllLines(Path.Combine(p.DataFolder, "models.txt")), Function(l) l.StartsWith("01250105") AndAlso l.Contains("Board draft"))
        End Using
    End Sub

    <Fact>
    Public Sub InspectAsksOnlyAboutEditsKeepsThemWhenTheUserReturnsAndAbandonsThemOtherwise()
        Using p = Open()
            Dim f = p.Form
            p.Click(f.tsmChange)
            p.Click(f.tsmInspect)
            ' No prompt appears when nothing was edited, and the mode returns to Inspect straight
            ' away.
            Assert.Empty(p.Messages)
            Assert.Equal("Inspect", f._SSManager.DataAccessModePanel.Text)
            p.Click(f.tsmChange)
            TypeDesc(p, 0, "Renamed")
            ' Answering Yes keeps the user in Change with the edit in place.
            p.Answers.Enqueue(DialogResult.Yes)
            p.Click(f.tsmInspect)
            Assert.Equal("Change", f._SSManager.DataAccessModePanel.Text)
            Assert.True(f.qgModels.Editable)
            p.Answers.Enqueue(DialogResult.No)
            p.Click(f.tsmInspect)
            ' Answering No abandons the edit: the description is restored, the selectors are
            ' re-enabled and the grid is no longer editable.
            Assert.Equal("Adopted budget", Cell(p, 0, "Desc"))
            Assert.True(f.qcbDistrict.Enabled And f.rbFilterBudget.Enabled)
            Assert.False(f.qgModels.Editable)
        End Using
    End Sub

End Class
