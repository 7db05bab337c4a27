' Each test starts the program through ProgramHarness under one user name, then checks the main
' window's tabs, its district, year and model boxes, and the messages gathered during start-up. An
' optional second argument receives the settings directory and can change files there before
' start-up. Using disposes each harness before the next one is built.
Imports DALRANO

''' <summary>The program's start-up: the window opens with the tabs the user's security strings allow.</summary>
Public Class StartupTests

    <Fact>
    Public Sub EveryTabIsOpenForAUserGrantedAll()
        Using p As New ProgramHarness("BUDGET")
            For Each page As TabPage In p.Form.TabcApp.TabPages
                Assert.True(page.Enabled, page.Name)
                Assert.DoesNotContain("N/A", page.Text)
            Next
            ' For BUDGET, start-up selects district 01, year 2026 and a model whose text begins
            ' with "00 ".
            Assert.Equal("01", p.Form.qcbDistrict.Text)
            Assert.Equal("2026", p.Form.qcbYear.Text)
            Assert.StartsWith("00 ", p.Form.qcbModel.Text)
        End Using
    End Sub

    <Fact>
    Public Sub OnlyASavedDistrictOrYearOtherThanTheUsersOwnIsWarnedOf()
        Using p As New ProgramHarness("NOBODY")
            ' NOBODY is expected to start without any message beginning "Warning".
            Assert.DoesNotContain(p.Messages, Function(m) m.StartsWith("Warning"))
        End Using
        ' Rewriting the saved LASTDISTRICT from 01 to 02 makes it differ from BUDGET's default 01,
        ' which should raise the warning.
        Using p As New ProgramHarness("BUDGET", Sub(dir) File.WriteAllText(Path.Combine(dir, "settings.txt"), File.ReadAllText(Path.Combine(dir, "settings.txt")).Replace("LASTDISTRICT                  01", "LASTDISTRICT                  02")))
            Assert.Contains(p.Messages, Function(m) m.StartsWith("Warning: Current District(02)/Year(2026) setting different than your default District(01)/Year(2026)"))
        End Using
    End Sub

    <Fact>
    Public Sub RefusedTabsAreMarkedNotAvailableAndClosed()
        Using p As New ProgramHarness("CLERK")
            ' The clerk must find each of these four tabs disabled, with a caption ending " -
            ' N/A".
            For Each name In {"tabpModel", "tabpImport", "tabpbenefitMapping", "tabpBudgetAction"}
                Dim page = p.Form.TabcApp.TabPages(name)
                Assert.False(page.Enabled, name)
                Assert.EndsWith(" - N/A", page.Text)
            Next
            For Each name In {"tabpAcct", "tabpQuick"}
                Assert.True(p.Form.TabcApp.TabPages(name).Enabled, name)
            Next
            Assert.False(p.Form.gbAction.Enabled)
            ' The clerk's rules allow only the user's own district.
            Assert.Equal(New String() {"02"}, p.Form.qcbDistrict.Items.Cast(Of Object).Select(Function(o) o.ToString).ToArray)
        End Using
    End Sub

End Class
