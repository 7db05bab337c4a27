' Imports spreadsheet data into one of two grids on the main form, chosen by the selected tab, and
' resets the quick-entry and import criteria controls. On the quick tab, the grid's import
' settings are described column by column, the user's data is read into the grid's import table,
' and each imported row is matched by account to an existing grid row, whose cells are overwritten
' in place. On the import tab, the imported dataset is bound directly to the import grid and
' summary totals are computed from it. Both paths depend on the grid's ImportUserData call
' returning True before any data is used. cmdClear hides the import grid and puts the filter,
' field and range controls back to their starting values.
Option Explicit On

Imports TELTANORSystem.TELTANORNetBase
Imports TELTANORSystem.TELTANORNetBase.Modules
Imports TELTANORSystem.TELTANORNetDatabases.TELTANORNetDatabase
Imports TELTANORSystem.TELTANORNetDatabases.NetDatabaseBuildMode
Imports TELTANORSystem.TELTANORNetDatabases.TELTANORNetDatabaseManager
Imports TELTANORSystem.GUI.Controls.TELTANORGridNET

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form
    Implements TELTANORSystem.TELTANORNetBase.ITerminator

#Region "Grid"

    ''' <summary>
    ''' Only the tabs named "tabpQuick" and "tabpImport" are handled, and any other selected tab
    ''' does nothing. Each branch configures the grid's import columns by index before calling
    ''' ImportUserData, so the column setup must be complete before that call.
    ''' </summary>
    Private Sub cmdImport()

        Dim rstr As String

        Dim rDbl As Double ' Need to check the amount/fte values when they are converted
        Dim sAcct As String
        Dim mModelName As String = ""
        Dim rowidx As Integer
        ' Both flags are gathered across all imported rows and reported once, after the loop, so a
        ' bad row never stops the rows after it.
        Dim ImportWarningsOccurred As Boolean = False
        Dim ImportErrorsOccurred As Boolean = False

        Select Case TabcApp.SelectedTab.Name

            Case "tabpQuick"

                ' The quick grid must already hold account rows to match against, so an empty grid
                ' ends the import before any columns are set up.
                If qgQuick.RowCount = 0 Then
                    Exit Sub
                End If

                'Collect ImportColumnHeader strs based on Import data in an array
                qgQuick.ImportColumns = 6
                ' Six import columns are declared; each index below must stay within 0 to 5.
                qgQuick.ImportMaximumRows = 50000
                ' Setup column 0 - acctclass
                qgQuick.ImportColumnHeader(0) = "Acctclass"
                qgQuick.ImportColumnDataName(0) = "Acctclass"
                qgQuick.ImportColumnType(0) = TELTANORSystem.GUI.Controls.TELTANORGridNET.ColumnImportType.IMPORT_TYPE_ACCTCLASS
                ' The minimum and maximum length are both the district's account-class length, so
                ' only accounts of exactly that length are accepted.
                qgQuick.ImportColumnStripAcct(0) = True
                qgQuick.ImportColumnRequired(0) = True
                qgQuick.ImportColumnMinLen(0) = _CurrentDistrict.AcctclassLen
                qgQuick.ImportColumnMaxLen(0) = _CurrentDistrict.AcctclassLen

                ' Setup column 1 - amount
                qgQuick.ImportColumnHeader(1) = "Amount"
                qgQuick.ImportColumnDataName(1) = "Amount"
                qgQuick.ImportColumnType(1) = TELTANORSystem.GUI.Controls.TELTANORGridNET.ColumnImportType.IMPORT_TYPE_CURRENCY
                qgQuick.ImportColumnRequired(1) = False
                ' The amount format allows two decimals and the FTE format four, matching the
                ' ranges checked later in the loop.
                qgQuick.ImportColumnFormat(1) = "#############0.00"

                ' Setup column 2 - fte
                qgQuick.ImportColumnHeader(2) = "FTE"
                qgQuick.ImportColumnDataName(2) = "FTE"
                qgQuick.ImportColumnType(2) = TELTANORSystem.GUI.Controls.TELTANORGridNET.ColumnImportType.IMPORT_TYPE_CURRENCY
                qgQuick.ImportColumnRequired(2) = False
                qgQuick.ImportColumnFormat(2) = "####0.0000"

                ' Setup column 3 - Description
                qgQuick.ImportColumnHeader(3) = "Description"
                qgQuick.ImportColumnDataName(3) = "Description"
                qgQuick.ImportColumnType(3) = TELTANORSystem.GUI.Controls.TELTANORGridNET.ColumnImportType.IMPORT_TYPE_STRING
                qgQuick.ImportColumnRequired(3) = False
                qgQuick.ImportColumnMaxLen(3) = 30

                ' Setup column 4 - Description2
                qgQuick.ImportColumnHeader(4) = "Description2"
                qgQuick.ImportColumnDataName(4) = "Description2"
                qgQuick.ImportColumnType(4) = TELTANORSystem.GUI.Controls.TELTANORGridNET.ColumnImportType.IMPORT_TYPE_STRING
                qgQuick.ImportColumnRequired(4) = False
                qgQuick.ImportColumnMaxLen(4) = 30

                ' This column is read as a plain string and is interpreted as a yes/no flag
                ' further down, not by the grid.
                qgQuick.ImportColumnHeader(5) = "Replace Amount"
                qgQuick.ImportColumnDataName(5) = "ReplaceAmount"
                qgQuick.ImportColumnType(5) = TELTANORSystem.GUI.Controls.TELTANORGridNET.ColumnImportType.IMPORT_TYPE_STRING
                qgQuick.ImportColumnRequired(5) = False
                qgQuick.ImportColumnMaxLen(5) = 30

                ' Double buffering is switched on for the grid before the bulk cell updates below.
                ExtensionMethods.DoubleBuffered(qgQuick, True)

                Dim sImportFileLocation As String
                sImportFileLocation = qgQuick.ImportFileLocation
                ' ImportUserData is False when nothing was imported, which leads to the "No data
                ' imported" message at the end of this branch.
                If qgQuick.ImportUserData Then

                    'now do something - go thru the data deal with the error

                    mModelName = TeltanorAccountClass9.Text

                    ' Any pending edit is committed and the grid is hidden while rows are changed,
                    ' so it is not redrawn for every cell written.
                    Call qgQuick.EndEdit()
                    Call qgQuick.GotoCell(0, 0)
                    qgQuick.Enabled = False
                    Application.DoEvents()
                    qgQuick.Enabled = True
                    qgQuick.Visible = False
                    Application.DoEvents()

                    ' The array holds the stripped, trimmed account of each grid row, in grid
                    ' order, so an array index is also a grid row index. With duplicate accounts,
                    ' Array.IndexOf finds only the first one.
                    Dim Accounts(qgQuick.RowCount - 1) As String
                    For rowidx = 0 To qgQuick.RowCount - 1
                        Accounts(rowidx) = StripAcct(qgQuick.Rows(rowidx).Cells("QEAccount").Value.ToString()).Trim
                    Next

                    _mainForm.DisplayStatus("Import Quick Data Start")
                    Application.DoEvents()

                    For rowidx = 0 To qgQuick.ImportDataTable.Rows.Count - 1
                        ' Status is refreshed every 100 rows, at rows 0, 100, 200 and so on,
                        ' rather than on every row.
                        If (rowidx Mod 100 = 0) Then
                            _mainForm.DisplayStatus("Import Quick grid data.  Row: " & rowidx.ToString() & " of " & (qgQuick.ImportDataTable.Rows.Count - 1).ToString)
                            Application.DoEvents()
                        End If

                        Dim FindIndex As Integer
                        sAcct = qgQuick.ImportGetCellData(rowidx, "Acctclass").ToString()
                        ' The imported account is trimmed the same way as the grid accounts; -1
                        ' means no grid row matches, and the imported row is then skipped
                        ' silently.
                        FindIndex = Array.IndexOf(Accounts, sAcct.Trim)

                        'DONT LOOP THE GRID, GO DIRECTLY TO THE FOUND ROW
                        If FindIndex > -1 Then

                            ' Any exception in this block, such as CDbl failing on an empty or
                            ' non-numeric value, sets the error flag and abandons the rest of this
                            ' row. Fields already written for the row keep their new values.
                            Try
                                ' The matched row's cell is made current before each write; the
                                ' same pattern repeats for every field below.
                                qgQuick.CurrentCell = qgQuick.Rows(FindIndex).Cells(qgQuick.Columns("QEAmount").Index)

                                rstr = qgQuick.ImportGetCellData(rowidx, "Amount").ToString()
                                ' The range test uses the imported amount plus the row's
                                ' QEAmountNew value, but only the imported text is stored in
                                ' QEAmount. For example, 5000000000 imported onto a row whose
                                ' QEAmountNew is 6000000000 sums to 11000000000, which is out of
                                ' range, so QEAmount is left unchanged.
                                rDbl = CDbl(rstr) + CDbl(qgQuick.Rows(FindIndex).Cells(qgQuick.Columns("QEAmountNew").Index).Value.ToString())

                                If rDbl < -9999999999.99 _
                                  Or rDbl > 9999999999.99 Then
                                    ImportWarningsOccurred = True
                                Else
                                    ' The value is overwritten, not added, so when two imported
                                    ' rows share an account the later one wins.
                                    qgQuick.Rows(FindIndex).Cells("QEAmount").Value = rstr
                                End If

                                qgQuick.CurrentCell = qgQuick.Rows(FindIndex).Cells(qgQuick.Columns("QEFTE").Index)

                                rstr = qgQuick.ImportGetCellData(rowidx, "FTE").ToString()
                                ' The FTE check works like the amount check above, using QEFTENew
                                ' and a limit of ±999.9999.
                                rDbl = CDbl(rstr) + CDbl(qgQuick.Rows(FindIndex).Cells(qgQuick.Columns("QEFTENew").Index).Value.ToString())
                                If rDbl < -999.9999 _
                                  Or rDbl > 999.9999 Then
                                    ImportWarningsOccurred = True
                                Else
                                    qgQuick.Rows(FindIndex).Cells("QEFTE").Value = rstr
                                End If

                                qgQuick.CurrentCell = qgQuick.Rows(FindIndex).Cells(qgQuick.Columns("QEDesc").Index)
                                rstr = qgQuick.ImportGetCellData(rowidx, "Description").ToString()
                                ' A non-blank imported description wins. Otherwise the detail
                                ' description text box supplies the value if it has text; if both
                                ' are empty, the cell keeps its current value.
                                If rstr.Trim.Length > 0 Then
                                    qgQuick.Rows(FindIndex).Cells("QEDesc").Value = rstr
                                ElseIf qtbDetailDesc.Text.Length > 0 Then
                                    qgQuick.Rows(FindIndex).Cells("QEDesc").Value = qtbDetailDesc.Text
                                End If

                                qgQuick.CurrentCell = qgQuick.Rows(FindIndex).Cells(qgQuick.Columns("QEDesc2").Index)

                                rstr = qgQuick.ImportGetCellData(rowidx, "Description2").ToString()
                                ' Description2 uses the same fallback as Description, including
                                ' the same detail description text box.
                                If rstr.Trim.Length > 0 Then
                                    qgQuick.Rows(FindIndex).Cells("QEDesc2").Value = rstr
                                ElseIf qtbDetailDesc.Text.Length > 0 Then
                                    qgQuick.Rows(FindIndex).Cells("QEDesc2").Value = qtbDetailDesc.Text
                                End If

                                qgQuick.CurrentCell = qgQuick.Rows(FindIndex).Cells(qgQuick.Columns("QEAmountMode").Index)

                                rstr = qgQuick.ImportGetCellData(rowidx, "ReplaceAmount").ToString()
                                If rstr.Trim.Length > 0 Then
                                    ' This is a substring test on "XYESTRUE". "yes", "x" and
                                    ' "true" set the mode, and so does any other fragment such as
                                    ' "T" or "ES". A value like "no" clears it, and a blank value
                                    ' leaves the cell unchanged.
                                    If ("XYESTRUE").Contains(rstr.ToUpper()) Then
                                        qgQuick.Rows(FindIndex).Cells("QEAmountMode").Value = True
                                    Else
                                        qgQuick.Rows(FindIndex).Cells("QEAmountMode").Value = False
                                    End If
                                Else
                                    'Leave as is
                                End If

                                ' Moving back to the account column and calling EndEdit commits
                                ' the last edited cell of this row.
                                qgQuick.CurrentCell = qgQuick.Rows(FindIndex).Cells(qgQuick.Columns("QEAccount").Index)

                                Call qgQuick.EndEdit()
                            Catch ex As Exception
                                ImportErrorsOccurred = True

                            End Try

                        End If

                    Next rowidx

                    ' The grid is shown again and the status line is cleared once every row has
                    ' been processed.
                    qgQuick.Visible = True
                    _mainForm.DisplayStatus()

                    Call qgQuick.EndEdit()

                    Call qgQuick.GotoCell(0, 0)

                    Application.DoEvents()

                    ' The warning message covers values skipped by the range checks, and the error
                    ' message covers rows cut short by an exception. Both can appear, followed by
                    ' the final confirmation.
                    If ImportWarningsOccurred Then
                        MsgBox("Some Amount or FTE values were not imported because they were out of range.", vbInformation, "Unable to import all fields")
                    End If
                    If ImportErrorsOccurred Then
                        MsgBox("Some rows were not fully imported because an Amount or FTE value could not be read.", vbExclamation, "Unable to import all fields")
                    End If
                    MsgBox("The screen has been updated with data for the accounts that match", MsgBoxStyle.Information, "Screen updated with Import data")
                    ' Restores the account-class text captured before the updates.
                    TeltanorAccountClass9.Text = mModelName
                    ' Saving is enabled only when CheckModelUnlocked accepts the selected model
                    ' with the global write access, and the menu item mirrors the toolbar button.
                    tsbSave.Enabled = CheckModelUnlocked(qcbModel.Text, TELTANORGlobal.GlobalWriteAccess)
                    tsmSave.Enabled = tsbSave.Enabled
                Else
                    MsgBox("No data imported", MsgBoxStyle.Information, "Import data")
                End If


            ' Unlike the quick tab, this branch does not check for existing rows, because the
            ' imported data replaces the grid's contents.
            Case "tabpImport"

                'Collect ImportColumnHeader strs based on Import data in an array
                qgImport.ImportColumns = 12
                ' Twelve import columns are declared, indices 0 to 11.
                qgImport.ImportMaximumRows = 50000
                ' Setup column 0 of 12 
                qgImport.ImportColumnHeader(0) = "Import Acctclass"
                qgImport.ImportColumnDataName(0) = "gImpImportAcctclass"
                ' This column is hidden and defaults to "True", so every imported row starts
                ' checked.
                qgImport.ImportColumnType(0) = TELTANORSystem.GUI.Controls.TELTANORGridNET.ColumnImportType.IMPORT_TYPE_VALIDACCTCHECKBOX
                qgImport.ImportColumnInvisible(0) = True
                qgImport.ImportColumnDefaultValue(0) = "True"

                ' Setup column 1 of 12
                qgImport.ImportColumnHeader(1) = "Status Description"
                qgImport.ImportColumnDataName(1) = "gImpStatusDescription"
                qgImport.ImportColumnType(1) = TELTANORSystem.GUI.Controls.TELTANORGridNET.ColumnImportType.IMPORT_TYPE_STRING
                qgImport.ImportColumnInvisible(1) = True

                ' Setup column 2 of 12 
                qgImport.ImportColumnHeader(2) = "Acctclass"
                qgImport.ImportColumnDataName(2) = "gImpAcctclass"
                qgImport.ImportColumnType(2) = TELTANORSystem.GUI.Controls.TELTANORGridNET.ColumnImportType.IMPORT_TYPE_ACCTCLASS
                qgImport.ImportColumnStripAcct(2) = True
                qgImport.ImportColumnRequired(2) = True
                qgImport.ImportColumnMinLen(2) = _CurrentDistrict.AcctclassLen
                qgImport.ImportColumnMaxLen(2) = _CurrentDistrict.AcctclassLen
                ' Both sides are lowercased, so the match ignores case. "Allowed" permits
                ' duplicate accounts, and "Bypassed" flags duplicates and skips those rows. Any
                ' other choice flags duplicates without setting the bypass option.
                If qcbDuplicate.Text.ToLower = "Allowed".ToLower Then
                    qgImport.ImportBypassRowsWithDuplicateData = False
                    qgImport.ImportColumnNoDuplicates(2) = False
                ElseIf qcbDuplicate.Text.ToLower = "Bypassed".ToLower Then
                    qgImport.ImportBypassRowsWithDuplicateData = True
                    qgImport.ImportColumnNoDuplicates(2) = True
                Else
                    qgImport.ImportBypassRowsWithDuplicateData = False
                    qgImport.ImportColumnNoDuplicates(2) = True
                End If


                ' Setup column 3 of 12 - amount
                qgImport.ImportColumnHeader(3) = "Amount"
                qgImport.ImportColumnDataName(3) = "gImpAmount"
                qgImport.ImportColumnType(3) = TELTANORSystem.GUI.Controls.TELTANORGridNET.ColumnImportType.IMPORT_TYPE_CURRENCY
                qgImport.ImportColumnRequired(3) = False
                qgImport.ImportColumnFormat(3) = "#############0.00"
                ' On this tab the amount range is enforced by the grid's import settings rather
                ' than by a loop like the quick tab's.
                qgImport.ImportColumnMinVal(3) = -9999999999.99
                qgImport.ImportColumnMaxVal(3) = 9999999999.99

                ' Setup column 4 of 12 
                qgImport.ImportColumnHeader(4) = "Replace Amount"
                qgImport.ImportColumnDataName(4) = "gImpReplaceAmount"
                qgImport.ImportColumnType(4) = TELTANORSystem.GUI.Controls.TELTANORGridNET.ColumnImportType.IMPORT_TYPE_VALIDACCTCHECKBOX
                qgImport.ImportColumnInvisible(4) = True
                ' The hidden replace-amount flag defaults to "false" when amounts are to be added,
                ' and to "true" otherwise.
                If rbImpAmountsAdded.Checked Then
                    qgImport.ImportColumnDefaultValue(4) = "false"
                Else
                    qgImport.ImportColumnDefaultValue(4) = "true"
                End If

                ' Setup column 5 of 12 - fte
                qgImport.ImportColumnHeader(5) = "FTE"
                qgImport.ImportColumnDataName(5) = "gImpFTE"
                qgImport.ImportColumnType(5) = TELTANORSystem.GUI.Controls.TELTANORGridNET.ColumnImportType.IMPORT_TYPE_CURRENCY
                qgImport.ImportColumnRequired(5) = False
                qgImport.ImportColumnFormat(5) = "####0.0000"
                qgImport.ImportColumnMinVal(5) = -999.9999
                qgImport.ImportColumnMaxVal(5) = 999.9999

                ' Setup column 6 of 12
                qgImport.ImportColumnHeader(6) = "Replace FTE"
                qgImport.ImportColumnDataName(6) = "gImpReplaceFTE"
                qgImport.ImportColumnType(6) = TELTANORSystem.GUI.Controls.TELTANORGridNET.ColumnImportType.IMPORT_TYPE_VALIDACCTCHECKBOX
                qgImport.ImportColumnInvisible(6) = True
                ' The FTE replace flag follows the FTE radio button in the same way as the amount
                ' flag above.
                If rbImpFTEAdded.Checked Then
                    qgImport.ImportColumnDefaultValue(6) = "false"
                Else
                    qgImport.ImportColumnDefaultValue(6) = "true"
                End If

                ' Setup column 7 - Account Description
                qgImport.ImportColumnHeader(7) = "Account Description"
                qgImport.ImportColumnDataName(7) = "gImpAccountDesc"
                qgImport.ImportColumnType(7) = TELTANORSystem.GUI.Controls.TELTANORGridNET.ColumnImportType.IMPORT_TYPE_STRING
                qgImport.ImportColumnRequired(7) = False
                qgImport.ImportColumnMaxLen(7) = 30

                ' Setup column 8 - Detail Description
                qgImport.ImportColumnHeader(8) = "Detail Description"
                qgImport.ImportColumnDataName(8) = "gImpDetailDesc"
                qgImport.ImportColumnType(8) = TELTANORSystem.GUI.Controls.TELTANORGridNET.ColumnImportType.IMPORT_TYPE_STRING
                qgImport.ImportColumnRequired(8) = False
                qgImport.ImportColumnMaxLen(8) = 30
                ' Rows without a detail description take the text currently in the import detail
                ' description box.
                qgImport.ImportColumnDefaultValue(8) = qtbImpDetailDesc.Text

                ' Setup column 9 - Addt'l Description
                qgImport.ImportColumnHeader(9) = "Additional Description"
                qgImport.ImportColumnDataName(9) = "gImpDetailDesc2"
                qgImport.ImportColumnType(9) = TELTANORSystem.GUI.Controls.TELTANORGridNET.ColumnImportType.IMPORT_TYPE_STRING
                qgImport.ImportColumnRequired(9) = False
                qgImport.ImportColumnMaxLen(9) = 30
                qgImport.ImportColumnDefaultValue(9) = ""

                ' Setup column 10 - Account Detail Line Status
                qgImport.ImportColumnHeader(10) = "Acct Detail Line Status (O or L)"
                qgImport.ImportColumnDataName(10) = "gImpAccountLineStatus"
                qgImport.ImportColumnType(10) = TELTANORSystem.GUI.Controls.TELTANORGridNET.ColumnImportType.IMPORT_TYPE_STRING
                qgImport.ImportColumnRequired(10) = False
                qgImport.ImportColumnMaxLen(10) = 1
                ' The line status is one character, defaulting to "O" as the header suggests.
                qgImport.ImportColumnDefaultValue(10) = "O"

                ' Setup column 11 - The Index back to the Mast
                qgImport.ImportColumnHeader(11) = ""
                qgImport.ImportColumnDataName(11) = "gImpIdx"
                qgImport.ImportColumnType(11) = TELTANORSystem.GUI.Controls.TELTANORGridNET.ColumnImportType.IMPORT_TYPE_BOUND_INDEX
                qgImport.ImportColumnRequired(11) = False
                ' The bound-index column has an empty header and is hidden, so it is carried in
                ' the data but never shown to the user.
                qgImport.ImportColumnInvisible(11) = True

                If qgImport.ImportUserData Then

                    'now do something - go thru the data deal with the error

                    mModelName = TeltanorAccountClass9.Text
                    ' The imported dataset is stored in _ImportData and bound through
                    ' _ImportBindingSource to its "ImportTable" table. The grid therefore shows
                    ' and edits that dataset rather than a copy held by the grid.
                    _ImportData.SearchDataAsDataset = qgImport.ImportDataset
                    _ImportBindingSource.DataSource = _ImportData.SearchDataAsDataset
                    _ImportBindingSource.DataMember = "ImportTable"
                    qgImport.DataSource = _ImportBindingSource
                    qgImport.Editable = True
                    qgImport.Enabled = True
                    qgImport.Visible = True

                    ' The toolbar and status are refreshed once the grid holds the imported rows.
                    Call SetMode_ToolBarandStatus()
                    Dim icount As Integer = 0
                    Dim amtTotal As Double = 0.0
                    Dim fteTotal As Double = 0.0
                    Dim fteTotalnoZero As Double = 0.0

                    ' icount counts every row, including rows whose values fail to convert. If a
                    ' conversion fails partway through a row, any total already updated for that
                    ' row keeps its addition.
                    For rowidx = 0 To qgImport.RowCount - 1
                        icount += 1
                        Try
                            amtTotal += CDbl(qgImport.Rows(rowidx).Cells(qgImport.Columns("gImpAmount").Index).Value.ToString())
                            fteTotal += CDbl(qgImport.Rows(rowidx).Cells(qgImport.Columns("gImpFTE").Index).Value.ToString())
                            ' fteTotalnoZero sums the amounts of only the rows whose FTE is
                            ' positive.
                            If CDbl(qgImport.Rows(rowidx).Cells(qgImport.Columns("gImpFTE").Index).Value.ToString()) > 0 Then
                                fteTotalnoZero += CDbl(qgImport.Rows(rowidx).Cells(qgImport.Columns("gImpAmount").Index).Value.ToString())
                            End If
                        Catch ex As Exception

                        End Try
                    Next

                    qtbImpTotalAccounts.Text = icount.ToString
                    ' C2 and C4 use the current culture's currency format, and N4 gives four
                    ' decimals.
                    qtbImpTotalAmount.Text = String.Format("{0:C2}", amtTotal)
                    qtbImpTotalFTE.Text = String.Format("{0:N4}", fteTotal)
                    ' The unit cost is the amount on rows with positive FTE divided by the total
                    ' FTE. For rows (1000, 2.0), (500, 0) and (3000, 1.0), that is 4000 / 3.0,
                    ' about 1333.3333. When either sum is not above zero, the field is blanked,
                    ' which also avoids dividing by zero.
                    If fteTotalnoZero > 0.0 AndAlso fteTotal > 0.0 Then
                        qtbImpUC.Text = String.Format("{0:C4}", (fteTotalnoZero / fteTotal))
                    Else
                        qtbImpUC.Text = ""
                    End If
                    Application.DoEvents()
                    tabpImport.Enabled = True
                Else
                    MsgBox("No data imported", MsgBoxStyle.Information, "Import data")
                End If

        End Select

    End Sub

    ''' <summary>
    ''' Resets the quick-entry and import criteria controls to their starting values and hides the
    ''' import grid; it reads and writes only form controls.
    ''' </summary>
    Private Sub cmdClear()

        ' Hiding the grid is wrapped in a Try whose Catch ignores any exception, so a failure
        ' there does not stop the rest of the reset.
        Try
            If qgImport.Visible Then
                qgImport.Visible = False
            End If
        Catch ex As Exception

        End Try

        'QuickEntry Tab
        ' QuickEntry Amounts Tab
        qtbDetailDesc.Text = ""
        qcbOneLocked.Checked = False
        ' The added-amounts option is selected again as the default mode.
        rbAmtsAdded.Checked = True

        ' SetupFieldNamesandAccounts is called with _QuickModelValid after the description, lock
        ' and mode controls are reset and before the range boxes are cleared.
        Call SetupFieldNamesandAccounts(_QuickModelValid)

        qtbDollarFrom.Text = ""
        qtbDollarTo.Text = ""
        qtbFTEFrom.Text = ""
        qtbFTETo.Text = ""

        ' The ten external-account boxes and the ten field-exclude boxes, indexed 0 to 9, are all
        ' unchecked.
        qcbExtAcct0.Checked = False
        qcbExtAcct1.Checked = False
        qcbExtAcct2.Checked = False
        qcbExtAcct3.Checked = False
        qcbExtAcct4.Checked = False
        qcbExtAcct5.Checked = False
        qcbExtAcct6.Checked = False
        qcbExtAcct7.Checked = False
        qcbExtAcct8.Checked = False
        qcbExtAcct9.Checked = False

        qcbFieldExc0.Checked = False
        qcbFieldExc1.Checked = False
        qcbFieldExc2.Checked = False
        qcbFieldExc3.Checked = False
        qcbFieldExc4.Checked = False
        qcbFieldExc5.Checked = False
        qcbFieldExc6.Checked = False
        qcbFieldExc7.Checked = False
        qcbFieldExc8.Checked = False
        qcbFieldExc9.Checked = False

        ' Setting SelectedIndex to 0 picks the first item, so each of these combo boxes must
        ' contain at least one item, or the assignment throws.
        qcbField0.SelectedIndex = 0
        qcbField1.SelectedIndex = 0
        qcbField2.SelectedIndex = 0
        qcbField3.SelectedIndex = 0
        qcbField4.SelectedIndex = 0
        qcbField5.SelectedIndex = 0
        qcbField6.SelectedIndex = 0
        qcbField7.SelectedIndex = 0
        qcbField8.SelectedIndex = 0
        qcbField9.SelectedIndex = 0
        qcbField10.SelectedIndex = 0
        qcbField11.SelectedIndex = 0

        ' The twelve From and To boxes, indexed 0 to 11, pair with the twelve field combo boxes
        ' above.
        qtbFrom0.Text = ""
        qtbFrom1.Text = ""
        qtbFrom2.Text = ""
        qtbFrom3.Text = ""
        qtbFrom4.Text = ""
        qtbFrom5.Text = ""
        qtbFrom6.Text = ""
        qtbFrom7.Text = ""
        qtbFrom8.Text = ""
        qtbFrom9.Text = ""
        qtbFrom10.Text = ""
        qtbFrom11.Text = ""

        qtbTo0.Text = ""
        qtbTo1.Text = ""
        qtbTo2.Text = ""
        qtbTo3.Text = ""
        qtbTo4.Text = ""
        qtbTo5.Text = ""
        qtbTo6.Text = ""
        qtbTo7.Text = ""
        qtbTo8.Text = ""
        qtbTo9.Text = ""
        qtbTo10.Text = ""
        qtbTo11.Text = ""
        qcbMaxLines.SelectedIndex = 0
        qcbBAMax.SelectedIndex = 0

        ' Both date pickers are cleared through their ClearDate method instead of being set to a
        ' date.
        qdtpBADateFrom.ClearDate()
        qdtpBADateTo.ClearDate()
        ' The number range is reset to the full six-digit span, 000000 through 999999, kept as
        ' text so the leading zeros remain.
        qtbBANumberFrom.Text = "000000"
        qtbBANumberTo.Text = "999999"

    End Sub

#End Region

End Class
