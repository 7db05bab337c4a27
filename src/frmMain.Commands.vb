''' <summary>
''' The window's common commands: the toolbar, the shortcut keys no menu item takes, the change of
''' the main tab and the settings saved on closing.
''' </summary>
Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' A toolbar button runs the command its caption names, as the menu items do, on the toolbar or
    ''' in its overflow (whose ItemClicked Mono raises instead of the toolbar's): each button's Click.
    ''' </summary>
    Private Sub HookToolbarButtons(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Load
        For Each item As ToolStripItem In tsMain.Items
            AddHandler item.Click, Sub(b, a)
                                       tsMain.OverflowButton.HideDropDown() ' closed first, as a menu is
                                       cmdCentral(DirectCast(b, ToolStripItem).Text)
                                   End Sub
        Next
    End Sub

    ''' <summary>A toolbar button whose image is blank shows its caption instead.</summary>
    Private Sub ShowBlankToolbarButtonsAsText(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Load
        For Each b As ToolStripButton In tsMain.Items.OfType(Of ToolStripButton)()
            Dim bmp As Bitmap = TryCast(b.Image, Bitmap)
            If bmp Is Nothing OrElse Enumerable.Range(0, bmp.Width * bmp.Height).All(Function(i) bmp.GetPixel(i Mod bmp.Width, i \ bmp.Width).A = 0) Then
                b.DisplayStyle = ToolStripItemDisplayStyle.Text
            End If
        Next
    End Sub

    ''' <summary>
    ''' A key that no enabled menu item took runs the enabled toolbar button whose caption
    ''' promises it, e.g. "Setup Account Column Sort [Ctrl+S]".
    ''' </summary>
    Private Sub frmMain_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles Me.KeyDown
        Dim key As String = (e.KeyData And Keys.KeyCode).ToString
        If e.Shift Then key = "Shift+" & key
        If e.Control Then key = "Ctrl+" & key
        For Each item As ToolStripItem In tsMain.Items
            If item.Enabled AndAlso item.Text.EndsWith("[" & key & "]") Then
                e.Handled = True
                e.SuppressKeyPress = True
                cmdCentral(item.Text)
                Exit Sub
            End If
        Next
    End Sub

    ''' <summary>The new tab's district and year rules apply once the change has gone through, as TabcApp_Selecting applied them.</summary>
    Private Sub TabcApp_Selected(ByVal sender As Object, ByVal e As TabControlEventArgs) Handles TabcApp.Selected
        If e.TabPage IsNot Nothing AndAlso Not _InitialDIYearSetup Then ApplyDistrictYearRules(e.TabPage)
    End Sub

    Private Sub TabcApp_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles TabcApp.SelectedIndexChanged
        If Not _InitialDIYearSetup Then SetMode_ToolBarandStatus()
    End Sub

    ''' <summary>Closing (File > Exit too) stores the user's settings, or clears them when asked to.</summary>
    Private Sub frmMain_FormClosing(ByVal sender As Object, ByVal e As FormClosingEventArgs) Handles Me.FormClosing
        SaveSettings()
    End Sub

End Class
