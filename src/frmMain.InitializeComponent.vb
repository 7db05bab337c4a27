Partial Public Class frmMain
    Inherits System.Windows.Forms.Form
    Implements TELTANORSystem.TELTANORNetBase.ITerminator


#Region " Windows Form Designer generated code "

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMain))
        Me.imgTree = New System.Windows.Forms.ImageList(Me.components)
        Me.imgToolbar = New System.Windows.Forms.ImageList(Me.components)
        Me.imgOther = New System.Windows.Forms.ImageList(Me.components)
        Me.mnuMain = New System.Windows.Forms.MenuStrip
        Me.mnuFile = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuShowStatus = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem3 = New System.Windows.Forms.ToolStripMenuItem
        Me.SaveLastDIYRMDL = New System.Windows.Forms.ToolStripMenuItem()
        Me.AutoMaticUpdate = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuClearSettings = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripSeparator
        Me.mnuExit = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuOptions = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmSearch = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmSave = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmChange = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmInspect = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmAdd = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripSeparator
        Me.tsmDelete = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmDeleteAll = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator
        Me.tsmCheck = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmUncheck = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmClear = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmImport = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmSetSort = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmGridOutput = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmPrint = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuHelp = New System.Windows.Forms.ToolStripMenuItem
        Me.AboutToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.tsMain = New System.Windows.Forms.ToolStrip
        Me.tsbSearch = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.tsbSave = New System.Windows.Forms.ToolStripButton
        Me.tsbChange = New System.Windows.Forms.ToolStripButton
        Me.tsbInspect = New System.Windows.Forms.ToolStripButton
        Me.tsbAdd = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator
        Me.tsbDelete = New System.Windows.Forms.ToolStripButton
        Me.tsbDeleteAll = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator
        Me.tsbCheck = New System.Windows.Forms.ToolStripButton
        Me.tsbUncheck = New System.Windows.Forms.ToolStripButton
        Me.tsbClear = New System.Windows.Forms.ToolStripButton
        Me.tsbImport = New System.Windows.Forms.ToolStripButton
        Me.tsbSetSort = New System.Windows.Forms.ToolStripButton
        Me.tsbGridOutput = New System.Windows.Forms.ToolStripButton
        Me.tsbPrint = New System.Windows.Forms.ToolStripButton
        Me.TabcApp = New System.Windows.Forms.TabControl
        Me.tabpQuick = New System.Windows.Forms.TabPage
        Me.tabcBudgets = New System.Windows.Forms.TabControl
        Me.tabpFilter = New System.Windows.Forms.TabPage
        Me.GroupBox6 = New System.Windows.Forms.GroupBox
        Me.TeltanorLabel81 = New TELTANORSystem.GUI.Controls.TELTANORLabel
        Me.TeltanorLabel82 = New TELTANORSystem.GUI.Controls.TELTANORLabel
        Me.qtbCustomEnd = New TELTANORSystem.GUI.Controls.TELTANORTextBox
        Me.qtbCustomStart = New TELTANORSystem.GUI.Controls.TELTANORTextBox
        Me.TeltanorLabel79 = New TELTANORSystem.GUI.Controls.TELTANORLabel
        Me.TeltanorLabel80 = New TELTANORSystem.GUI.Controls.TELTANORLabel
        Me.qtbExpEnd = New TELTANORSystem.GUI.Controls.TELTANORTextBox
        Me.qtbExpStart = New TELTANORSystem.GUI.Controls.TELTANORTextBox
        Me.TeltanorLabel77 = New TELTANORSystem.GUI.Controls.TELTANORLabel
        Me.TeltanorLabel76 = New TELTANORSystem.GUI.Controls.TELTANORLabel
        Me.qtbRevEnd = New TELTANORSystem.GUI.Controls.TELTANORTextBox
        Me.qtbRevStart = New TELTANORSystem.GUI.Controls.TELTANORTextBox
        Me.qtbFTETo = New TELTANORSystem.GUI.Controls.TELTANORTextBox
        Me.qtbFTEFrom = New TELTANORSystem.GUI.Controls.TELTANORTextBox
        Me.TeltanorLabel14 = New TELTANORSystem.GUI.Controls.TELTANORLabel
        Me.TeltanorLabel27 = New TELTANORSystem.GUI.Controls.TELTANORLabel
        Me.TeltanorLabel28 = New TELTANORSystem.GUI.Controls.TELTANORLabel
        Me.qcbFieldExc11 = New TELTANORSystem.GUI.Controls.TELTANORCheckBox
        Me.qcbFieldExc10 = New TELTANORSystem.GUI.Controls.TELTANORCheckBox
        Me.qcbFieldExc0 = New TELTANORSystem.GUI.Controls.TELTANORCheckBox
        Me.qcbFieldExc9 = New TELTANORSystem.GUI.Controls.TELTANORCheckBox
        Me.qcbFieldExc8 = New TELTANORSystem.GUI.Controls.TELTANORCheckBox
        Me.qcbFieldExc7 = New TELTANORSystem.GUI.Controls.TELTANORCheckBox
        Me.qcbFieldExc6 = New TELTANORSystem.GUI.Controls.TELTANORCheckBox
        Me.qcbFieldExc5 = New TELTANORSystem.GUI.Controls.TELTANORCheckBox
        Me.qcbFieldExc4 = New TELTANORSystem.GUI.Controls.TELTANORCheckBox
        Me.qcbFieldExc3 = New TELTANORSystem.GUI.Controls.TELTANORCheckBox
        Me.qcbFieldExc2 = New TELTANORSystem.GUI.Controls.TELTANORCheckBox
        Me.qcbFieldExc1 = New TELTANORSystem.GUI.Controls.TELTANORCheckBox
        Me.TeltanorLabel19 = New TELTANORSystem.GUI.Controls.TELTANORLabel
        Me.qcbField0 = New TELTANORSystem.GUI.Controls.TELTANORComboBox
        Me.qcbField11 = New TELTANORSystem.GUI.Controls.TELTANORComboBox
        Me.qcbField10 = New TELTANORSystem.GUI.Controls.TELTANORComboBox
        Me.qcbField9 = New TELTANORSystem.GUI.Controls.TELTANORComboBox
        Me.qcbField8 = New TELTANORSystem.GUI.Controls.TELTANORComboBox
        Me.qcbField7 = New TELTANORSystem.GUI.Controls.TELTANORComboBox
        Me.qcbField6 = New TELTANORSystem.GUI.Controls.TELTANORComboBox
        Me.qcbField5 = New TELTANORSystem.GUI.Controls.TELTANORComboBox
        Me.qcbField4 = New TELTANORSystem.GUI.Controls.TELTANORComboBox
        Me.qcbField3 = New TELTANORSystem.GUI.Controls.TELTANORComboBox
        Me.qcbField2 = New TELTANORSystem.GUI.Controls.TELTANORComboBox
        Me.qcbField1 = New TELTANORSystem.GUI.Controls.TELTANORComboBox
        Me.qtbDollarTo = New TELTANORSystem.GUI.Controls.TELTANORTextBox
        Me.qtbDollarFrom = New TELTANORSystem.GUI.Controls.TELTANORTextBox
        Me.qtbTo0 = New TELTANORSystem.GUI.Controls.TELTANORTextBox
        Me.qtbFrom0 = New TELTANORSystem.GUI.Controls.TELTANORTextBox
        Me.qtbTo11 = New TELTANORSystem.GUI.Controls.TELTANORTextBox
        Me.qtbTo10 = New TELTANORSystem.GUI.Controls.TELTANORTextBox
        Me.qtbTo9 = New TELTANORSystem.GUI.Controls.TELTANORTextBox
        Me.qtbTo8 = New TELTANORSystem.GUI.Controls.TELTANORTextBox
        Me.qtbTo7 = New TELTANORSystem.GUI.Controls.TELTANORTextBox
        Me.qtbTo6 = New TELTANORSystem.GUI.Controls.TELTANORTextBox
        Me.qtbTo5 = New TELTANORSystem.GUI.Controls.TELTANORTextBox
        Me.qtbTo4 = New TELTANORSystem.GUI.Controls.TELTANORTextBox
        Me.qtbTo3 = New TELTANORSystem.GUI.Controls.TELTANORTextBox
        Me.qtbTo2 = New TELTANORSystem.GUI.Controls.TELTANORTextBox
        Me.qtbTo1 = New TELTANORSystem.GUI.Controls.TELTANORTextBox
        Me.qtbFrom11 = New TELTANORSystem.GUI.Controls.TELTANORTextBox
        Me.qtbFrom10 = New TELTANORSystem.GUI.Controls.TELTANORTextBox
        Me.qtbFrom9 = New TELTANORSystem.GUI.Controls.TELTANORTextBox
        Me.qtbFrom8 = New TELTANORSystem.GUI.Controls.TELTANORTextBox
        Me.qtbFrom7 = New TELTANORSystem.GUI.Controls.TELTANORTextBox
        Me.qtbFrom6 = New TELTANORSystem.GUI.Controls.TELTANORTextBox
        Me.qtbFrom5 = New TELTANORSystem.GUI.Controls.TELTANORTextBox
        Me.qtbFrom4 = New TELTANORSystem.GUI.Controls.TELTANORTextBox
        Me.qtbFrom3 = New TELTANORSystem.GUI.Controls.TELTANORTextBox
        Me.qtbFrom2 = New TELTANORSystem.GUI.Controls.TELTANORTextBox
        Me.qtbFrom1 = New TELTANORSystem.GUI.Controls.TELTANORTextBox
        Me.TeltanorLabel16 = New TELTANORSystem.GUI.Controls.TELTANORLabel
        Me.TeltanorLabel17 = New TELTANORSystem.GUI.Controls.TELTANORLabel
        Me.TeltanorLabel18 = New TELTANORSystem.GUI.Controls.TELTANORLabel
        Me.TeltanorLabel6 = New TELTANORSystem.GUI.Controls.TELTANORLabel
        Me.TeltanorLabel5 = New TELTANORSystem.GUI.Controls.TELTANORLabel
        Me.TeltanorLabel4 = New TELTANORSystem.GUI.Controls.TELTANORLabel
        Me.TeltanorLabel3 = New TELTANORSystem.GUI.Controls.TELTANORLabel
        Me.TeltanorAccountClass0 = New TELTANORSystem.GUI.Controls.TELTANORAccountClass
        Me.TeltanorAccountClass1 = New TELTANORSystem.GUI.Controls.TELTANORAccountClass
        Me.TeltanorAccountClass2 = New TELTANORSystem.GUI.Controls.TELTANORAccountClass
        Me.TeltanorAccountClass3 = New TELTANORSystem.GUI.Controls.TELTANORAccountClass
        Me.TeltanorAccountClass4 = New TELTANORSystem.GUI.Controls.TELTANORAccountClass
        Me.TeltanorAccountClass5 = New TELTANORSystem.GUI.Controls.TELTANORAccountClass
        Me.TeltanorAccountClass6 = New TELTANORSystem.GUI.Controls.TELTANORAccountClass
        Me.TeltanorAccountClass7 = New TELTANORSystem.GUI.Controls.TELTANORAccountClass
        Me.TeltanorAccountClass8 = New TELTANORSystem.GUI.Controls.TELTANORAccountClass
        Me.qcbExtAcct0 = New TELTANORSystem.GUI.Controls.TELTANORCheckBox
        Me.qcbExtAcct9 = New TELTANORSystem.GUI.Controls.TELTANORCheckBox
        Me.qcbExtAcct8 = New TELTANORSystem.GUI.Controls.TELTANORCheckBox
        Me.qcbExtAcct7 = New TELTANORSystem.GUI.Controls.TELTANORCheckBox
        Me.qcbExtAcct6 = New TELTANORSystem.GUI.Controls.TELTANORCheckBox
        Me.qcbExtAcct5 = New TELTANORSystem.GUI.Controls.TELTANORCheckBox
        Me.qcbExtAcct4 = New TELTANORSystem.GUI.Controls.TELTANORCheckBox
        Me.qcbExtAcct3 = New TELTANORSystem.GUI.Controls.TELTANORCheckBox
        Me.qcbExtAcct2 = New TELTANORSystem.GUI.Controls.TELTANORCheckBox
        Me.qcbExtAcct1 = New TELTANORSystem.GUI.Controls.TELTANORCheckBox
        Me.GBQuick = New System.Windows.Forms.GroupBox
        Me.qcbOneLocked = New TELTANORSystem.GUI.Controls.TELTANORCheckBox
        Me.TeltanorLabel24 = New TELTANORSystem.GUI.Controls.TELTANORLabel
        Me.TeltanorLabel23 = New TELTANORSystem.GUI.Controls.TELTANORLabel
        Me.qtbDetailDesc = New TELTANORSystem.GUI.Controls.TELTANORTextBox
        Me.rbAmtsReplaced = New System.Windows.Forms.RadioButton
        Me.rbAmtsAdded = New System.Windows.Forms.RadioButton
        Me.TeltanorLabel1 = New TELTANORSystem.GUI.Controls.TELTANORLabel
        Me.qcbMaxLines = New TELTANORSystem.GUI.Controls.TELTANORComboBox
        Me.gbAction = New System.Windows.Forms.GroupBox
        Me.qcbCreateBudgetAction = New TELTANORSystem.GUI.Controls.TELTANORCheckBox
        Me.TeltanorLabel26 = New TELTANORSystem.GUI.Controls.TELTANORLabel
        Me.qtbQEBADesc = New TELTANORSystem.GUI.Controls.TELTANORTextBox
        Me.TeltanorLabel72 = New TELTANORSystem.GUI.Controls.TELTANORLabel
        Me.qdtpActionDate = New TELTANORSystem.GUI.Controls.TELTANORDateTimePicker
        Me.TeltanorLabel25 = New TELTANORSystem.GUI.Controls.TELTANORLabel
        Me.qtbActionNumber = New TELTANORSystem.GUI.Controls.TELTANORTextBox
        Me.TeltanorAccountClass9 = New TELTANORSystem.GUI.Controls.TELTANORAccountClass
        Me.TeltanorLabel2 = New TELTANORSystem.GUI.Controls.TELTANORLabel
        Me.tabpEntry = New System.Windows.Forms.TabPage
        Me.qcbShowDif = New TELTANORSystem.GUI.Controls.TELTANORCheckBox
        Me.rbExp = New System.Windows.Forms.RadioButton
        Me.rbAmt = New System.Windows.Forms.RadioButton
        Me.lblAmounts = New TELTANORSystem.GUI.Controls.TELTANORLabel
        Me.TeltanorLabel36 = New TELTANORSystem.GUI.Controls.TELTANORLabel
        Me.qtbLines = New TELTANORSystem.GUI.Controls.TELTANORTextBox
        Me.qtbQuickFTENew = New TELTANORSystem.GUI.Controls.TELTANORTextBox
        Me.qtbQuickFTEChg = New TELTANORSystem.GUI.Controls.TELTANORTextBox
        Me.qtbQuickAmtNew = New TELTANORSystem.GUI.Controls.TELTANORTextBox
        Me.qtbQuickAmtChg = New TELTANORSystem.GUI.Controls.TELTANORTextBox
        Me.TeltanorLabel41 = New TELTANORSystem.GUI.Controls.TELTANORLabel
        Me.qtbQuickFTEOrg = New TELTANORSystem.GUI.Controls.TELTANORTextBox
        Me.qtbQuickAmtOrg = New TELTANORSystem.GUI.Controls.TELTANORTextBox
        Me.qgQuick = New TELTANORSystem.GUI.Controls.TELTANORGridNET
        Me.QEAccount = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.QEAmount = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.QEAmountMode = New System.Windows.Forms.DataGridViewCheckBoxColumn
        Me.QEAmountNew = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.QEAmountOriginal = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.QEFTE = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.QEFTEMode = New System.Windows.Forms.DataGridViewCheckBoxColumn
        Me.QEFTENew = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.QEFTEOriginal = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.QEDelete = New System.Windows.Forms.DataGridViewCheckBoxColumn
        Me.QEDesc = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.QEDesc2 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.QEAccountSort = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.TeltanorLabel78 = New TELTANORSystem.GUI.Controls.TELTANORLabel
        Me.lblRev = New TELTANORSystem.GUI.Controls.TELTANORLabel
        Me.tabpAcct = New System.Windows.Forms.TabPage
        Me.TeltanorLabel29 = New TELTANORSystem.GUI.Controls.TELTANORLabel
        Me.qtbAffectofChange = New TELTANORSystem.GUI.Controls.TELTANORTextBox
        Me.TeltanorLabel15 = New TELTANORSystem.GUI.Controls.TELTANORLabel
        Me.qtbWorking = New TELTANORSystem.GUI.Controls.TELTANORTextBox
        Me.TeltanorLabel38 = New TELTANORSystem.GUI.Controls.TELTANORLabel
        Me.qtbTotalUC = New TELTANORSystem.GUI.Controls.TELTANORTextBox
        Me.TeltanorLabel37 = New TELTANORSystem.GUI.Controls.TELTANORLabel
        Me.qtbTotalFTE = New TELTANORSystem.GUI.Controls.TELTANORTextBox
        Me.TeltanorLabel33 = New TELTANORSystem.GUI.Controls.TELTANORLabel
        Me.qtbTotalAmount = New TELTANORSystem.GUI.Controls.TELTANORTextBox
        Me.qgAcct = New TELTANORSystem.GUI.Controls.TELTANORGridNET
        Me.gACAmount = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.gACAmountMode = New System.Windows.Forms.DataGridViewCheckBoxColumn
        Me.gACAmountNew = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.gACUCButton = New System.Windows.Forms.DataGridViewButtonColumn
        Me.gACAmountOriginal = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.gACFTE = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.gACFTEMode = New System.Windows.Forms.DataGridViewCheckBoxColumn
        Me.gACFTENew = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.gACFTEOriginal = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.gACStatus = New System.Windows.Forms.DataGridViewComboBoxColumn
        Me.gACDesc = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.gACDesc2 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.gACAuditID = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.gACAuditDateandTime = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.gACSourceID = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.gACLine = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.gACAuditDate = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.gACAuditTime = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.gACStatus2 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.gACOdometer = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.TeltanorLabel13 = New TELTANORSystem.GUI.Controls.TELTANORLabel
        Me.qtbAcctStateCode = New TELTANORSystem.GUI.Controls.TELTANORTextBox
        Me.TeltanorLabel12 = New TELTANORSystem.GUI.Controls.TELTANORLabel
        Me.qtbAcctActuals = New TELTANORSystem.GUI.Controls.TELTANORTextBox
        Me.TeltanorLabel11 = New TELTANORSystem.GUI.Controls.TELTANORLabel
        Me.qtbAcctPseudo = New TELTANORSystem.GUI.Controls.TELTANORTextBox
        Me.TeltanorLabel10 = New TELTANORSystem.GUI.Controls.TELTANORLabel
        Me.qtbAcctActualsModel = New TELTANORSystem.GUI.Controls.TELTANORTextBox
        Me.TeltanorLabel9 = New TELTANORSystem.GUI.Controls.TELTANORLabel
        Me.TeltanorLabel8 = New TELTANORSystem.GUI.Controls.TELTANORLabel
        Me.TeltanorLabel7 = New TELTANORSystem.GUI.Controls.TELTANORLabel
        Me.qcbAcctStatus = New TELTANORSystem.GUI.Controls.TELTANORComboBox
        Me.qtbAcctDesc = New TELTANORSystem.GUI.Controls.TELTANORTextBox
        Me.qacAccount = New TELTANORSystem.GUI.Controls.TELTANORAccountClass
        Me.tabpModel = New System.Windows.Forms.TabPage
        Me.qgModels = New TELTANORSystem.GUI.Controls.TELTANORGridNET
        Me.Model = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Desc = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Status = New System.Windows.Forms.DataGridViewComboBoxColumn
        Me.AuditID = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.AuditDate = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Revenue = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Expense = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.FTEModel = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.UpdateCount = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.AccountCount = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.tabpBudgetAction = New System.Windows.Forms.TabPage
        Me.TabcBudgetAction = New System.Windows.Forms.TabControl
        Me.tabpBudgetActionSearch = New System.Windows.Forms.TabPage
        Me.qgBudgetActionSearchResults = New TELTANORSystem.GUI.Controls.TELTANORGridNET
        Me.gBASearchNumber = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.gBASearchDate = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.gBASearchAuditID = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.gBASearchMainDesc = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.gBASearchAcct = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.gBASearchAmount = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.gBASearchDesc = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.GroupBox4 = New System.Windows.Forms.GroupBox
        Me.qdtpBADateTo = New TELTANORSystem.GUI.Controls.TELTANORDateTimePicker
        Me.TeltanorLabel71 = New TELTANORSystem.GUI.Controls.TELTANORLabel
        Me.TeltanorLabel61 = New TELTANORSystem.GUI.Controls.TELTANORLabel
        Me.qtbBANumberFrom = New TELTANORSystem.GUI.Controls.TELTANORTextBox
        Me.qcbBAMax = New TELTANORSystem.GUI.Controls.TELTANORComboBox
        Me.TeltanorLabel63 = New TELTANORSystem.GUI.Controls.TELTANORLabel
        Me.TeltanorLabel67 = New TELTANORSystem.GUI.Controls.TELTANORLabel
        Me.qdtpBADateFrom = New TELTANORSystem.GUI.Controls.TELTANORDateTimePicker
        Me.TeltanorLabel62 = New TELTANORSystem.GUI.Controls.TELTANORLabel
        Me.qtbBANumberTo = New TELTANORSystem.GUI.Controls.TELTANORTextBox
        Me.tabpBudgetActionEntry = New System.Windows.Forms.TabPage
        Me.GroupBox5 = New System.Windows.Forms.GroupBox
        Me.TeltanorLabel73 = New TELTANORSystem.GUI.Controls.TELTANORLabel
        Me.qtbBAMainDesc = New TELTANORSystem.GUI.Controls.TELTANORTextBox
        Me.TeltanorLabel74 = New TELTANORSystem.GUI.Controls.TELTANORLabel
        Me.qdtBADate = New TELTANORSystem.GUI.Controls.TELTANORDateTimePicker
        Me.qtbBAChange = New TELTANORSystem.GUI.Controls.TELTANORTextBox
        Me.TeltanorLabel65 = New TELTANORSystem.GUI.Controls.TELTANORLabel
        Me.TeltanorLabel70 = New TELTANORSystem.GUI.Controls.TELTANORLabel
        Me.qtbBANo = New TELTANORSystem.GUI.Controls.TELTANORTextBox
        Me.TeltanorLabel68 = New TELTANORSystem.GUI.Controls.TELTANORLabel
        Me.TeltanorTextBox16 = New TELTANORSystem.GUI.Controls.TELTANORTextBox
        Me.TeltanorLabel84 = New TELTANORSystem.GUI.Controls.TELTANORLabel
        Me.qtbBATotalLines = New TELTANORSystem.GUI.Controls.TELTANORTextBox
        Me.TeltanorLabel60 = New TELTANORSystem.GUI.Controls.TELTANORLabel
        Me.qtbBACurrent = New TELTANORSystem.GUI.Controls.TELTANORTextBox
        Me.TeltanorLabel64 = New TELTANORSystem.GUI.Controls.TELTANORLabel
        Me.qtbBATotal = New TELTANORSystem.GUI.Controls.TELTANORTextBox
        Me.qgBudgetAction = New TELTANORSystem.GUI.Controls.TELTANORGridNET
        Me.gBAAcct = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.gBAAmount = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.gBADesc = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.gbBudgetActionNewEntry = New System.Windows.Forms.GroupBox
        Me.qcbAddLine = New TELTANORSystem.GUI.Controls.TELTANORCommandButton
        Me.qacBAAcct = New TELTANORSystem.GUI.Controls.TELTANORAccountClass
        Me.TeltanorLabel66 = New TELTANORSystem.GUI.Controls.TELTANORLabel
        Me.qtbBAAmount = New TELTANORSystem.GUI.Controls.TELTANORTextBox
        Me.TeltanorLabel69 = New TELTANORSystem.GUI.Controls.TELTANORLabel
        Me.qtbBADesc = New TELTANORSystem.GUI.Controls.TELTANORTextBox
        Me.tabpImport = New System.Windows.Forms.TabPage
        Me.TeltanorLabel46 = New TELTANORSystem.GUI.Controls.TELTANORLabel
        Me.qtbImpTotalAccounts = New TELTANORSystem.GUI.Controls.TELTANORTextBox
        Me.TeltanorLabel48 = New TELTANORSystem.GUI.Controls.TELTANORLabel
        Me.qtbImpUC = New TELTANORSystem.GUI.Controls.TELTANORTextBox
        Me.TeltanorLabel49 = New TELTANORSystem.GUI.Controls.TELTANORLabel
        Me.qtbImpTotalFTE = New TELTANORSystem.GUI.Controls.TELTANORTextBox
        Me.TeltanorLabel50 = New TELTANORSystem.GUI.Controls.TELTANORLabel
        Me.qtbImpTotalAmount = New TELTANORSystem.GUI.Controls.TELTANORTextBox
        Me.qgImport = New TELTANORSystem.GUI.Controls.TELTANORGridNET
        Me.gbImportOptions = New System.Windows.Forms.GroupBox
        Me.qcbDuplicate = New TELTANORSystem.GUI.Controls.TELTANORComboBox
        Me.TeltanorLabel75 = New TELTANORSystem.GUI.Controls.TELTANORLabel
        Me.rbImpAmountsAdded = New System.Windows.Forms.RadioButton
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.rbImpFTEReplaced = New System.Windows.Forms.RadioButton
        Me.TeltanorLabel47 = New TELTANORSystem.GUI.Controls.TELTANORLabel
        Me.rbImpFTEAdded = New System.Windows.Forms.RadioButton
        Me.TeltanorLabel45 = New TELTANORSystem.GUI.Controls.TELTANORLabel
        Me.qtbImpDetailDesc = New TELTANORSystem.GUI.Controls.TELTANORTextBox
        Me.rbImpAmountsReplaced = New System.Windows.Forms.RadioButton
        Me.TeltanorLabel52 = New TELTANORSystem.GUI.Controls.TELTANORLabel
        Me.tabpBenefitMapping = New System.Windows.Forms.TabPage
        Me.tabcBenefitMapping = New System.Windows.Forms.TabControl
        Me.tabpBenefitAcctclassToColumn = New System.Windows.Forms.TabPage
        Me.grdTestAcct = New TELTANORSystem.GUI.Controls.TELTANORGridNET
        Me.textcol1 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.acct1 = New TELTANORSystem.GUI.Controls.TELTANORAccountClassColumn
        Me.cmdTestAcct = New TELTANORSystem.GUI.Controls.TELTANORCommandButton
        Me.qgBenefitAcctclassToColumn = New TELTANORSystem.GUI.Controls.TELTANORGridNET
        Me.gBenAtoCColumn = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.gBenAtoCAcctclass = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.tabpBenefitObjectToRow = New System.Windows.Forms.TabPage
        Me.qgBenefitObjectToRow = New TELTANORSystem.GUI.Controls.TELTANORGridNET
        Me.gBenOtoRName = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.gBenOtoRMask = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.gBenOtoRObject = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.tabpBenefitAmountToRow = New System.Windows.Forms.TabPage
        Me.qgBenefitAmountToRow = New TELTANORSystem.GUI.Controls.TELTANORGridNET
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.rbFilterBudget = New System.Windows.Forms.RadioButton
        Me.rbFilterActuals = New System.Windows.Forms.RadioButton
        Me.qcbModel = New TELTANORSystem.GUI.Controls.TELTANORComboBox
        Me.qcbYear = New TELTANORSystem.GUI.Controls.TELTANORComboBox
        Me.qcbDistrict = New TELTANORSystem.GUI.Controls.TELTANORComboBox
        Me.TeltanorTextBox1 = New TELTANORSystem.GUI.Controls.TELTANORTextBox
        Me.TeltanorTextBox2 = New TELTANORSystem.GUI.Controls.TELTANORTextBox
        Me.TeltanorTextBox3 = New TELTANORSystem.GUI.Controls.TELTANORTextBox
        Me.TeltanorTextBox4 = New TELTANORSystem.GUI.Controls.TELTANORTextBox
        Me.TeltanorTextBox5 = New TELTANORSystem.GUI.Controls.TELTANORTextBox
        Me.TeltanorTextBox6 = New TELTANORSystem.GUI.Controls.TELTANORTextBox
        Me.TeltanorTextBox7 = New TELTANORSystem.GUI.Controls.TELTANORTextBox
        Me.TeltanorTextBox8 = New TELTANORSystem.GUI.Controls.TELTANORTextBox
        Me.TeltanorTextBox9 = New TELTANORSystem.GUI.Controls.TELTANORTextBox
        Me.TeltanorTextBox10 = New TELTANORSystem.GUI.Controls.TELTANORTextBox
        Me.TeltanorTextBox11 = New TELTANORSystem.GUI.Controls.TELTANORTextBox
        Me.TeltanorTextBox13 = New TELTANORSystem.GUI.Controls.TELTANORTextBox
        Me.TeltanorComboBox1 = New TELTANORSystem.GUI.Controls.TELTANORComboBox
        Me.TeltanorTextBox15 = New TELTANORSystem.GUI.Controls.TELTANORTextBox
        Me.TeltanorAccountClass10 = New TELTANORSystem.GUI.Controls.TELTANORAccountClass
        Me.gbModel = New System.Windows.Forms.GroupBox
        Me.TeltanorLabel22 = New TELTANORSystem.GUI.Controls.TELTANORLabel
        Me.TeltanorLabel21 = New TELTANORSystem.GUI.Controls.TELTANORLabel
        Me.TeltanorLabel20 = New TELTANORSystem.GUI.Controls.TELTANORLabel
        Me.qlType = New TELTANORSystem.GUI.Controls.TELTANORLabel
        Me._ModelMaintBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me._QuickMaintBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me._BudgetMaintBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me._ImportBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.BenefitAmountToRowSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.BenefitObjectToRowSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.BenefitAcctclassToColumnSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.TeltanorLabel30 = New TELTANORSystem.GUI.Controls.TELTANORLabel
        Me.TeltanorLabel31 = New TELTANORSystem.GUI.Controls.TELTANORLabel
        Me.TeltanorLabel32 = New TELTANORSystem.GUI.Controls.TELTANORLabel
        Me.TeltanorLabel34 = New TELTANORSystem.GUI.Controls.TELTANORLabel
        Me.TeltanorLabel35 = New TELTANORSystem.GUI.Controls.TELTANORLabel
        Me.TeltanorGridNET1 = New TELTANORSystem.GUI.Controls.TELTANORGridNET
        Me.DataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewCheckBoxColumn1 = New System.Windows.Forms.DataGridViewCheckBoxColumn
        Me.DataGridViewTextBoxColumn9 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewButtonColumn1 = New System.Windows.Forms.DataGridViewButtonColumn
        Me.DataGridViewTextBoxColumn10 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn11 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewCheckBoxColumn2 = New System.Windows.Forms.DataGridViewCheckBoxColumn
        Me.DataGridViewTextBoxColumn12 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn13 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn14 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewComboBoxColumn1 = New System.Windows.Forms.DataGridViewComboBoxColumn
        Me.DataGridViewTextBoxColumn15 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn16 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn17 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn18 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn19 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn20 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn21 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn22 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.TeltanorLabel39 = New TELTANORSystem.GUI.Controls.TELTANORLabel
        Me.TeltanorLabel40 = New TELTANORSystem.GUI.Controls.TELTANORLabel
        Me.TeltanorLabel43 = New TELTANORSystem.GUI.Controls.TELTANORLabel
        Me.TeltanorLabel44 = New TELTANORSystem.GUI.Controls.TELTANORLabel
        Me.TeltanorLabel51 = New TELTANORSystem.GUI.Controls.TELTANORLabel
        Me.TeltanorGridNET2 = New TELTANORSystem.GUI.Controls.TELTANORGridNET
        Me.DataGridViewTextBoxColumn23 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewCheckBoxColumn3 = New System.Windows.Forms.DataGridViewCheckBoxColumn
        Me.DataGridViewTextBoxColumn24 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewButtonColumn2 = New System.Windows.Forms.DataGridViewButtonColumn
        Me.DataGridViewTextBoxColumn25 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn26 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewCheckBoxColumn4 = New System.Windows.Forms.DataGridViewCheckBoxColumn
        Me.DataGridViewTextBoxColumn27 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn28 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn29 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewComboBoxColumn2 = New System.Windows.Forms.DataGridViewComboBoxColumn
        Me.DataGridViewTextBoxColumn30 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn31 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn32 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn33 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn34 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn35 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn36 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn37 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.TeltanorLabel53 = New TELTANORSystem.GUI.Controls.TELTANORLabel
        Me.TeltanorLabel54 = New TELTANORSystem.GUI.Controls.TELTANORLabel
        Me.TeltanorTextBox12 = New TELTANORSystem.GUI.Controls.TELTANORTextBox
        Me.TeltanorLabel55 = New TELTANORSystem.GUI.Controls.TELTANORLabel
        Me.TeltanorLabel56 = New TELTANORSystem.GUI.Controls.TELTANORLabel
        Me.TeltanorTextBox14 = New TELTANORSystem.GUI.Controls.TELTANORTextBox
        Me.TeltanorLabel57 = New TELTANORSystem.GUI.Controls.TELTANORLabel
        Me.TeltanorLabel58 = New TELTANORSystem.GUI.Controls.TELTANORLabel
        Me.TeltanorLabel59 = New TELTANORSystem.GUI.Controls.TELTANORLabel
        Me._BudgetActionAllBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me._BudgetActionOneBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.gImpImportAcctclass = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.gImpStatusDescription = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.gImpAcctclass = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.gImpAmount = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.gImpReplaceAmount = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.gImpFTE = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.gImpReplaceFTE = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.gImpAccountDesc = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.gImpDetailDesc = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.gImpDetailDesc2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.gImpAccountLineStatus = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.gImpIdx = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.mnuMain.SuspendLayout()
        Me.tsMain.SuspendLayout()
        Me.TabcApp.SuspendLayout()
        Me.tabpQuick.SuspendLayout()
        Me.tabcBudgets.SuspendLayout()
        Me.tabpFilter.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        Me.GBQuick.SuspendLayout()
        Me.gbAction.SuspendLayout()
        Me.tabpEntry.SuspendLayout()
        CType(Me.qgQuick, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabpAcct.SuspendLayout()
        CType(Me.qgAcct, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox2.SuspendLayout()
        Me.tabpModel.SuspendLayout()
        CType(Me.qgModels, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabpBudgetAction.SuspendLayout()
        Me.TabcBudgetAction.SuspendLayout()
        Me.tabpBudgetActionSearch.SuspendLayout()
        CType(Me.qgBudgetActionSearchResults, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox4.SuspendLayout()
        Me.tabpBudgetActionEntry.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        CType(Me.qgBudgetAction, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbBudgetActionNewEntry.SuspendLayout()
        Me.tabpImport.SuspendLayout()
        CType(Me.qgImport, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbImportOptions.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.tabpBenefitMapping.SuspendLayout()
        Me.tabcBenefitMapping.SuspendLayout()
        Me.tabpBenefitAcctclassToColumn.SuspendLayout()
        CType(Me.grdTestAcct, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.qgBenefitAcctclassToColumn, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabpBenefitObjectToRow.SuspendLayout()
        CType(Me.qgBenefitObjectToRow, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabpBenefitAmountToRow.SuspendLayout()
        CType(Me.qgBenefitAmountToRow, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbModel.SuspendLayout()
        CType(Me._ModelMaintBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._QuickMaintBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._BudgetMaintBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._ImportBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BenefitAmountToRowSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BenefitObjectToRowSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BenefitAcctclassToColumnSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TeltanorGridNET1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TeltanorGridNET2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        CType(Me._BudgetActionAllBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._BudgetActionOneBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'imgTree
        '
        Me.imgTree.ColorDepth = System.Windows.Forms.ColorDepth.Depth8Bit
        Me.imgTree.ImageSize = New System.Drawing.Size(24, 24)
        Me.imgTree.TransparentColor = System.Drawing.Color.Transparent
        '
        'imgToolbar
        '
        Me.imgToolbar.ColorDepth = System.Windows.Forms.ColorDepth.Depth8Bit
        Me.imgToolbar.ImageSize = New System.Drawing.Size(16, 16)
        Me.imgToolbar.TransparentColor = System.Drawing.Color.Transparent
        '
        'imgOther
        '
        Me.imgOther.ColorDepth = System.Windows.Forms.ColorDepth.Depth8Bit
        Me.imgOther.ImageSize = New System.Drawing.Size(16, 16)
        Me.imgOther.TransparentColor = System.Drawing.Color.Transparent
        '
        'mnuMain
        '
        Me.mnuMain.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuFile, Me.mnuOptions, Me.mnuHelp})
        Me.mnuMain.Location = New System.Drawing.Point(0, 0)
        Me.mnuMain.Name = "mnuMain"
        Me.mnuMain.Size = New System.Drawing.Size(947, 24)
        Me.mnuMain.TabIndex = 10
        Me.mnuMain.Text = "MenuStrip1"
        '
        'mnuFile
        '
        Me.mnuFile.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuShowStatus, Me.ToolStripMenuItem3, Me.SaveLastDIYRMDL, Me.AutoMaticUpdate, Me.mnuClearSettings, Me.ToolStripMenuItem1, Me.mnuExit})
        Me.mnuFile.Name = "mnuFile"
        Me.mnuFile.Size = New System.Drawing.Size(37, 20)
        Me.mnuFile.Text = "&File"
        '
        'mnuShowStatus
        '
        Me.mnuShowStatus.Name = "mnuShowStatus"
        Me.mnuShowStatus.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.F12), System.Windows.Forms.Keys)
        Me.mnuShowStatus.Size = New System.Drawing.Size(280, 22)
        Me.mnuShowStatus.Text = "Show Status"
        '
        'ToolStripMenuItem3
        '
        Me.ToolStripMenuItem3.Name = "ToolStripMenuItem3"
        Me.ToolStripMenuItem3.Size = New System.Drawing.Size(280, 22)
        Me.ToolStripMenuItem3.Text = "Reports/Processes Menu"
        '
        'SaveLastDIYRMDL
        '
        Me.SaveLastDIYRMDL.Checked = True
        Me.SaveLastDIYRMDL.CheckOnClick = True
        Me.SaveLastDIYRMDL.CheckState = System.Windows.Forms.CheckState.Checked
        Me.SaveLastDIYRMDL.Name = "SaveLastDIYRMDL"
        Me.SaveLastDIYRMDL.Size = New System.Drawing.Size(280, 22)
        Me.SaveLastDIYRMDL.Tag = "If checked the District, Year and Model last used will be saved"
        Me.SaveLastDIYRMDL.Text = "Save last District, Year and Model used?"
        '
        'AutoMaticUpdate
        '
        Me.AutoMaticUpdate.Checked = True
        Me.AutoMaticUpdate.CheckOnClick = True
        Me.AutoMaticUpdate.CheckState = System.Windows.Forms.CheckState.Checked
        Me.AutoMaticUpdate.Name = "AutoMaticUpdate"
        Me.AutoMaticUpdate.Size = New System.Drawing.Size(280, 22)
        Me.AutoMaticUpdate.Text = "Automatic update mode for Accts?"
        Me.AutoMaticUpdate.ToolTipText = "Automatically Switch to change mode when accts are selected"
        '
        'mnuClearSettings
        '
        Me.mnuClearSettings.CheckOnClick = True
        Me.mnuClearSettings.Name = "mnuClearSettings"
        Me.mnuClearSettings.Size = New System.Drawing.Size(280, 22)
        Me.mnuClearSettings.Text = "Clear Settings on Exit"
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(277, 6)
        '
        'mnuExit
        '
        Me.mnuExit.Name = "mnuExit"
        Me.mnuExit.ShortcutKeys = System.Windows.Forms.Keys.F12
        Me.mnuExit.Size = New System.Drawing.Size(280, 22)
        Me.mnuExit.Text = "Exit"
        '
        'mnuOptions
        '
        Me.mnuOptions.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmSearch, Me.tsmSave, Me.tsmChange, Me.tsmInspect, Me.tsmAdd, Me.ToolStripMenuItem2, Me.tsmDelete, Me.tsmDeleteAll, Me.ToolStripSeparator6, Me.tsmCheck, Me.tsmUncheck, Me.tsmClear, Me.tsmImport, Me.tsmSetSort, Me.tsmGridOutput, Me.tsmPrint})
        Me.mnuOptions.Name = "mnuOptions"
        Me.mnuOptions.Size = New System.Drawing.Size(61, 20)
        Me.mnuOptions.Text = "&Options"
        '
        'tsmSearch
        '
        Me.tsmSearch.Name = "tsmSearch"
        Me.tsmSearch.ShortcutKeys = System.Windows.Forms.Keys.F3
        Me.tsmSearch.Size = New System.Drawing.Size(305, 22)
        Me.tsmSearch.Text = "Search"
        '
        'tsmSave
        '
        Me.tsmSave.Name = "tsmSave"
        Me.tsmSave.ShortcutKeys = System.Windows.Forms.Keys.F9
        Me.tsmSave.Size = New System.Drawing.Size(305, 22)
        Me.tsmSave.Text = "Save"
        '
        'tsmChange
        '
        Me.tsmChange.Name = "tsmChange"
        Me.tsmChange.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.F9), System.Windows.Forms.Keys)
        Me.tsmChange.Size = New System.Drawing.Size(305, 22)
        Me.tsmChange.Text = "Change"
        '
        'tsmInspect
        '
        Me.tsmInspect.Name = "tsmInspect"
        Me.tsmInspect.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.F5), System.Windows.Forms.Keys)
        Me.tsmInspect.Size = New System.Drawing.Size(305, 22)
        Me.tsmInspect.Text = "Inspect"
        '
        'tsmAdd
        '
        Me.tsmAdd.Name = "tsmAdd"
        Me.tsmAdd.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.F6), System.Windows.Forms.Keys)
        Me.tsmAdd.Size = New System.Drawing.Size(305, 22)
        Me.tsmAdd.Text = "Add"
        Me.tsmAdd.ToolTipText = "Add [Ctrl+F6]"
        '
        'ToolStripMenuItem2
        '
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        Me.ToolStripMenuItem2.Size = New System.Drawing.Size(302, 6)
        '
        'tsmDelete
        '
        Me.tsmDelete.Name = "tsmDelete"
        Me.tsmDelete.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.F8), System.Windows.Forms.Keys)
        Me.tsmDelete.Size = New System.Drawing.Size(305, 22)
        Me.tsmDelete.Text = "Delete"
        '
        'tsmDeleteAll
        '
        Me.tsmDeleteAll.Name = "tsmDeleteAll"
        Me.tsmDeleteAll.ShortcutKeys = CType(((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Shift) _
                        Or System.Windows.Forms.Keys.F8), System.Windows.Forms.Keys)
        Me.tsmDeleteAll.Size = New System.Drawing.Size(305, 22)
        Me.tsmDeleteAll.Text = "Delete Acct across all models"
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ToolStripSeparator6.Size = New System.Drawing.Size(302, 6)
        '
        'tsmCheck
        '
        Me.tsmCheck.Enabled = False
        Me.tsmCheck.Name = "tsmCheck"
        Me.tsmCheck.Size = New System.Drawing.Size(305, 22)
        Me.tsmCheck.Text = "Check All 'Delete'"
        Me.tsmCheck.ToolTipText = "Check All 'Delete'"
        '
        'tsmUncheck
        '
        Me.tsmUncheck.Enabled = False
        Me.tsmUncheck.Name = "tsmUncheck"
        Me.tsmUncheck.Size = New System.Drawing.Size(305, 22)
        Me.tsmUncheck.Text = "Uncheck All 'Delete'"
        Me.tsmUncheck.ToolTipText = "Uncheck All 'Delete'"
        '
        'tsmClear
        '
        Me.tsmClear.Name = "tsmClear"
        Me.tsmClear.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.F1), System.Windows.Forms.Keys)
        Me.tsmClear.Size = New System.Drawing.Size(305, 22)
        Me.tsmClear.Text = "Clear Selection"
        '
        'tsmImport
        '
        Me.tsmImport.Name = "tsmImport"
        Me.tsmImport.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.I), System.Windows.Forms.Keys)
        Me.tsmImport.Size = New System.Drawing.Size(305, 22)
        Me.tsmImport.Text = "Import Data"
        '
        'tsmSetSort
        '
        Me.tsmSetSort.Enabled = False
        Me.tsmSetSort.Name = "tsmSetSort"
        Me.tsmSetSort.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.S), System.Windows.Forms.Keys)
        Me.tsmSetSort.Size = New System.Drawing.Size(305, 22)
        Me.tsmSetSort.Text = "Setup Account Column Sort"
        Me.tsmSetSort.ToolTipText = "Setup Account Column Sort"
        '
        'tsmGridOutput
        '
        Me.tsmGridOutput.Name = "tsmGridOutput"
        Me.tsmGridOutput.ShortcutKeys = CType((System.Windows.Forms.Keys.Shift Or System.Windows.Forms.Keys.F11), System.Windows.Forms.Keys)
        Me.tsmGridOutput.Size = New System.Drawing.Size(305, 22)
        Me.tsmGridOutput.Text = "Grid Output"
        '
        'tsmPrint
        '
        Me.tsmPrint.Name = "tsmPrint"
        Me.tsmPrint.ShortcutKeys = System.Windows.Forms.Keys.F11
        Me.tsmPrint.Size = New System.Drawing.Size(305, 22)
        Me.tsmPrint.Text = "Print Screen"
        '
        'mnuHelp
        '
        Me.mnuHelp.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AboutToolStripMenuItem})
        Me.mnuHelp.Name = "mnuHelp"
        Me.mnuHelp.Size = New System.Drawing.Size(44, 20)
        Me.mnuHelp.Text = "&Help"
        '
        'AboutToolStripMenuItem
        '
        Me.AboutToolStripMenuItem.Name = "AboutToolStripMenuItem"
        Me.AboutToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Shift Or System.Windows.Forms.Keys.F12), System.Windows.Forms.Keys)
        Me.AboutToolStripMenuItem.Size = New System.Drawing.Size(164, 22)
        Me.AboutToolStripMenuItem.Text = "About"
        '
        'tsMain
        '
        Me.tsMain.ImageScalingSize = New System.Drawing.Size(24, 24)
        Me.tsMain.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbSearch, Me.ToolStripSeparator1, Me.tsbSave, Me.tsbChange, Me.tsbInspect, Me.tsbAdd, Me.ToolStripSeparator2, Me.tsbDelete, Me.tsbDeleteAll, Me.ToolStripSeparator3, Me.tsbCheck, Me.tsbUncheck, Me.tsbClear, Me.tsbImport, Me.tsbSetSort, Me.tsbGridOutput, Me.tsbPrint})
        Me.tsMain.Location = New System.Drawing.Point(0, 24)
        Me.tsMain.Name = "tsMain"
        Me.tsMain.Size = New System.Drawing.Size(947, 31)
        Me.tsMain.TabIndex = 11
        Me.tsMain.Text = "ToolStrip1"
        '
        'tsbSearch
        '
        Me.tsbSearch.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbSearch.Image = CType(resources.GetObject("tsbSearch.Image"), System.Drawing.Image)
        Me.tsbSearch.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbSearch.Name = "tsbSearch"
        Me.tsbSearch.Size = New System.Drawing.Size(28, 28)
        Me.tsbSearch.Text = "Search [F3]"
        Me.tsbSearch.ToolTipText = "Search [F3]"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 31)
        '
        'tsbSave
        '
        Me.tsbSave.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbSave.Enabled = False
        Me.tsbSave.Image = CType(resources.GetObject("tsbSave.Image"), System.Drawing.Image)
        Me.tsbSave.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbSave.Name = "tsbSave"
        Me.tsbSave.Size = New System.Drawing.Size(28, 28)
        Me.tsbSave.Text = "Save [F9]"
        '
        'tsbChange
        '
        Me.tsbChange.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbChange.Enabled = False
        Me.tsbChange.Image = CType(resources.GetObject("tsbChange.Image"), System.Drawing.Image)
        Me.tsbChange.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbChange.Name = "tsbChange"
        Me.tsbChange.Size = New System.Drawing.Size(28, 28)
        Me.tsbChange.Text = "Change [Ctrl+F9]"
        Me.tsbChange.ToolTipText = "Change  [Ctrl+F9]"
        '
        'tsbInspect
        '
        Me.tsbInspect.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbInspect.Image = CType(resources.GetObject("tsbInspect.Image"), System.Drawing.Image)
        Me.tsbInspect.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbInspect.Name = "tsbInspect"
        Me.tsbInspect.Size = New System.Drawing.Size(28, 28)
        Me.tsbInspect.Text = "Inspect [Ctrl+F5]"
        '
        'tsbAdd
        '
        Me.tsbAdd.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbAdd.Image = CType(resources.GetObject("tsbAdd.Image"), System.Drawing.Image)
        Me.tsbAdd.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbAdd.Name = "tsbAdd"
        Me.tsbAdd.Size = New System.Drawing.Size(28, 28)
        Me.tsbAdd.Text = "Add [Ctrl+F6]"
        Me.tsbAdd.ToolTipText = "Add [Ctrl+F6]"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 31)
        '
        'tsbDelete
        '
        Me.tsbDelete.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbDelete.Enabled = False
        Me.tsbDelete.Image = CType(resources.GetObject("tsbDelete.Image"), System.Drawing.Image)
        Me.tsbDelete.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbDelete.Name = "tsbDelete"
        Me.tsbDelete.Size = New System.Drawing.Size(28, 28)
        Me.tsbDelete.Text = "Delete [Ctrl+F8]"
        '
        'tsbDeleteAll
        '
        Me.tsbDeleteAll.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbDeleteAll.Enabled = False
        Me.tsbDeleteAll.Image = CType(resources.GetObject("tsbDeleteAll.Image"), System.Drawing.Image)
        Me.tsbDeleteAll.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbDeleteAll.Name = "tsbDeleteAll"
        Me.tsbDeleteAll.Size = New System.Drawing.Size(28, 28)
        Me.tsbDeleteAll.Text = "Delete Acct across all models [Ctrl+Shift+F8]"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(6, 31)
        '
        'tsbCheck
        '
        Me.tsbCheck.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbCheck.Enabled = False
        Me.tsbCheck.Image = CType(resources.GetObject("tsbCheck.Image"), System.Drawing.Image)
        Me.tsbCheck.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbCheck.Name = "tsbCheck"
        Me.tsbCheck.Size = New System.Drawing.Size(28, 28)
        Me.tsbCheck.Text = "Check All 'Delete'"
        '
        'tsbUncheck
        '
        Me.tsbUncheck.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbUncheck.Enabled = False
        Me.tsbUncheck.Image = CType(resources.GetObject("tsbUncheck.Image"), System.Drawing.Image)
        Me.tsbUncheck.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbUncheck.Name = "tsbUncheck"
        Me.tsbUncheck.Size = New System.Drawing.Size(28, 28)
        Me.tsbUncheck.Text = "Uncheck All 'Delete'"
        '
        'tsbClear
        '
        Me.tsbClear.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbClear.Image = CType(resources.GetObject("tsbClear.Image"), System.Drawing.Image)
        Me.tsbClear.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbClear.Name = "tsbClear"
        Me.tsbClear.Size = New System.Drawing.Size(28, 28)
        Me.tsbClear.Text = "Clear Selection [Ctrl+F1]"
        '
        'tsbImport
        '
        Me.tsbImport.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbImport.Image = CType(resources.GetObject("tsbImport.Image"), System.Drawing.Image)
        Me.tsbImport.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbImport.Name = "tsbImport"
        Me.tsbImport.Size = New System.Drawing.Size(28, 28)
        Me.tsbImport.Text = "Import Data"
        Me.tsbImport.ToolTipText = "Import Data (Only accounts that match the accounts on the entry screen will be im" & _
            "ported)"
        '
        'tsbSetSort
        '
        Me.tsbSetSort.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbSetSort.Enabled = False
        Me.tsbSetSort.Image = CType(resources.GetObject("tsbSetSort.Image"), System.Drawing.Image)
        Me.tsbSetSort.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbSetSort.Name = "tsbSetSort"
        Me.tsbSetSort.Size = New System.Drawing.Size(28, 28)
        Me.tsbSetSort.Text = "Setup Account Column Sort [Ctrl+S]"
        '
        'tsbGridOutput
        '
        Me.tsbGridOutput.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbGridOutput.Image = CType(resources.GetObject("tsbGridOutput.Image"), System.Drawing.Image)
        Me.tsbGridOutput.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbGridOutput.Name = "tsbGridOutput"
        Me.tsbGridOutput.Size = New System.Drawing.Size(28, 28)
        Me.tsbGridOutput.Text = "Grid Output [Shift+F11]"
        '
        'tsbPrint
        '
        Me.tsbPrint.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbPrint.Image = CType(resources.GetObject("tsbPrint.Image"), System.Drawing.Image)
        Me.tsbPrint.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbPrint.Name = "tsbPrint"
        Me.tsbPrint.Size = New System.Drawing.Size(28, 28)
        Me.tsbPrint.Text = "Print Screen [F11]"
        Me.tsbPrint.ToolTipText = "Print Screen [F11]"
        '
        'TabcApp
        '
        Me.TabcApp.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TabcApp.Controls.Add(Me.tabpQuick)
        Me.TabcApp.Controls.Add(Me.tabpAcct)
        Me.TabcApp.Controls.Add(Me.tabpModel)
        Me.TabcApp.Controls.Add(Me.tabpBudgetAction)
        Me.TabcApp.Controls.Add(Me.tabpImport)
        Me.TabcApp.Controls.Add(Me.tabpBenefitMapping)
        Me.TabcApp.Location = New System.Drawing.Point(0, 120)
        Me.TabcApp.Margin = New System.Windows.Forms.Padding(3, 6, 3, 3)
        Me.TabcApp.Name = "TabcApp"
        Me.TabcApp.SelectedIndex = 0
        Me.TabcApp.Size = New System.Drawing.Size(947, 601)
        Me.TabcApp.TabIndex = 0
        '
        'tabpQuick
        '
        Me.tabpQuick.Controls.Add(Me.tabcBudgets)
        Me.tabpQuick.ForeColor = System.Drawing.SystemColors.ControlText
        Me.tabpQuick.Location = New System.Drawing.Point(4, 22)
        Me.tabpQuick.Name = "tabpQuick"
        Me.tabpQuick.Padding = New System.Windows.Forms.Padding(3)
        Me.tabpQuick.Size = New System.Drawing.Size(939, 575)
        Me.tabpQuick.TabIndex = 0
        Me.tabpQuick.Text = "Quick Entry"
        Me.tabpQuick.UseVisualStyleBackColor = True
        '
        'tabcBudgets
        '
        Me.tabcBudgets.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tabcBudgets.Controls.Add(Me.tabpFilter)
        Me.tabcBudgets.Controls.Add(Me.tabpEntry)
        Me.tabcBudgets.Location = New System.Drawing.Point(0, 0)
        Me.tabcBudgets.Margin = New System.Windows.Forms.Padding(3, 6, 3, 3)
        Me.tabcBudgets.Name = "tabcBudgets"
        Me.tabcBudgets.SelectedIndex = 0
        Me.tabcBudgets.Size = New System.Drawing.Size(933, 575)
        Me.tabcBudgets.TabIndex = 2
        '
        'tabpFilter
        '
        Me.tabpFilter.Controls.Add(Me.GroupBox6)
        Me.tabpFilter.Controls.Add(Me.qtbFTETo)
        Me.tabpFilter.Controls.Add(Me.qtbFTEFrom)
        Me.tabpFilter.Controls.Add(Me.TeltanorLabel14)
        Me.tabpFilter.Controls.Add(Me.TeltanorLabel27)
        Me.tabpFilter.Controls.Add(Me.TeltanorLabel28)
        Me.tabpFilter.Controls.Add(Me.qcbFieldExc11)
        Me.tabpFilter.Controls.Add(Me.qcbFieldExc10)
        Me.tabpFilter.Controls.Add(Me.qcbFieldExc0)
        Me.tabpFilter.Controls.Add(Me.qcbFieldExc9)
        Me.tabpFilter.Controls.Add(Me.qcbFieldExc8)
        Me.tabpFilter.Controls.Add(Me.qcbFieldExc7)
        Me.tabpFilter.Controls.Add(Me.qcbFieldExc6)
        Me.tabpFilter.Controls.Add(Me.qcbFieldExc5)
        Me.tabpFilter.Controls.Add(Me.qcbFieldExc4)
        Me.tabpFilter.Controls.Add(Me.qcbFieldExc3)
        Me.tabpFilter.Controls.Add(Me.qcbFieldExc2)
        Me.tabpFilter.Controls.Add(Me.qcbFieldExc1)
        Me.tabpFilter.Controls.Add(Me.TeltanorLabel19)
        Me.tabpFilter.Controls.Add(Me.qcbField0)
        Me.tabpFilter.Controls.Add(Me.qcbField11)
        Me.tabpFilter.Controls.Add(Me.qcbField10)
        Me.tabpFilter.Controls.Add(Me.qcbField9)
        Me.tabpFilter.Controls.Add(Me.qcbField8)
        Me.tabpFilter.Controls.Add(Me.qcbField7)
        Me.tabpFilter.Controls.Add(Me.qcbField6)
        Me.tabpFilter.Controls.Add(Me.qcbField5)
        Me.tabpFilter.Controls.Add(Me.qcbField4)
        Me.tabpFilter.Controls.Add(Me.qcbField3)
        Me.tabpFilter.Controls.Add(Me.qcbField2)
        Me.tabpFilter.Controls.Add(Me.qcbField1)
        Me.tabpFilter.Controls.Add(Me.qtbDollarTo)
        Me.tabpFilter.Controls.Add(Me.qtbDollarFrom)
        Me.tabpFilter.Controls.Add(Me.qtbTo0)
        Me.tabpFilter.Controls.Add(Me.qtbFrom0)
        Me.tabpFilter.Controls.Add(Me.qtbTo11)
        Me.tabpFilter.Controls.Add(Me.qtbTo10)
        Me.tabpFilter.Controls.Add(Me.qtbTo9)
        Me.tabpFilter.Controls.Add(Me.qtbTo8)
        Me.tabpFilter.Controls.Add(Me.qtbTo7)
        Me.tabpFilter.Controls.Add(Me.qtbTo6)
        Me.tabpFilter.Controls.Add(Me.qtbTo5)
        Me.tabpFilter.Controls.Add(Me.qtbTo4)
        Me.tabpFilter.Controls.Add(Me.qtbTo3)
        Me.tabpFilter.Controls.Add(Me.qtbTo2)
        Me.tabpFilter.Controls.Add(Me.qtbTo1)
        Me.tabpFilter.Controls.Add(Me.qtbFrom11)
        Me.tabpFilter.Controls.Add(Me.qtbFrom10)
        Me.tabpFilter.Controls.Add(Me.qtbFrom9)
        Me.tabpFilter.Controls.Add(Me.qtbFrom8)
        Me.tabpFilter.Controls.Add(Me.qtbFrom7)
        Me.tabpFilter.Controls.Add(Me.qtbFrom6)
        Me.tabpFilter.Controls.Add(Me.qtbFrom5)
        Me.tabpFilter.Controls.Add(Me.qtbFrom4)
        Me.tabpFilter.Controls.Add(Me.qtbFrom3)
        Me.tabpFilter.Controls.Add(Me.qtbFrom2)
        Me.tabpFilter.Controls.Add(Me.qtbFrom1)
        Me.tabpFilter.Controls.Add(Me.TeltanorLabel16)
        Me.tabpFilter.Controls.Add(Me.TeltanorLabel17)
        Me.tabpFilter.Controls.Add(Me.TeltanorLabel18)
        Me.tabpFilter.Controls.Add(Me.TeltanorLabel6)
        Me.tabpFilter.Controls.Add(Me.TeltanorLabel5)
        Me.tabpFilter.Controls.Add(Me.TeltanorLabel4)
        Me.tabpFilter.Controls.Add(Me.TeltanorLabel3)
        Me.tabpFilter.Controls.Add(Me.TeltanorAccountClass0)
        Me.tabpFilter.Controls.Add(Me.TeltanorAccountClass1)
        Me.tabpFilter.Controls.Add(Me.TeltanorAccountClass2)
        Me.tabpFilter.Controls.Add(Me.TeltanorAccountClass3)
        Me.tabpFilter.Controls.Add(Me.TeltanorAccountClass4)
        Call Me.InitializeComponentPart2()
        Call Me.InitializeComponentPart3()
        Call Me.InitializeComponentPart4()
        Call Me.InitializeComponentPart5()
        Call Me.InitializeComponentPart6()
        Call Me.InitializeComponentPart7()
        Call Me.InitializeComponentPart8()
        Call Me.InitializeComponentPart9()
        Call Me.InitializeComponentPart10()
        Call Me.InitializeComponentPart11()
    End Sub

#End Region

End Class
