''' <summary>The model list of the chosen district, year and type, and saving the Models tab.</summary>
Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Searches the models (03/01) of the district, year and model type unless force is False and
    ''' nothing changed, shows the 100 slots on the Models tab and fills the Model selector with
    ''' the models in use ("NN Desc"), keeping the chosen one.
    ''' </summary>
    Private Sub GetLatestModelInfo(ByVal force As Boolean)
        Dim parms As InfoModels.ModelSearchParms = _ModelMaintData.SearchParms
        Dim old As InfoModels.ModelSearchParms = parms
        parms.District = qcbDistrict.Text
        parms.Year = Mid(qcbYear.Text, 3, 2)
        parms.ModelType = IIf(rbFilterActuals.Checked, "A", "B")
        parms.Sec_WhichModels = EntryPoint._SecuritySettings("BDE001").Substring(4, 1)
        If Not force AndAlso _ModelMaintData.SearchDataAsDataset.Tables.Count > 0 AndAlso parms.CompareTo(old) = 0 AndAlso parms.Sec_WhichModels = old.Sec_WhichModels Then Exit Sub
        _ModelMaintData.SearchParms = parms
        _ModelMaintData.Search(_MySocketProxy)

        _ModelMaintBindingSource.DataSource = _ModelMaintData.SearchDataAsDataset
        _ModelMaintBindingSource.DataMember = "Table1"
        qgModels.DataSource = _ModelMaintBindingSource
        qgModels.Editable = False

        ' The other areas read the same model list.
        _QuickModelData = _ModelMaintData
        _AcctModelData = _ModelMaintData
        _ImportModelData = _ModelMaintData
        _BudgetActionModelData = _ModelMaintData
        _ModelModelValid = _ModelMaintData.RecordCount > 0
        _QuickModelValid = _ModelModelValid
        _AcctModelValid = _ModelModelValid
        _ImportModelValid = _ModelModelValid
        _BudgetActionModelValid = _ModelModelValid

        Dim current As String = Mid(qcbModel.Text, 1, 2)
        _Force_TextChange = True
        qcbModel.Items.Clear()
        For i As Integer = 0 To _ModelMaintData.MaxModels - 1
            Dim m As TELTANORSystem.Databases.BDEVOL.D_MDL_CONTROL = _ModelMaintData(i)
            If m.Status11 = "O" OrElse m.Status11 = "L" Then qcbModel.Items.Add(m.Model.Trim & " " & m.Desc(0).Trim)
        Next
        For i As Integer = 0 To qcbModel.Items.Count - 1
            If Mid(qcbModel.Items(i).ToString, 1, 2) = current Then qcbModel.SelectedIndex = i
        Next
        If qcbModel.SelectedIndex < 0 AndAlso qcbModel.Items.Count > 0 Then qcbModel.SelectedIndex = 0
        _Force_TextChange = False

        SetActionNumberEditable()
        If _ModelMaintData.BudgetActionAutoNumber Then qtbActionNumber.Text = "**AUTO**"
        SetMode_ToolBarandStatus()
    End Sub

    ''' <summary>Sends the changed model rows (03/02) and goes back to Inspect.</summary>
    Private Sub InvokeModelSave()
        Application.DoEvents()
        qcbDistrict.Focus()
        qgModels.EndEdit()
        DataSetForceChangedRowsToUpdate(_ModelMaintData.SearchDataAsDataset)

        _ModelMaintData.UpdateData(_MySocketProxy)
        _ModelMaintData.SearchDataAsDataset.AcceptChanges()
        cmdInspect()
    End Sub

    Private Sub rbFilter_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rbFilterBudget.CheckedChanged, rbFilterActuals.CheckedChanged
        If Not CType(sender, RadioButton).Checked OrElse _InitialDIYearSetup Then Exit Sub
        GetLatestModelInfo(True)
        qcbModel_SelectedIndexChanged(qcbModel, EventArgs.Empty) ' what was loaded goes, as on a change of model
    End Sub

End Class
