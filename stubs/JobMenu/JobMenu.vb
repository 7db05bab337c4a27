' Stand-in for the maker's job menu program (qssjobmenu.exe): no jobs here, it only shows the menu
' group, level and title it was started with (arguments KEY=VALUE, separated by commas).
Imports System.Windows.Forms

Module JobMenu
    Sub Main(ByVal args() As String)
        Dim pairs As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)
        For Each part As String In String.Join(" ", args).Split(","c)
            Dim eq As Integer = part.IndexOf("="c)
            If eq > 0 Then pairs(part.Substring(0, eq).Trim) = part.Substring(eq + 1).Trim
        Next
        Dim value = Function(key As String) If(pairs.ContainsKey(key), pairs(key), "")
        Using frm As New Form With {.Text = value("TITLE"), .Width = 420, .Height = 140}
            frm.Controls.Add(New Label With {.Dock = DockStyle.Fill,
                .Text = "Menu group: " & value("MENUGROUP") & vbCrLf & "Level: " & value("LEVEL") & vbCrLf & "(stand-in job menu: no jobs)"})
            Application.Run(frm)
        End Using
    End Sub
End Module
