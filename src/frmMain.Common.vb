Imports TELTANORSystem.TELTANORNetBase

''' <summary>
''' The window-wide members the other partial files call: the status text, the toolbar and menu
''' states for the current tab and mode, and the start of the form.
''' </summary>
Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    Private booClearSettingsOnExit As Boolean = False

    ''' <summary>Shows msg in the status strip's message panel and logs it; "" clears the panel.</summary>
    Friend Sub DisplayStatus(Optional ByVal msg As String = "")
        If msg <> "" Then TELTANORGlobal.AddStatus(1, msg)
        If _SSManager Is Nothing Then Exit Sub
        _SSManager.MessagePanel.Text = msg
        _SSManager.MessagePanel.GetCurrentParent()?.Refresh()
    End Sub

    ''' <summary>The mode of the area (tab and sub-tab) now showing.</summary>
    Private Function CurrentAreaMode() As Program_Modes
        Select Case TabcApp.SelectedTab.Name
            Case "tabpModel" : Return _ModelMaintMode
            Case "tabpQuick" : Return _QuickMode
            Case "tabpAcct" : Return _AcctMode
            Case "tabpImport" : Return _ImportMode
            Case "tabpBenefitMapping"
                Select Case tabcBenefitMapping.SelectedTab.Name
                    Case "tabpBenefitAcctclassToColumn" : Return _BenefitAcctclassToColumnMode
                    Case "tabpBenefitObjectToRow" : Return _BenefitObjectToRowMode
                    Case Else : Return _BenefitAmountToRowMode
                End Select
            Case "tabpBudgetAction" : Return _BudgetActionMode
        End Select
        Return Program_Modes.Inspect
    End Function

    ''' <summary>
    ''' Enables each toolbar button and its menu twin for the tab showing and its mode, names the
    ''' Change and Delete commands for that tab, sets the grids' editing and shows the mode.
    ''' </summary>
    Private Sub SetMode_ToolBarandStatus()
        Dim page As String = TabcApp.SelectedTab.Name
        Dim mode As Program_Modes = CurrentAreaMode()
        Dim inspect As Boolean = (mode = Program_Modes.Inspect Or mode = Program_Modes.Search)
        Dim editing As Boolean = (mode = Program_Modes.Change Or mode = Program_Modes.Add)
        Dim write As Boolean = TELTANORGlobal.GlobalWriteAccess
        Dim quickEntry As Boolean = (page = "tabpQuick" AndAlso tabcBudgets.SelectedTab.Name = "tabpEntry")
        Dim baEntry As Boolean = (page = "tabpBudgetAction" AndAlso TabcBudgetAction.SelectedTab.Name = "tabpBudgetActionEntry")
        Dim unlocked As Boolean = CheckModelUnlocked(qcbModel.Text, write)

        Dim canSearch, canSave, canChange, canAdd, canDelete, canDeleteAll, canCheck, canSort, canImport As Boolean
        Select Case page
            Case "tabpModel"
                canSave = editing And write
                canChange = inspect And write And qgModels.RowCount > 0
                canDelete = editing And write
            Case "tabpQuick"
                canSearch = inspect And Not quickEntry
                canSave = editing And unlocked
                canChange = inspect And quickEntry And unlocked And _QuickData.RecordCount > 0
                canCheck = quickEntry And editing
                canSort = quickEntry And _FieldNames.Have_Data
                canImport = quickEntry And unlocked And _QuickData.RecordCount > 0
            Case "tabpAcct"
                canSearch = inspect
                canSave = editing And unlocked
                canChange = inspect And unlocked And qacAccount.ClipText.Trim.Length > 0
                canAdd = (mode = Program_Modes.Search Or editing) And unlocked
                canDelete = editing And unlocked
                canDeleteAll = inspect And write And qgAcct.Visible
            Case "tabpImport"
                canSave = mode = Program_Modes.Change And unlocked
                canChange = (inspect Or mode = Program_Modes.Check Or mode = Program_Modes.Change) And unlocked And qgImport.RowCount > 0
                canImport = inspect And unlocked
                If inspect Then tabpImport.Enabled = True
            Case "tabpBenefitMapping"
                canSearch = inspect
                canSave = editing And write
                canChange = inspect And write
                canDelete = editing And write And tabcBenefitMapping.SelectedTab.Name = "tabpBenefitAcctclassToColumn"
                qgBenefitAcctclassToColumn.Editable = editing And tabcBenefitMapping.SelectedTab.Name = "tabpBenefitAcctclassToColumn"
                qgBenefitObjectToRow.Editable = editing And tabcBenefitMapping.SelectedTab.Name = "tabpBenefitObjectToRow"
                qgBenefitAmountToRow.Editable = editing And tabcBenefitMapping.SelectedTab.Name = "tabpBenefitAmountToRow"
            Case "tabpBudgetAction"
                canSearch = inspect And Not baEntry
                canSave = baEntry And editing And unlocked
                canChange = baEntry And inspect And unlocked And qgBudgetAction.RowCount > 0
                canAdd = baEntry And unlocked
                canDelete = baEntry And editing
                qgBudgetAction.Editable = baEntry And editing
                gbBudgetActionNewEntry.Enabled = baEntry And editing
        End Select

        tsbSearch.Enabled = canSearch : tsmSearch.Enabled = canSearch
        tsbSave.Enabled = canSave : tsmSave.Enabled = canSave
        tsbChange.Enabled = canChange : tsmChange.Enabled = canChange
        tsbInspect.Enabled = mode <> Program_Modes.Inspect : tsmInspect.Enabled = tsbInspect.Enabled
        tsbAdd.Enabled = canAdd : tsmAdd.Enabled = canAdd
        tsbDelete.Enabled = canDelete : tsmDelete.Enabled = canDelete
        tsbDeleteAll.Enabled = canDeleteAll : tsmDeleteAll.Enabled = canDeleteAll
        tsbCheck.Enabled = canCheck : tsmCheck.Enabled = canCheck
        tsbUncheck.Enabled = canCheck : tsmUncheck.Enabled = canCheck
        tsbSetSort.Enabled = canSort : tsmSetSort.Enabled = canSort
        tsbImport.Enabled = canImport : tsmImport.Enabled = canImport

        ' The Import tab's Change runs the server check; Delete on an account or a budget action
        ' removes one detail line.
        If page = "tabpImport" Then
            tsbChange.Text = "Check Data [Ctrl+F9]" : tsmChange.Text = "Check Data"
        Else
            tsbChange.Text = "Change [Ctrl+F9]" : tsmChange.Text = "Change"
        End If
        If page = "tabpAcct" OrElse baEntry Then
            tsbDelete.Text = "Delete detail line [Ctrl+F8]" : tsmDelete.Text = "Delete detail line"
        Else
            tsbDelete.Text = "Delete [Ctrl+F8]" : tsmDelete.Text = "Delete"
        End If

        If _SSManager IsNot Nothing Then _SSManager.DataAccessModePanel.Text = mode.ToString
    End Sub

    Private Sub frmMain_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Index 0 is 100 lines; the search accepts 100 to 30000.
        For Each n As Integer In {100, 250, 500, 1000, 2500, 5000, 10000, 20000, 30000}
            qcbMaxLines.Items.Add(n.ToString)
            qcbBAMax.Items.Add(n.ToString)
        Next
        qcbMaxLines.SelectedIndex = 0
        qcbBAMax.SelectedIndex = qcbBAMax.Items.IndexOf("1000")

        ApplyDistrictYearRules(TabcApp.SelectedTab)
        ReadDistrictYear()
        Dim district As String = qcbDistrict.Text & qcbYear.Text

        ApplySettings()

        _InitialDIYearSetup = False
        _ReadyToProcessData = True
        If qcbDistrict.Text & qcbYear.Text <> district Then DistrictYearChanged()
        SetMode_ToolBarandStatus()
        DisplayStatus("")
        TELTANORGlobal.CloseProgress()
    End Sub

    ''' <summary>
    ''' Fills the district and year lists with the rules of the given tab's security code (BDE003
    ''' on Models, BDE011 on Benefit Mapping, BDE001 elsewhere), as TabcApp_Selecting does for the
    ''' tab being entered.
    ''' </summary>
    Private Sub ApplyDistrictYearRules(ByVal page As TabPage)
        Dim code As String = "BDE001"
        If page Is tabpModel Then code = "BDE003"
        If page Is tabpBenefitMapping Then code = "BDE011"
        Dim sec As String = EntryPoint._SecuritySettings(code)
        Dim yearRule As String = sec.Substring(2, 1)
        If code = "BDE011" Then yearRule = IIf(sec.Substring(2, 1) = "L", "C", "A")
        ReturnDistricts(qcbDistrict, sec.Substring(1, 1), TELTANORClass.UserDiNo)
        ReturnYears(qcbYear, yearRule, code, qcbYear.Text)
    End Sub

    ''' <summary>The district record, field names, account controls and models of the chosen district and year.</summary>
    Private Sub ReadDistrictYear()
        _CurrentDistrict = ReturnGLDSYSDistrictMF(qcbDistrict.Text, Mid(qcbYear.Text, 3, 2))
        SetupFieldNamesandAccounts(True)
        GetLatestModelInfo(False)
    End Sub

    ''' <summary>
    ''' A new district or year: the district record, field names, account controls and models are
    ''' read for it, and what the tabs had loaded for the old one is cleared.
    ''' </summary>
    Private Sub DistrictYearChanged()
        If _InitialDIYearSetup Or Not _ReadyToProcessData Then Exit Sub
        ReadDistrictYear()

        _BenefitAcctclassToColumnReady = False
        _BenefitObjectToRowReady = False
        _BenefitAmountToRowReady = False
        If TabcApp.SelectedTab Is tabpBenefitMapping Then
            Select Case tabcBenefitMapping.SelectedTab.Name
                Case "tabpBenefitAcctclassToColumn" : InvokeBenefitAcctclassToColumnSearch()
                Case "tabpBenefitObjectToRow" : InvokeBenefitObjectToRowSearch()
                Case Else
                    InvokeBenefitObjectToRowSearch()
                    InvokeBenefitAmountToRowSearch()
            End Select
        End If
        ' The data loaded for the old district and year goes as on a change of model, which also
        ' sets the toolbar.
        qcbModel_SelectedIndexChanged(qcbModel, EventArgs.Empty)
    End Sub

    ''' <summary>A district or year chosen (not a list being emptied to refill it).</summary>
    Private Sub qcbDistrictYear_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles qcbDistrict.SelectedIndexChanged, qcbYear.SelectedIndexChanged
        If CType(sender, ComboBox).SelectedIndex < 0 Then Exit Sub
        If sender Is qcbDistrict AndAlso Not _InitialDIYearSetup Then ApplyDistrictYearRules(TabcApp.SelectedTab)
        DistrictYearChanged()
    End Sub

End Class
