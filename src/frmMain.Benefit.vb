Imports TELTANORSystem.TELTANORNetBase
Imports TELTANORSystem.TELTANORNetBase.TELTANORGlobal

''' <summary>The Object to Row map's search and save, and showing the Acctclass to Column map.</summary>
Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    Private Sub InvokeBenefitObjectToRowSave()
        Application.DoEvents()
        ' Commits the grid's pending edit, sends the dataset to the server, then refreshes the
        ' screen through cmdInspect.
        ShowProgress(ApplicationFriendlyName, "Processing Benefit Object To Row Update" & ShowStopWatch(myStopWatch, 4), 1, True, False, 0)
        qcbDistrict.Focus()
        ' Moving focus to the district box and ending the edit commits the cell still being typed
        ' in, so that value is in the dataset before the update.
        qgBenefitObjectToRow.EndEdit()
        DataSetForceChangedRowsToUpdate(_BenefitObjectToRowData.SearchDataAsDataset)

        _BenefitObjectToRowData.UpdateData(_MySocketProxy)
        ' Marks every row Unchanged after the server call, so a later save starts from the data as
        ' sent.
        _BenefitObjectToRowData.SearchDataAsDataset.AcceptChanges()
        cmdInspect()
    End Sub

    Private Sub InvokeBenefitObjectToRowSearch()
        ' Nothing is searched until the form is ready to process data.
        If _ReadyToProcessData = True Then
            Dim rowParms As InfoBenefitObjectToRow.BenefitObjectToRowSearchParms = _BenefitObjectToRowData.SearchParms
            rowParms.District = qcbDistrict.Text
            ' Takes the third and fourth characters of the year, e.g. "2024" gives "24".
            rowParms.Year = Mid(qcbYear.Text, 3, 2)
            ' Written back after the fields are set, so the data object holds the new district and
            ' year.
            _BenefitObjectToRowData.SearchParms = rowParms

            _BenefitObjectToRowData.Search(_MySocketProxy)
            ShowBenefitObjectToRowSearchResults()
        End If
    End Sub

    Private Sub ShowBenefitObjectToRowSearchResults()
        _BenefitObjectToRowReady = True
        ShowBenefitMap(BenefitObjectToRowSource, _BenefitObjectToRowData.SearchDataAsDataset, "BenefitObjectToRow", qgBenefitObjectToRow)
    End Sub

    Private Sub ShowBenefitAcctclassToColumnSearchResults()
        _BenefitAcctclassToColumnReady = True
        ShowBenefitMap(BenefitAcctclassToColumnSource, _BenefitAcctclassToColumnData.SearchDataAsDataset, "BenefitAcctclassToColumn", qgBenefitAcctclassToColumn)
    End Sub

    ''' <summary>Binds a map's grid to its table, read-only until Change, which the user's write access allows.</summary>
    Private Sub ShowBenefitMap(ByVal source As BindingSource, ByVal data As DataSet, ByVal table As String, ByVal grid As TELTANORSystem.GUI.Controls.TELTANORGridNET)
        source.DataSource = data
        source.DataMember = table
        grid.DataSource = source
        grid.Visible = True
        grid.Editable = False
        ' Change is offered only with write access.
        tsbChange.Enabled = GlobalWriteAccess
        tsmChange.Enabled = tsbChange.Enabled
        ' Closes the progress message shown by the save.
        CloseProgress()
    End Sub

End Class
