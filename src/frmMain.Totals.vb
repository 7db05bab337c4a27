''' <summary>The totals boxes of the Account Maintenance, Quick Entry and Budget Action tabs.</summary>
Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>Adds a column over the grid's data rows, or only over those the filter keeps.</summary>
    Private Function GridSum(ByVal grid As DataGridView, ByVal column As String, Optional ByVal keep As Func(Of DataRowView, Boolean) = Nothing) As Decimal
        Dim total As Decimal = 0
        For Each row As DataGridViewRow In grid.Rows
            Dim drv As DataRowView = TryCast(row.DataBoundItem, DataRowView)
            If drv Is Nothing OrElse IsDBNull(drv(column)) Then Continue For
            If keep Is Nothing OrElse keep(drv) Then total += CDec(drv(column))
        Next
        Return total
    End Function

    ''' <summary>Account totals: amount, FTE, unit cost per FTE, the GL working budget and the change against it.</summary>
    Private Sub ShowTotals()
        Dim amount As Decimal = GridSum(qgAcct, "gACAmountNew")
        Dim fte As Decimal = GridSum(qgAcct, "gACFTENew")
        Dim fteAmount As Decimal = GridSum(qgAcct, "gACAmountNew", Function(r) Not IsDBNull(r("gACFTENew")) AndAlso CDec(r("gACFTENew")) > 0)
        qtbTotalAmount.Text = Format(amount, "C2")
        qtbTotalFTE.Text = Format(fte, "N4")
        qtbTotalUC.Text = If(fte > 0, Format(fteAmount / fte, "C4"), "")
        Dim working As Decimal = If(_AcctData.Result_GLAccount Is Nothing, 0D, _AcctData.Result_GLAccount.Working)
        qtbWorking.Text = Format(working, "C2")
        qtbAffectofChange.Text = Format(amount - working, "C2")
    End Sub

    ''' <summary>
    ''' Quick Entry totals: original, change and new amount and FTE; or, with "Inc/Exp/Cust.", the
    ''' new amounts of the accounts whose object code lies in the income, expense and custom
    ''' ranges (the third box shows income less expense when "show difference" is ticked).
    ''' </summary>
    Private Sub ShowQuickTotals()
        If rbAmt.Checked Then
            Dim org As Decimal = GridSum(qgQuick, "QEAmountOriginal")
            Dim nw As Decimal = GridSum(qgQuick, "QEAmountNew")
            qtbQuickAmtOrg.Text = Format(org, "N2")
            qtbQuickAmtChg.Text = Format(nw - org, "N2")
            qtbQuickAmtNew.Text = Format(nw, "N2")
            org = GridSum(qgQuick, "QEFTEOriginal")
            nw = GridSum(qgQuick, "QEFTENew")
            qtbQuickFTEOrg.Text = Format(org, "N4")
            qtbQuickFTEChg.Text = Format(nw - org, "N4")
            qtbQuickFTENew.Text = Format(nw, "N4")
        Else
            Dim income As Decimal = ObjectRangeTotal(qtbRevStart.Text, qtbRevEnd.Text)
            Dim expense As Decimal = ObjectRangeTotal(qtbExpStart.Text, qtbExpEnd.Text)
            qtbQuickAmtOrg.Text = Format(income, "N2")
            qtbQuickAmtChg.Text = Format(expense, "N2")
            qtbQuickAmtNew.Text = Format(IIf(qcbShowDif.Checked, income - expense, ObjectRangeTotal(qtbCustomStart.Text, qtbCustomEnd.Text)), "N2")
            qtbQuickFTEOrg.Text = "" : qtbQuickFTEChg.Text = "" : qtbQuickFTENew.Text = ""
        End If
    End Sub

    ''' <summary>The new amounts of the Quick Entry rows whose object code lies between first and last.</summary>
    Private Function ObjectRangeTotal(ByVal first As String, ByVal last As String) As Decimal
        If first.Trim = "" OrElse last.Trim = "" Then Return 0
        Return GridSum(qgQuick, "QEAmountNew", Function(r)
                                                   Dim obj As Double = Val(ObjectCode(StripAcct(r("QEAccount"))))
                                                   Return obj >= Val(first) AndAlso obj <= Val(last)
                                               End Function)
    End Function

    ''' <summary>The object segment of a stripped account: the field whose name begins "OBJ" in the field names.</summary>
    Private Function ObjectCode(ByVal acct As String) As String
        With _FieldNames.Result_data
            For i As Integer = 0 To 15
                If .Info(i).Name IsNot Nothing AndAlso .Info(i).Name.Trim.ToUpper.StartsWith("OBJ") AndAlso .FieldLength(i) > 0 Then
                    Return Mid(acct, .FieldStart(i), .FieldLength(i))
                End If
            Next
        End With
        Return ""
    End Function

    ''' <summary>Budget Action entry totals: rows and the total change.</summary>
    Private Sub ShowTotalsOne()
        qtbBATotalLines.Text = qgBudgetAction.RowCount.ToString
        qtbBATotal.Text = Format(GridSum(qgBudgetAction, "gBAAmount"), "N2")
    End Sub

    ''' <summary>Budget Action search totals, in the status strip: lines found and their amount, or that none were found.</summary>
    Private Sub ShowTotalsAll()
        If _BudgetActionData.RecordCountAll = 0 Then DisplayStatus("No budget actions found") : Exit Sub
        DisplayStatus("Budget action lines: " & _BudgetActionData.RecordCountAll & "   Total amount: " & Format(GridSum(qgBudgetActionSearchResults, "gBASearchAmount"), "N2"))
    End Sub

End Class
