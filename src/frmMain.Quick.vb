Imports TELTANORSystem.GUI.Controls

''' <summary>The account field names of the district and the Quick Entry filter's field rows.</summary>
Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Reads the district's account fields (05/01) for the chosen district and year, lays out the
    ''' account boxes by them and lists them in the twelve field filters, each with a blank first
    ''' entry and the field's mnemonic as its tag.
    ''' </summary>
    Private Sub SetupFieldNamesandAccounts(ByVal modelValid As Boolean)
        Dim spec As New FieldNames.FieldName_DATA(True)
        spec.Info(0).ID = Strings.Left(qcbDistrict.Text & "  ", 2) & Mid(qcbYear.Text, 3, 2)
        _FieldNames.Search(_MySocketProxy, spec)

        Dim lengths As New List(Of Integer)
        With _FieldNames.Result_data
            For i As Integer = 0 To 15
                ' The reply's ID holds the field's start and length in the stripped account.
                .FieldStart(i) = CInt(Val(Mid(.Info(i).ID, 1, 2)))
                .FieldLength(i) = CInt(Val(Mid(.Info(i).ID, 3, 2)))
                If .FieldLength(i) > 0 Then lengths.Add(.FieldLength(i))
            Next
        End With
        If lengths.Count > 0 Then
            For Each box As TELTANORAccountClass In {TeltanorAccountClass0, TeltanorAccountClass1, TeltanorAccountClass2, TeltanorAccountClass3, TeltanorAccountClass4,
                                                      TeltanorAccountClass5, TeltanorAccountClass6, TeltanorAccountClass7, TeltanorAccountClass8, TeltanorAccountClass9, qacAccount, qacBAAcct}
                box.SetLayout(lengths.ToArray, "-"c)
            Next
            ' The account filters start over in the district's layout: the first takes every
            ' account, the others are blank; what was typed stays in their lists.
            For n As Integer = 0 To 9
                Dim box As TELTANORAccountClass = CType(tabpFilter.Controls("TeltanorAccountClass" & n), TELTANORAccountClass)
                box.Text = IIf(n = 0, box.FormatAcct(New String("?"c, lengths.Sum)), "")
            Next
        End If

        For n As Integer = 0 To 11
            Dim cbo As TELTANORComboBox = FieldCombo(n)
            cbo.Items.Clear()
            cbo.AddItem("", "")
            With _FieldNames.Result_data
                For i As Integer = 0 To 15
                    If .FieldLength(i) > 0 Then cbo.AddItem(.Info(i).Name.Trim, .Info(i).Mneumonic.Trim)
                Next
            End With
            cbo.SelectedIndex = 0
        Next
    End Sub

    Private Function FieldCombo(ByVal n As Integer) As TELTANORComboBox
        Return CType(Controls.Find("qcbField" & n, True)(0), TELTANORComboBox)
    End Function

    ''' <summary>
    ''' A field chosen in a filter row sizes its From and To boxes to the field's length and opens
    ''' them; the blank entry clears and closes them.
    ''' </summary>
    Private Sub qcbField_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles qcbField0.SelectedIndexChanged, qcbField1.SelectedIndexChanged,
            qcbField2.SelectedIndexChanged, qcbField3.SelectedIndexChanged, qcbField4.SelectedIndexChanged, qcbField5.SelectedIndexChanged, qcbField6.SelectedIndexChanged,
            qcbField7.SelectedIndexChanged, qcbField8.SelectedIndexChanged, qcbField9.SelectedIndexChanged, qcbField10.SelectedIndexChanged, qcbField11.SelectedIndexChanged
        Dim cbo As TELTANORComboBox = CType(sender, TELTANORComboBox)
        Dim n As String = cbo.Name.Substring("qcbField".Length)
        Dim mnemonic As String = cbo.ListItemTag(cbo.SelectedIndex).ToString.Trim
        Dim chosen As Boolean = mnemonic.Length > 0
        For Each name As String In {"qtbFrom", "qtbTo", "qcbFieldExc"}
            Dim found As Control() = Controls.Find(name & n, True)
            If found.Length = 0 Then Continue For
            Dim box As Control = found(0)
            If TypeOf box Is TextBox Then
                box.Text = ""
                If chosen Then CType(box, TextBox).MaxLength = _FieldNames.Result_data.FieldMaxLen(mnemonic)
            ElseIf TypeOf box Is CheckBox Then
                CType(box, CheckBox).Checked = False
            End If
            box.Enabled = chosen
        Next
    End Sub

    ''' <summary>
    ''' The budget action number is typed only when the model's district does not number actions
    ''' itself; ticking "create a budget action" opens the box for it.
    ''' </summary>
    Private Sub qcbCreateBudgetAction_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles qcbCreateBudgetAction.CheckedChanged
        SetActionNumberEditable()
    End Sub

    Private Sub SetActionNumberEditable()
        qtbActionNumber.Editable = qcbCreateBudgetAction.Checked And Not _ModelMaintData.BudgetActionAutoNumber
    End Sub

    ''' <summary>
    ''' A number from 1 to 999999 is shown with six digits; anything else goes back to "**AUTO**",
    ''' or to blank when the number must be typed.
    ''' </summary>
    Private Sub qtbActionNumber_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles qtbActionNumber.LostFocus
        If IsNumeric(qtbActionNumber.Text) AndAlso Val(qtbActionNumber.Text) >= 1 AndAlso Val(qtbActionNumber.Text) <= 999999 Then
            qtbActionNumber.Text = Format(Val(qtbActionNumber.Text), "000000")
        Else
            qtbActionNumber.Text = IIf(_ModelMaintData.BudgetActionAutoNumber, "**AUTO**", "")
        End If
    End Sub

End Class
