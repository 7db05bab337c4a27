Imports TELTANORSystem.TELTANORNetBase
Imports TELTANORSystem.TELTANORNetBase.TELTANORGlobal

''' <summary>The Object to Row map's search and save, and showing the Acctclass to Column map.</summary>
Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    Private Sub InvokeBenefitObjectToRowSave()
        Application.DoEvents()
        ShowProgress(ApplicationFriendlyName, "Processing Benefit Object To Row Update" & ShowStopWatch(myStopWatch, 4), 1, True, False, 0)
        qcbDistrict.Focus()
        qgBenefitObjectToRow.EndEdit()
        DataSetForceChangedRowsToUpdate(_BenefitObjectToRowData.SearchDataAsDataset)

        _BenefitObjectToRowData.UpdateData(_MySocketProxy)
        _BenefitObjectToRowData.SearchDataAsDataset.AcceptChanges()
        cmdInspect()
    End Sub

    Private Sub InvokeBenefitObjectToRowSearch()
        If _ReadyToProcessData = True Then
            Dim rowParms As InfoBenefitObjectToRow.BenefitObjectToRowSearchParms = _BenefitObjectToRowData.SearchParms
            rowParms.District = qcbDistrict.Text
            rowParms.Year = Mid(qcbYear.Text, 3, 2)
            _BenefitObjectToRowData.SearchParms = rowParms

            _BenefitObjectToRowData.Search(_MySocketProxy)
            ShowBenefitObjectToRowSearchResults()
        End If
    End Sub

    Private Sub ShowBenefitObjectToRowSearchResults()
        _BenefitObjectToRowReady = True
        BenefitObjectToRowSource.DataSource = _BenefitObjectToRowData.SearchDataAsDataset
        BenefitObjectToRowSource.DataMember = "BenefitObjectToRow"
        qgBenefitObjectToRow.DataSource = BenefitObjectToRowSource
        qgBenefitObjectToRow.Visible = True
        qgBenefitObjectToRow.Editable = False
        tsbChange.Enabled = GlobalWriteAccess
        tsmChange.Enabled = tsbChange.Enabled
        CloseProgress()
    End Sub

    Private Sub ShowBenefitAcctclassToColumnSearchResults()
        _BenefitAcctclassToColumnReady = True
        BenefitAcctclassToColumnSource.DataSource = _BenefitAcctclassToColumnData.SearchDataAsDataset
        BenefitAcctclassToColumnSource.DataMember = "BenefitAcctclassToColumn"
        qgBenefitAcctclassToColumn.DataSource = BenefitAcctclassToColumnSource
        qgBenefitAcctclassToColumn.Visible = True
        qgBenefitAcctclassToColumn.Editable = False
        tsbChange.Enabled = GlobalWriteAccess
        tsmChange.Enabled = tsbChange.Enabled
        CloseProgress()
    End Sub

End Class
