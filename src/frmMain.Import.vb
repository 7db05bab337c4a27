''' <summary>The Import Accounts tab's grid: a double click on an imported account opens it on Account Maintenance.</summary>
Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Like its twins on the Quick Entry and Budget Action grids. Both tabs must be in Inspect mode;
    ''' the import grid holds the account stripped of its delimiters, so it is formatted first.
    ''' </summary>
    Private Sub qgImport_CellContentDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles qgImport.CellContentDoubleClick
        If _ImportMode <> Program_Modes.Inspect Then
            MsgBox("Please save or cancel changes before changing to Account Maintenance", MsgBoxStyle.Information, "Switch to Account Maintenance")
            Exit Sub
        End If
        If e.RowIndex > -1 AndAlso e.ColumnIndex = qgImport.Columns("gImpAcctclass").Index Then
            If _AcctMode = Program_Modes.Inspect Then
                TabcApp.SelectedTab = TabcApp.TabPages("tabpAcct")
                Application.DoEvents()
                qacAccount.FormattedText = qacAccount.FormatAcct(qgImport.CurrentCell.Value.ToString)
                InvokeAcctSearch()
                qgAcct.Focus()
            Else
                MsgBox("Unable to show this account because account maintenance is in change mode.", MsgBoxStyle.Information, "Show Account")
            End If
        End If
    End Sub

End Class
