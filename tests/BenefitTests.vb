Imports DALRANO

''' <summary>The Benefit Mapping tab: its three maps searched, changed, saved and abandoned.</summary>
Public Class BenefitTests

    ''' <summary>Types text into a cell as a user would and leaves the cell (which validates it).</summary>
    Private Shared Sub Type(ByVal p As ProgramHarness, ByVal g As DataGridView, ByVal row As Integer, ByVal col As String, ByVal text As String)
        ' The current cell moves to column 1 when col is column 0, and to column 0 otherwise.
        ' Either way it leaves the edited cell on the same row, so the edit is committed and the
        ' cell is validated.
        g.CurrentCell = g.Rows(row).Cells(col)
        g.BeginEdit(True)
        g.EditingControl.Text = text
        g.CurrentCell = g.Rows(row).Cells(If(g.Columns(col).Index = 0, 1, 0))
        p.Pump()
    End Sub

    Private Shared Function Cell(ByVal g As DataGridView, ByVal row As Integer, ByVal col As String) As String
        ' FormattedValue gives the text as displayed, so padding and decimals such as 07 or
        ' 12.5000 are compared as the user sees them.
        Return g.Rows(row).Cells(col).FormattedValue.ToString
    End Function

    ''' <summary>The stored lines of a map table for district 01, year 26.</summary>
    Private Shared Function Stored(ByVal p As ProgramHarness, ByVal table As String) As String()
        ' ben_row_amt keys start with 010126 while the other map tables start with 0126, so both
        ' prefixes are kept. TrimEnd drops trailing padding so whole stored lines can be compared.
        Return File.ReadAllLines(Path.Combine(p.DataFolder, table & ".txt")).Where(Function(l) l.StartsWith("0126") OrElse l.StartsWith("010126")).Select(Function(l) l.TrimEnd).ToArray
    End Function

    Private Shared Function Open(ByVal subTab As String) As ProgramHarness
        Dim p As New ProgramHarness()
        p.Form.TabcApp.SelectedTab = p.Form.tabpBenefitMapping
        ' Each Pump lets the handling of the tab being entered, which loads the maps, finish
        ' before the next selection.
        p.Pump()
        p.Form.tabcBenefitMapping.SelectedTab = p.Form.tabcBenefitMapping.TabPages(subTab)
        p.Pump()
        Return p
    End Function

    <Fact>
    Public Sub AcctclassToColumnIsShownChangedWithARowDeletedAndSaved()
        Using p = Open("tabpBenefitAcctclassToColumn")
            Dim g = p.Form.qgBenefitAcctclassToColumn
            Assert.Equal(4, g.RowCount) ' three stored rows and the new-row line
            Assert.Equal("10-110-100-0001", Cell(g, 0, "gBenAtoCAcctclass"))
            p.Click(p.Form.tsmChange)
            ' Row 0 gets column 7 and row 1 is deleted, so the save writes two lines, the first
            ' with 07 after 0126. Afterwards the grid holds those two rows plus the new-row line,
            ' and the mode returns to Inspect.
            Type(p, g, 0, "gBenAtoCColumn", "7")
            g.CurrentCell = g.Rows(1).Cells(0)
            p.Click(p.Form.tsmDelete)
            p.Click(p.Form.tsmSave)
            Assert.Equal({"012607101101000001", "012602201201000001"}, Stored(p, "ben_acct_col"))
            Assert.Equal(3, g.RowCount)
            Assert.Equal("07", Cell(g, 0, "gBenAtoCColumn"))
            Assert.Equal("Inspect", p.Form._SSManager.DataAccessModePanel.Text)
        End Using
    End Sub

    <Fact>
    Public Sub AColumnOutside0To20IsRefused()
        Using p = Open("tabpBenefitAcctclassToColumn")
            Dim g = p.Form.qgBenefitAcctclassToColumn
            p.Click(p.Form.tsmChange)
            ' Each value just outside 0 to 20, or not a number, sets the row error and raises one
            ' message, three in all. 20, the top of the range, is accepted and clears the error.
            For Each bad In {"21", "-1", "x"}
                Type(p, g, 0, "gBenAtoCColumn", bad)
                Assert.Equal("The column must be between 0 to 20", g.Rows(0).ErrorText)
                Assert.Equal(0, g.CurrentCell.ColumnIndex)
            Next
            Assert.Equal(3, p.Messages.Count)
            Type(p, g, 0, "gBenAtoCColumn", "20")
            Assert.Equal("", g.Rows(0).ErrorText)
        End Using
    End Sub

    <Fact>
    Public Sub ObjectToRowIsShownChangedAndSavedAndNamesTheAmountRows()
        Using p = Open("tabpBenefitObjectToRow")
            Dim g = p.Form.qgBenefitObjectToRow
            ' The object-to-row grid always shows 90 rows, whether or not they are stored.
            Assert.Equal(90, g.RowCount)
            Assert.Equal("Retirement|00000999|00000210", String.Join("|", {"gBenOtoRName", "gBenOtoRMask", "gBenOtoRObject"}.Select(Function(c) Cell(g, 0, c))))
            p.Click(p.Form.tsmChange)
            ' Clearing the name of row 2 drops that row on save, so the stored numbers run 01, 02,
            ' 04, with row 3 becoming Dental. Each stored line holds the name padded to 16
            ' characters, then the object and the mask as eight digits each.
            Type(p, g, 0, "gBenOtoRObject", "215")
            Type(p, g, 2, "gBenOtoRName", "")
            Type(p, g, 3, "gBenOtoRName", "Dental")
            Type(p, g, 3, "gBenOtoRMask", "999")
            Type(p, g, 3, "gBenOtoRObject", "240")
            p.Click(p.Form.tsmSave)
            Assert.Equal({"012601Retirement      0000021500000999", "012602Social security 0000022000000999", "012604Dental          0000024000000999"}, Stored(p, "ben_obj_row"))
            Assert.Equal("00000215", Cell(g, 0, "gBenOtoRObject"))
            p.Form.tabcBenefitMapping.SelectedTab = p.Form.tabpBenefitAmountToRow
            p.Pump()
            ' The amount-to-row tab names its rows from this map as name / mask / object, so the
            ' new Dental row appears there.
            Assert.Equal("Dental / 00000999 / 00000240", Cell(p.Form.qgBenefitAmountToRow, 3, "gObjDesc"))
        End Using
    End Sub

    <Fact>
    Public Sub AnObjectMustBeNumeric()
        Using p = Open("tabpBenefitObjectToRow")
            Dim g = p.Form.qgBenefitObjectToRow
            p.Click(p.Form.tsmChange)
            ' 21A fails the numeric check with one message; 211 passes and clears the row error.
            Type(p, g, 0, "gBenOtoRObject", "21A")
            Assert.Equal("Object must be numeric", g.Rows(0).ErrorText)
            Assert.Single(p.Messages)
            Type(p, g, 0, "gBenOtoRObject", "211")
            Assert.Equal("", g.Rows(0).ErrorText)
        End Using
    End Sub

    <Fact>
    Public Sub AmountToRowShowsPercentsOver100AndSavesThemTimes100()
        Using p = Open("tabpBenefitAmountToRow")
            Dim g = p.Form.qgBenefitAmountToRow
            Assert.Equal(90, g.RowCount)
            Assert.Equal("Retirement / 00000999 / 00000210", Cell(g, 0, "gObjDesc"))
            ' Stored 1000.00 under P is 10 percent; 275.00 under D is 275 dollars.
            Assert.Equal("Percent 10.0000 Dollar 275.00", String.Join(" ", {"gAtoRODP0", "gAtoROAmt0", "gAtoRNDP1", "gAtoRNAmt1"}.Select(Function(c) Cell(g, 0, c))))
            p.Click(p.Form.tsmChange)
            ' Percents are stored times 100, so 12.5 is written as P 1250.00, while the dollar 300
            ' stays 300.00. Each field is a type letter followed by the amount right-aligned in
            ' nine characters.
            Type(p, g, 0, "gAtoROAmt0", "12.5")
            Type(p, g, 0, "gAtoRNAmt1", "300")
            ' The type cell of row 1 is set through Value instead of being typed. After that, 40
            ' saves as a dollar field, D 40.00.
            g.Rows(1).Cells("gAtoRODP2").Value = "Dollar"
            Type(p, g, 1, "gAtoROAmt2", "40")
            p.Click(p.Form.tsmSave)
            Dim rows = Stored(p, "ben_row_amt")
            Assert.StartsWith("0101262601P   1250.00P   1050.00D    250.00D    300.00", rows(0))
            Assert.StartsWith("0101262602P   2000.00P   2100.00D    500.00D    550.00D     40.00", rows(1))
            Assert.Equal("12.5000", Cell(g, 0, "gAtoROAmt0"))
            Assert.Equal("40.00", Cell(g, 1, "gAtoROAmt2"))
        End Using
    End Sub

    <Fact>
    Public Sub AmountsOutsideTheirRangeAreRefused()
        Using p = Open("tabpBenefitAmountToRow")
            Dim g = p.Form.qgBenefitAmountToRow
            p.Click(p.Form.tsmChange)
            ' Limits follow the cell's type: dollar cells take -99999.99 to 99999.99, and the
            ' other type takes -999.9999 to 999.9999. The boundary values pass and clear the
            ' error, and the two refusals give two messages.
            Type(p, g, 0, "gAtoRNAmt1", "100000")
            Assert.Equal("The Dollar amount must be between -99999.99 to 99999.99", g.Rows(0).ErrorText)
            Type(p, g, 0, "gAtoRNAmt1", "99999.99")
            Assert.Equal("", g.Rows(0).ErrorText)
            Type(p, g, 0, "gAtoROAmt0", "-1000")
            Assert.Equal("The FTE amount must be between -999.9999 to 999.9999", g.Rows(0).ErrorText)
            Type(p, g, 0, "gAtoROAmt0", "-999.9999")
            Assert.Equal("", g.Rows(0).ErrorText)
            Assert.Equal(2, p.Messages.Count)
        End Using
    End Sub

    <Fact>
    Public Sub InspectAsksAndAbandonsTheChanges()
        Using p = Open("tabpBenefitAcctclassToColumn")
            Dim g = p.Form.qgBenefitAcctclassToColumn
            p.Click(p.Form.tsmChange)
            Type(p, g, 0, "gBenAtoCColumn", "9")
            ' Yes means go back and save, so the first Inspect stays in Change with the grid
            ' editable. No on the second Inspect abandons and restores 01 without writing the
            ' file, after two prompts in all.
            p.Answers.Enqueue(DialogResult.Yes) ' return to save
            p.Click(p.Form.tsmInspect)
            Assert.Equal("Change", p.Form._SSManager.DataAccessModePanel.Text)
            Assert.True(g.Editable)
            p.Answers.Enqueue(DialogResult.No) ' abandon
            p.Click(p.Form.tsmInspect)
            Assert.Equal("Inspect", p.Form._SSManager.DataAccessModePanel.Text)
            Assert.Equal("01", Cell(g, 0, "gBenAtoCColumn"))
            Assert.False(g.Editable)
            Assert.Equal(2, p.Messages.Count)
            Assert.Equal(3, Stored(p, "ben_acct_col").Length)
        End Using
    End Sub

    <Fact>
    Public Sub AmountToRowDescriptionsAreNoChangeToAskAboutOrAbandon()
        Using p = Open("tabpBenefitAmountToRow")
            p.Click(p.Form.tsmChange)
            ' Change with no edit on this tab raises no prompt. The queued No is never used, and
            ' the descriptions survive the return to Inspect.
            p.Answers.Enqueue(DialogResult.No) ' abandon, were it asked
            p.Click(p.Form.tsmInspect)
            Assert.Empty(p.Messages)
            Assert.Equal("Inspect", p.Form._SSManager.DataAccessModePanel.Text)
            Assert.Equal("Retirement / 00000999 / 00000210", Cell(p.Form.qgBenefitAmountToRow, 0, "gObjDesc"))
        End Using
    End Sub

    <Fact>
    Public Sub EnteringTheTabSearchesTheAmountToRowSubTabShowing()
        Using p = Open("tabpBenefitAmountToRow")
            p.Form.TabcApp.SelectedTab = p.Form.tabpQuick
            p.Pump()
            ' Entering the tab again searches under the newly chosen year. With no maps for that
            ' year, the grid keeps its 90 rows, all blank.
            p.Form.qcbYear.SelectedItem = "2025" ' no maps are stored for 2025
            p.Pump()
            p.Form.TabcApp.SelectedTab = p.Form.tabpBenefitMapping
            p.Pump()
            Dim g = p.Form.qgBenefitAmountToRow
            Assert.Equal(90, g.RowCount)
            Assert.Equal("", Cell(g, 0, "gObjDesc"))
            Assert.Equal("", Cell(g, 0, "gAtoROAmt0"))
        End Using
    End Sub

End Class
