' Routes toolbar and menu command text to the main form's handlers, and holds the grid-output,
' delete-checkbox and account-sort commands it dispatches to. cmdCentral matches the trimmed
' command text and calls the matching handler. A static flag stops a second command from starting
' while one is still running. If a command arrives during that time on a search tab, it marks the
' search as cancelled.
Option Strict Off
Option Explicit On

Imports TELTANORSystem.GUI.Controls
Imports TELTANORSystem.DB
Imports TELTANORSystem.DB.Controls
Imports TELTANORSystem.Shared
Imports TELTANORSystem.GUI
Imports TELTANORSystem.GUI.Controls.DataGridView
Imports TELTANORSystem.DB.Functions
Imports TELTANORSystem.TELTANORNetBase
Imports System.Math
Partial Public Class frmMain
	Inherits System.Windows.Forms.Form
	Implements ITerminator

#Region "17 lines: Windows Form Designer generated code "
	Public Property CustomSortNormal() As Boolean
		Get
			Return _CustomSortNormal
		End Get
		Set(ByVal value As Boolean)
			_CustomSortNormal = value
		End Set
	End Property

	Public Property CustomSortChanged() As Boolean
		Get
			Return _CustomSortChanged
		End Get
		Set(ByVal value As Boolean)
			_CustomSortChanged = value
		End Set
	End Property
#End Region
#Region "Subs that call toolstrip items"
#End Region
#Region "Constant between versions"
	Private Sub cmdGridOutput()
		' Which grid is output depends on the selected tab name. Most branches swallow output
		' exceptions, but the tabpBudgetAction branch has no Try, so its exceptions reach the
		' caller.
		Select Case TabcApp.SelectedTab.Name
			Case "tabpModel"
				Try
					qgModels.OutputGrid()
				Catch ex As Exception

				End Try
			Case "tabpAcct"
				Try
					If qgAcct.Visible Then
						qgAcct.OutputGrid()
					End If
				Catch ex As Exception

				End Try
			Case "tabpImport"
				Try
					If qgImport.Visible Then
						qgImport.OutputGrid()
					End If
				Catch ex As Exception

				End Try
			Case "tabpBudgetAction"
				If TabcBudgetAction.SelectedTab.Name = "tabpBudgetActionSearch" Then
					qgBudgetActionSearchResults.OutputGrid()
				Else
					qgBudgetAction.OutputGrid()
				End If
			Case Else
				' Any other tab falls through to the budgets tab control, where tabpFilter does
				' nothing and only a visible qgQuick is output.
				Select Case tabcBudgets.SelectedTab.Name
					Case "tabpFilter"
					Case "tabpEntry"
						Try
							If qgQuick.Visible Then
								qgQuick.OutputGrid()
							End If
						Catch ex As Exception

						End Try
				End Select
		End Select
	End Sub
	Private Sub cmdCheck(ByVal CheckIt As Boolean)
		Dim i As Integer
		Try
			' Sets the QEDelete cell of every row to CheckIt. An exception stops the loop, so rows
			' already set stay changed.
			For i = 0 To qgQuick.RowCount - 1
				qgQuick.Rows(i).Cells.Item("QEDelete").Value = CheckIt
			Next i
		Catch ex As Exception

		End Try
	End Sub
	Private Sub cmdSetUpAccountSort()
		' Reset the Sort.
		_CustomSortChanged = False
		Dim objForm As New frmSetupSort
		' Any dialog result except Cancel re-sorts the account column.
		If objForm.ShowDialog <> DialogResult.Cancel Then

			SortAcctColumn(True)
		End If
		objForm.Dispose()
	End Sub
#Region "End of Sub Actions"
	Private Sub cmdCentral(ByVal strCommand As String)
		' A Static local keeps its value between calls, so it is still True when a nested or
		' repeated call arrives before the first one ends.
		Static blnReEntry As Boolean
		If Not blnReEntry Then
			blnReEntry = True
			Try
			' The plain and shortcut-labelled texts reach the same handler: "Save" and "Save [F9]"
			' both call cmdSave. Text matching no Case does nothing.
			Select Case strCommand.Trim
				Case "Clear Selection", "Clear Selection [Ctrl+F1]"
					cmdClear()
				Case "Check All 'Delete'"
					cmdCheck(True)
				Case "Uncheck All 'Delete'"
					cmdCheck(False)
				Case "Setup Account Column Sort [Ctrl+S]"
					cmdSetUpAccountSort()
				Case "Save", "Save [F9]"
					cmdSave()
				Case "Add", "Add [Ctrl+F6]"
					cmdAdd()
				Case "Change", "Change [Ctrl+F9]", "Check Data [Ctrl+F9]", "Check Data"
					cmdChange(False)
				Case "Inspect", "Inspect [Ctrl+F5]"
					cmdInspect()
				Case "Delete", "Delete [Ctrl+F8]", "Delete detail line", "Delete detail line [Ctrl+F8]"
					cmdDelete()
				Case "Delete Acct across all models [Ctrl+Shift+F8]", "Delete Acct across all models"
					cmdDeleteAllAccts()
				Case "Search", "Search [F3]"
					cmdSearch()
				Case "Import Data", "Import [Ctrl+I]"
					cmdImport()
				Case "Grid Output [Shift+F11]", "Grid Output"
					cmdGridOutput()
				Case "Print Screen", "Print Screen [F11]"
					cmdPrintScreen()
				Case "About"
					EntryPoint.ShowAbout()
			End Select
			Finally
				' Clearing the flag in Finally means an exception in a handler does not block
				' every later command.
				blnReEntry = False
			End Try

		ElseIf ((TabcApp.SelectedTab.Name = "tabpBudgetAction" And _
			TabcBudgetAction.SelectedTab.Name = "tabpBudgetActionSearch") Or _
			(TabcApp.SelectedTab.Name = "tabpQuick" And _
			tabcBudgets.SelectedTab.Name = "tabpFilter")) And _
			tsMain.Items(1).ToolTipText = "Cancel Search [F3]" Then

			' Reached only while another command is running, on a search tab whose tooltip still
			' reads "Cancel Search [F3]".
			tsMain.Items(1).ToolTipText = "Cancelled..."
			tsbSearch.Enabled = False
		End If


	End Sub
#End Region
#End Region

End Class
