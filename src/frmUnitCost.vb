''' <summary>
''' Collects a unit cost and an FTE figure, shows their product as the total, and returns all three
''' through UnitCost_UC, UnitCost_FTE and UnitCost_Total when the form closes. Each box's LostFocus
''' handler turns blank or non-numeric entries into 0, reformats to four decimals and recomputes the
''' total; Save copies the boxes out, Cancel zeroes them.
''' </summary>
Public Class frmUnitCost
    Private Sub qtbUnitCost_LostFocus(sender As Object, e As EventArgs) Handles qtbUnitCost.LostFocus
        If qtbUnitCost.Text.Length = 0 Or Not (IsNumeric(qtbUnitCost.Text)) Then
            qtbUnitCost.Text = "0"
        End If

        If qtbFTE.Text.Length = 0 Or Not (IsNumeric(qtbFTE.Text)) Then
            qtbFTE.Text = "0"
        End If

        qtbUnitCost.Text = String.Format("{0:###,##0.0000}", CDec(qtbUnitCost.Text))
        ' For example, FTE 1.5 and unit cost 1234.5 give a total of 1,851.7500.
        qtbTotal.Text = String.Format("{0:###,##0.0000}", CDec(qtbFTE.Text) * CDec(qtbUnitCost.Text))

        ' A zero total, including one caused by a zero FTE or unit cost, disables Save.
        If CDec(qtbTotal.Text) <> 0 Then
            qtbSave.Enabled = True
        Else
            qtbSave.Enabled = False
        End If
    End Sub

    Private Sub qtbSave_Click(sender As Object, e As EventArgs) Handles qtbSave.Click
        ' Reads back the formatted text, so saved values carry the four-decimal rounding shown on
        ' screen.
        UnitCost_UC = CDec(qtbUnitCost.Text)
        UnitCost_FTE = CDec(qtbFTE.Text)
        UnitCost_Total = CDec(qtbTotal.Text)
        Me.Close()
    End Sub

    Private Sub qcbCancel_Click(sender As Object, e As EventArgs) Handles qcbCancel.Click
        ' Cancel reports zeros rather than leaving earlier results in these values.
        UnitCost_UC = 0
        UnitCost_FTE = 0
        UnitCost_Total = 0
        Me.Close()
    End Sub

    Private Sub qtbFTE_LostFocus(sender As Object, e As EventArgs) Handles qtbFTE.LostFocus
        If qtbUnitCost.Text.Length = 0 Or Not (IsNumeric(qtbUnitCost.Text)) Then
            qtbUnitCost.Text = "0"
        End If
        If qtbFTE.Text.Length = 0 Or Not (IsNumeric(qtbFTE.Text)) Then
            qtbFTE.Text = "0"
        End If
        ' Only FTE is clamped, to ±999.9999; unit cost has no bound.
        If CDec(qtbFTE.Text) > 999.9999 Then
            qtbFTE.Text = "999.9999"
        End If
        If CDec(qtbFTE.Text) < -999.9999 Then
            qtbFTE.Text = "-999.9999"
        End If

        qtbFTE.Text = String.Format("{0:##0.0000}", CDec(qtbFTE.Text))
        qtbTotal.Text = String.Format("{0:###,##0.0000}", CDec(qtbFTE.Text) * CDec(qtbUnitCost.Text))

        If CDec(qtbTotal.Text) <> 0 Then
            qtbSave.Enabled = True
        Else
            qtbSave.Enabled = False
        End If
    End Sub


End Class
