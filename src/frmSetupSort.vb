''' <summary>
''' Setup Account Column Sort: the user picks, in order, up to 16 account fields and for each the
''' first position and the number of positions to use. OK stores them as the form's sort fields
''' and switches the account column to that custom order; Normal goes back to the plain order.
''' </summary>
Public Class frmSetupSort
    Inherits System.Windows.Forms.Form

    Friend WithEvents grdFields As New DataGridView
    ''' <summary>
    ''' OK and Normal both carry DialogResult.OK, so either one closes the dialog as OK once its
    ''' Click handler has set the main form's sort flags; only Cancel leaves them untouched.
    ''' </summary>
    Friend WithEvents cmdOK As New Button With {.Text = "OK", .DialogResult = DialogResult.OK}
    Friend WithEvents cmdNormal As New Button With {.Text = "Normal", .DialogResult = DialogResult.OK}
    Friend WithEvents cmdCancel As New Button With {.Text = "Cancel", .DialogResult = DialogResult.Cancel}

    Public Sub New()
        Text = "Setup Account Column Sort"
        FormBorderStyle = FormBorderStyle.FixedDialog
        StartPosition = FormStartPosition.CenterParent
        ClientSize = New Size(420, 330)
        MinimizeBox = False : MaximizeBox = False
        AcceptButton = cmdOK : CancelButton = cmdCancel

        Dim field As New DataGridViewComboBoxColumn With {.Name = "Field", .HeaderText = "Field", .Width = 170}
        ' The blank first choice lets a user clear a row: FieldIndex gives -1 for it, so its
        ' positions are blanked and OK skips the row.
        field.Items.Add("")
        With _mainForm.FieldNames.Result_data
            For j As Integer = 0 To 15
                ' Only the named slots among the 16 field slots become choices, trimmed, because
                ' FieldIndex matches them back by the same trimmed name.
                If .Info(j).Name IsNot Nothing AndAlso .Info(j).Name.Trim <> "" Then field.Items.Add(.Info(j).Name.Trim)
            Next
        End With
        grdFields.Columns.Add(field)
        grdFields.Columns.Add(New DataGridViewTextBoxColumn With {.Name = "First", .HeaderText = "First position", .Width = 100})
        grdFields.Columns.Add(New DataGridViewTextBoxColumn With {.Name = "Count", .HeaderText = "Positions", .Width = 80})
        grdFields.SetBounds(8, 8, 404, 280)
        grdFields.AllowUserToAddRows = False
        grdFields.RowHeadersVisible = False
        ' The grid always holds 16 rows, one per stored sort slot, and AllowUserToAddRows is off,
        ' so 16 is the most fields a user can pick; unused slots show as blank rows.
        For i As Integer = 0 To 15
            Dim s As FieldNames.SortFieldInfo = _mainForm.FieldNames(i)
            If s.Name IsNot Nothing AndAlso s.Name.Trim <> "" Then
                grdFields.Rows.Add(s.Name.Trim, s.FirstPositionInFieldToUse.ToString, s.TotalPositionsToUseFromField.ToString)
            Else
                grdFields.Rows.Add("", "", "")
            End If
        Next
        cmdOK.SetBounds(172, 296, 75, 26)
        cmdNormal.SetBounds(254, 296, 75, 26)
        cmdCancel.SetBounds(336, 296, 75, 26)
        Controls.AddRange(New Control() {grdFields, cmdOK, cmdNormal, cmdCancel})
    End Sub

    ''' <summary>A chosen field takes position 1 and all its positions unless others are typed.</summary>
    Private Sub grdFields_CellValueChanged(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles grdFields.CellValueChanged
        ' Only a change in the Field column resets a row's positions, so numbers typed into First
        ' or Count stay until another field is chosen.
        If e.RowIndex < 0 OrElse e.ColumnIndex <> 0 Then Exit Sub
        Dim row As DataGridViewRow = grdFields.Rows(e.RowIndex)
        Dim j As Integer = FieldIndex(CStr(row.Cells("Field").Value))
        If j < 0 Then
            row.Cells("First").Value = "" : row.Cells("Count").Value = ""
        Else
            row.Cells("First").Value = "1"
            ' For example, a field 4 positions long gets First 1 and Count 4, which is the whole
            ' field.
            row.Cells("Count").Value = _mainForm.FieldNames.Result_data.FieldLength(j).ToString
        End If
    End Sub

    Private Function FieldIndex(ByVal name As String) As Integer
        If name Is Nothing OrElse name.Trim = "" Then Return -1
        With _mainForm.FieldNames.Result_data
            For j As Integer = 0 To 15
                If .Info(j).Name IsNot Nothing AndAlso .Info(j).Name.Trim = name.Trim Then Return j
            Next
        End With
        Return -1
    End Function

    Private Sub cmdOK_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdOK.Click
        ' Commits the cell still being edited so that the loop below reads its value.
        grdFields.EndEdit()
        Dim names As FieldNames = _mainForm.FieldNames
        ' The slots are cleared and refilled from slot 0 in grid order, so blank rows leave no
        ' gaps: fields picked in rows 1 and 3 become slots 0 and 1.
        names.RemoveAllSortFields()
        Dim n As Integer = 0
        For Each row As DataGridViewRow In grdFields.Rows
            Dim j As Integer = FieldIndex(CStr(row.Cells("Field").Value))
            If j < 0 Then Continue For
            Dim length As Integer = names.Result_data.FieldLength(j)
            ' Non-numeric text reads as 0. First is kept within 1 to the field's length, and Count
            ' within 1 to the positions left after First. For a 4-position field, First 2 with
            ' Count 9 gives 2 and 3, and First 6 with Count 0 gives 4 and 1.
            Dim first As Integer = Math.Min(Math.Max(CInt(Val(row.Cells("First").Value)), 1), length)
            Dim count As Integer = Math.Min(Math.Max(CInt(Val(row.Cells("Count").Value)), 1), length - first + 1)
            Dim info As New FieldNames.SortFieldInfo(True)
            info.Name = names.Result_data.Info(j).Name
            info.FieldsStartingPositionInAcctclass = names.Result_data.FieldStart(j)
            info.FieldLength = length
            info.FirstPositionInFieldToUse = first
            info.TotalPositionsToUseFromField = count
            names(n) = info
            n += 1
        Next
        ' When no row names a field, OK acts like Normal and asks for the plain order.
        _mainForm.CustomSortNormal = (n = 0)
        _mainForm.CustomSortChanged = True
    End Sub

    Private Sub cmdNormal_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdNormal.Click
        ' The stored sort fields are left as they were; only the flags switch the column back to
        ' its plain order.
        _mainForm.CustomSortNormal = True
        _mainForm.CustomSortChanged = True
    End Sub

End Class
