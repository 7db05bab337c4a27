Partial Public Class frmMain
    Inherits System.Windows.Forms.Form
    Implements TELTANORSystem.TELTANORNetBase.ITerminator

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart9()
        Dim DataGridViewCellStyle73 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle79 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle76 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        '
        'qgBenefitAmountToRow
        '
        Me.qgBenefitAmountToRow.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.qgBenefitAmountToRow.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
        Me.qgBenefitAmountToRow.AutoTabInReadOnlyCell = False
        Me.qgBenefitAmountToRow.ChangeCellOnRightClick = False
        Me.qgBenefitAmountToRow.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.qgBenefitAmountToRow.ColumnType = TELTANORSystem.GUI.Controls.TELTANORGridNET.GridColumnType.CheckBoxColumn
        DataGridViewCellStyle73.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle73.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle73.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        DataGridViewCellStyle73.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle73.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle73.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle73.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.qgBenefitAmountToRow.DefaultCellStyle = DataGridViewCellStyle73
        Me.qgBenefitAmountToRow.Editable = True
        Me.qgBenefitAmountToRow.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnKeystroke
        Me.qgBenefitAmountToRow.FileSaveLocation = ""
        Me.qgBenefitAmountToRow.GlobalGLDSYSDistrict = Nothing
        Me.qgBenefitAmountToRow.GridBold = False
        Me.qgBenefitAmountToRow.GridFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.qgBenefitAmountToRow.GrowingCombo = True
        Me.qgBenefitAmountToRow.HeaderBold = False
        Me.qgBenefitAmountToRow.HeaderFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.qgBenefitAmountToRow.ImportAllowFixedLengthFile = False
        Me.qgBenefitAmountToRow.ImportAppendData = True
        Me.qgBenefitAmountToRow.ImportBypassRowsWithDuplicateData = False
        Me.qgBenefitAmountToRow.ImportColumns = 0
        Me.qgBenefitAmountToRow.ImportFileLocation = Nothing
        Me.qgBenefitAmountToRow.ImportFixedLengthFileFilter = ""
        Me.qgBenefitAmountToRow.ImportFixedLengthFileFilterCol = -1
        Me.qgBenefitAmountToRow.ImportMaximumRows = 10000
        Me.qgBenefitAmountToRow.ImportProcessEveryAcctLine = False
        Me.qgBenefitAmountToRow.ImportRemoveHeader = True
        Me.qgBenefitAmountToRow.ImportReturnFixedLengthFileRow = False
        Me.qgBenefitAmountToRow.InterceptTabs = True
        Me.qgBenefitAmountToRow.JustCalculateNoOfPages = False
        Me.qgBenefitAmountToRow.Location = New System.Drawing.Point(2, 6)
        Me.qgBenefitAmountToRow.Name = "qgBenefitAmountToRow"
        Me.qgBenefitAmountToRow.Persistence = False
        Me.qgBenefitAmountToRow.PresetNewAccountClassColumnWithWildCards = False
        Me.qgBenefitAmountToRow.ProcessBackTabKeyPressed = False
        Me.qgBenefitAmountToRow.RowHeight = 22
        Me.qgBenefitAmountToRow.Size = New System.Drawing.Size(921, 513)
        Me.qgBenefitAmountToRow.SmartCombo = False
        Me.qgBenefitAmountToRow.TabIndex = 3
        Me.qgBenefitAmountToRow.Visible = False
        Me.qgBenefitAmountToRow.WordWrap = True
        '
        'rbFilterBudget
        '
        Me.rbFilterBudget.AutoSize = True
        Me.rbFilterBudget.Checked = True
        Me.rbFilterBudget.Location = New System.Drawing.Point(654, 11)
        Me.rbFilterBudget.Name = "rbFilterBudget"
        Me.rbFilterBudget.Size = New System.Drawing.Size(59, 17)
        Me.rbFilterBudget.TabIndex = 4
        Me.rbFilterBudget.TabStop = True
        Me.rbFilterBudget.Text = "Budget"
        Me.ToolTip1.SetToolTip(Me.rbFilterBudget, "Select if searching for Budget lines")
        Me.rbFilterBudget.UseVisualStyleBackColor = True
        '
        'rbFilterActuals
        '
        Me.rbFilterActuals.AutoSize = True
        Me.rbFilterActuals.Enabled = False
        Me.rbFilterActuals.Location = New System.Drawing.Point(719, 11)
        Me.rbFilterActuals.Name = "rbFilterActuals"
        Me.rbFilterActuals.Size = New System.Drawing.Size(60, 17)
        Me.rbFilterActuals.TabIndex = 5
        Me.rbFilterActuals.Text = "Actuals"
        Me.ToolTip1.SetToolTip(Me.rbFilterActuals, "Select if searching for Actual lines")
        Me.rbFilterActuals.UseVisualStyleBackColor = True
        '
        'qcbModel
        '
        Me.qcbModel.AssociateLabel = Nothing
        Me.qcbModel.AssociateLabelAutoSize = True
        Me.qcbModel.AssociateLabelHighlightOnFocus = True
        Me.qcbModel.AssociateLabelPadding = 5
        Me.qcbModel.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Left
        Me.qcbModel.AssociateLabelText = "Model:"
        Me.qcbModel.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append
        Me.qcbModel.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.qcbModel.BackColor = System.Drawing.Color.White
        Me.qcbModel.BackColorOnUnEditable = System.Drawing.Color.LemonChiffon
        Me.qcbModel.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.qcbModel.Editable = True
        Me.qcbModel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.qcbModel.FormattingEnabled = True
        Me.qcbModel.GrowOnGotFocus = False
        Me.qcbModel.GrowToFit = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORControlGrowToFitSpecs.NoGrowToFit
        Me.qcbModel.HasAssociateLabel = False
        Me.qcbModel.IsMasterFile = False
        Me.qcbModel.Location = New System.Drawing.Point(317, 10)
        Me.qcbModel.MaxLength = 2
        Me.qcbModel.Name = "qcbModel"
        Me.qcbModel.Size = New System.Drawing.Size(260, 21)
        Me.qcbModel.Sorted = True
        Me.qcbModel.TabIndex = 2
        Me.ToolTip1.SetToolTip(Me.qcbModel, "Model used to find detail lines")
        '
        'qcbYear
        '
        Me.qcbYear.AssociateLabel = Nothing
        Me.qcbYear.AssociateLabelAutoSize = True
        Me.qcbYear.AssociateLabelHighlightOnFocus = True
        Me.qcbYear.AssociateLabelPadding = 5
        Me.qcbYear.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Left
        Me.qcbYear.AssociateLabelText = "Year:"
        Me.qcbYear.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append
        Me.qcbYear.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.qcbYear.BackColor = System.Drawing.Color.White
        Me.qcbYear.BackColorOnUnEditable = System.Drawing.Color.LemonChiffon
        Me.qcbYear.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.qcbYear.Editable = True
        Me.qcbYear.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.qcbYear.FormattingEnabled = True
        Me.qcbYear.GrowOnGotFocus = False
        Me.qcbYear.GrowToFit = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORControlGrowToFitSpecs.NoGrowToFit
        Me.qcbYear.HasAssociateLabel = False
        Me.qcbYear.IsMasterFile = False
        Me.qcbYear.Location = New System.Drawing.Point(187, 10)
        Me.qcbYear.MaxLength = 4
        Me.qcbYear.Name = "qcbYear"
        Me.qcbYear.Size = New System.Drawing.Size(79, 21)
        Me.qcbYear.Sorted = True
        Me.qcbYear.TabIndex = 1
        Me.ToolTip1.SetToolTip(Me.qcbYear, "Year used to create model list")
        '
        'qcbDistrict
        '
        Me.qcbDistrict.AssociateLabel = Nothing
        Me.qcbDistrict.AssociateLabelAutoSize = True
        Me.qcbDistrict.AssociateLabelHighlightOnFocus = True
        Me.qcbDistrict.AssociateLabelPadding = 5
        Me.qcbDistrict.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Left
        Me.qcbDistrict.AssociateLabelText = "District:"
        Me.qcbDistrict.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append
        Me.qcbDistrict.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.qcbDistrict.BackColor = System.Drawing.Color.White
        Me.qcbDistrict.BackColorOnUnEditable = System.Drawing.Color.LemonChiffon
        Me.qcbDistrict.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.qcbDistrict.Editable = True
        Me.qcbDistrict.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.qcbDistrict.FormattingEnabled = True
        Me.qcbDistrict.GrowOnGotFocus = False
        Me.qcbDistrict.GrowToFit = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORControlGrowToFitSpecs.NoGrowToFit
        Me.qcbDistrict.HasAssociateLabel = False
        Me.qcbDistrict.IsMasterFile = False
        Me.qcbDistrict.Location = New System.Drawing.Point(80, 10)
        Me.qcbDistrict.MaxLength = 2
        Me.qcbDistrict.Name = "qcbDistrict"
        Me.qcbDistrict.Size = New System.Drawing.Size(65, 21)
        Me.qcbDistrict.Sorted = True
        Me.qcbDistrict.TabIndex = 0
        Me.ToolTip1.SetToolTip(Me.qcbDistrict, "District used to create model list")
        '
        'TeltanorTextBox1
        '
        Me.TeltanorTextBox1.AllowNegativeNumbers = False
        Me.TeltanorTextBox1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.TeltanorTextBox1.AssociateLabel = Nothing
        Me.TeltanorTextBox1.AssociateLabelAutoSize = False
        Me.TeltanorTextBox1.AssociateLabelHighlightOnFocus = True
        Me.TeltanorTextBox1.AssociateLabelPadding = 5
        Me.TeltanorTextBox1.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Left
        Me.TeltanorTextBox1.AssociateLabelText = "TeltanorTextBox3<label>"
        Me.TeltanorTextBox1.BackColor = System.Drawing.Color.White
        Me.TeltanorTextBox1.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TeltanorTextBox1.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.TeltanorTextBox1.ChangeBackColorOnFocus = True
        Me.TeltanorTextBox1.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.None
        Me.TeltanorTextBox1.Editable = True
        Me.TeltanorTextBox1.EnforceLowerCase = False
        Me.TeltanorTextBox1.EnforceNormalCase = False
        Me.TeltanorTextBox1.EnforceUpperCase = False
        Me.TeltanorTextBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TeltanorTextBox1.HasAssociateLabel = False
        Me.TeltanorTextBox1.Location = New System.Drawing.Point(796, 510)
        Me.TeltanorTextBox1.MaxLength = 12
        Me.TeltanorTextBox1.MoneyPrecision = 2
        Me.TeltanorTextBox1.Name = "TeltanorTextBox1"
        Me.TeltanorTextBox1.Size = New System.Drawing.Size(95, 20)
        Me.TeltanorTextBox1.StripTabsAndNewlinesFromClipboardText = False
        Me.TeltanorTextBox1.StripTabsFromClipboardText = True
        Me.TeltanorTextBox1.TabIndex = 136
        Me.TeltanorTextBox1.TabStop = False
        Me.ToolTip1.SetToolTip(Me.TeltanorTextBox1, " ")
        '
        'TeltanorTextBox2
        '
        Me.TeltanorTextBox2.AllowNegativeNumbers = False
        Me.TeltanorTextBox2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.TeltanorTextBox2.AssociateLabel = Nothing
        Me.TeltanorTextBox2.AssociateLabelAutoSize = False
        Me.TeltanorTextBox2.AssociateLabelHighlightOnFocus = True
        Me.TeltanorTextBox2.AssociateLabelPadding = 5
        Me.TeltanorTextBox2.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Left
        Me.TeltanorTextBox2.AssociateLabelText = "TeltanorTextBox3<label>"
        Me.TeltanorTextBox2.BackColor = System.Drawing.Color.White
        Me.TeltanorTextBox2.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TeltanorTextBox2.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.TeltanorTextBox2.ChangeBackColorOnFocus = True
        Me.TeltanorTextBox2.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.None
        Me.TeltanorTextBox2.Editable = True
        Me.TeltanorTextBox2.EnforceLowerCase = False
        Me.TeltanorTextBox2.EnforceNormalCase = False
        Me.TeltanorTextBox2.EnforceUpperCase = False
        Me.TeltanorTextBox2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TeltanorTextBox2.HasAssociateLabel = False
        Me.TeltanorTextBox2.Location = New System.Drawing.Point(600, 510)
        Me.TeltanorTextBox2.MaxLength = 12
        Me.TeltanorTextBox2.MoneyPrecision = 2
        Me.TeltanorTextBox2.Name = "TeltanorTextBox2"
        Me.TeltanorTextBox2.Size = New System.Drawing.Size(95, 20)
        Me.TeltanorTextBox2.StripTabsAndNewlinesFromClipboardText = False
        Me.TeltanorTextBox2.StripTabsFromClipboardText = True
        Me.TeltanorTextBox2.TabIndex = 134
        Me.TeltanorTextBox2.TabStop = False
        Me.ToolTip1.SetToolTip(Me.TeltanorTextBox2, " ")
        '
        'TeltanorTextBox3
        '
        Me.TeltanorTextBox3.AllowNegativeNumbers = False
        Me.TeltanorTextBox3.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.TeltanorTextBox3.AssociateLabel = Nothing
        Me.TeltanorTextBox3.AssociateLabelAutoSize = False
        Me.TeltanorTextBox3.AssociateLabelHighlightOnFocus = True
        Me.TeltanorTextBox3.AssociateLabelPadding = 5
        Me.TeltanorTextBox3.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Left
        Me.TeltanorTextBox3.AssociateLabelText = "TeltanorTextBox3<label>"
        Me.TeltanorTextBox3.BackColor = System.Drawing.Color.White
        Me.TeltanorTextBox3.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TeltanorTextBox3.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.TeltanorTextBox3.ChangeBackColorOnFocus = True
        Me.TeltanorTextBox3.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.None
        Me.TeltanorTextBox3.Editable = True
        Me.TeltanorTextBox3.EnforceLowerCase = False
        Me.TeltanorTextBox3.EnforceNormalCase = False
        Me.TeltanorTextBox3.EnforceUpperCase = False
        Me.TeltanorTextBox3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TeltanorTextBox3.HasAssociateLabel = False
        Me.TeltanorTextBox3.Location = New System.Drawing.Point(426, 510)
        Me.TeltanorTextBox3.MaxLength = 12
        Me.TeltanorTextBox3.MoneyPrecision = 2
        Me.TeltanorTextBox3.Name = "TeltanorTextBox3"
        Me.TeltanorTextBox3.Size = New System.Drawing.Size(75, 20)
        Me.TeltanorTextBox3.StripTabsAndNewlinesFromClipboardText = False
        Me.TeltanorTextBox3.StripTabsFromClipboardText = True
        Me.TeltanorTextBox3.TabIndex = 132
        Me.TeltanorTextBox3.TabStop = False
        Me.ToolTip1.SetToolTip(Me.TeltanorTextBox3, " ")
        '
        'TeltanorTextBox4
        '
        Me.TeltanorTextBox4.AllowNegativeNumbers = False
        Me.TeltanorTextBox4.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.TeltanorTextBox4.AssociateLabel = Nothing
        Me.TeltanorTextBox4.AssociateLabelAutoSize = False
        Me.TeltanorTextBox4.AssociateLabelHighlightOnFocus = True
        Me.TeltanorTextBox4.AssociateLabelPadding = 5
        Me.TeltanorTextBox4.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Left
        Me.TeltanorTextBox4.AssociateLabelText = "TeltanorTextBox3<label>"
        Me.TeltanorTextBox4.BackColor = System.Drawing.Color.White
        Me.TeltanorTextBox4.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TeltanorTextBox4.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.TeltanorTextBox4.ChangeBackColorOnFocus = True
        Me.TeltanorTextBox4.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.None
        Me.TeltanorTextBox4.Editable = True
        Me.TeltanorTextBox4.EnforceLowerCase = False
        Me.TeltanorTextBox4.EnforceNormalCase = False
        Me.TeltanorTextBox4.EnforceUpperCase = False
        Me.TeltanorTextBox4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TeltanorTextBox4.HasAssociateLabel = False
        Me.TeltanorTextBox4.Location = New System.Drawing.Point(253, 511)
        Me.TeltanorTextBox4.MaxLength = 12
        Me.TeltanorTextBox4.MoneyPrecision = 2
        Me.TeltanorTextBox4.Name = "TeltanorTextBox4"
        Me.TeltanorTextBox4.Size = New System.Drawing.Size(65, 20)
        Me.TeltanorTextBox4.StripTabsAndNewlinesFromClipboardText = False
        Me.TeltanorTextBox4.StripTabsFromClipboardText = True
        Me.TeltanorTextBox4.TabIndex = 130
        Me.TeltanorTextBox4.TabStop = False
        Me.ToolTip1.SetToolTip(Me.TeltanorTextBox4, " ")
        '
        'TeltanorTextBox5
        '
        Me.TeltanorTextBox5.AllowNegativeNumbers = False
        Me.TeltanorTextBox5.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.TeltanorTextBox5.AssociateLabel = Nothing
        Me.TeltanorTextBox5.AssociateLabelAutoSize = False
        Me.TeltanorTextBox5.AssociateLabelHighlightOnFocus = True
        Me.TeltanorTextBox5.AssociateLabelPadding = 5
        Me.TeltanorTextBox5.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Left
        Me.TeltanorTextBox5.AssociateLabelText = "TeltanorTextBox3<label>"
        Me.TeltanorTextBox5.BackColor = System.Drawing.Color.White
        Me.TeltanorTextBox5.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TeltanorTextBox5.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.TeltanorTextBox5.ChangeBackColorOnFocus = True
        Me.TeltanorTextBox5.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.None
        Me.TeltanorTextBox5.Editable = True
        Me.TeltanorTextBox5.EnforceLowerCase = False
        Me.TeltanorTextBox5.EnforceNormalCase = False
        Me.TeltanorTextBox5.EnforceUpperCase = False
        Me.TeltanorTextBox5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TeltanorTextBox5.HasAssociateLabel = False
        Me.TeltanorTextBox5.Location = New System.Drawing.Point(88, 510)
        Me.TeltanorTextBox5.MaxLength = 12
        Me.TeltanorTextBox5.MoneyPrecision = 2
        Me.TeltanorTextBox5.Name = "TeltanorTextBox5"
        Me.TeltanorTextBox5.Size = New System.Drawing.Size(95, 20)
        Me.TeltanorTextBox5.StripTabsAndNewlinesFromClipboardText = False
        Me.TeltanorTextBox5.StripTabsFromClipboardText = True
        Me.TeltanorTextBox5.TabIndex = 128
        Me.TeltanorTextBox5.TabStop = False
        Me.ToolTip1.SetToolTip(Me.TeltanorTextBox5, " ")
        '
        'TeltanorTextBox6
        '
        Me.TeltanorTextBox6.AllowNegativeNumbers = False
        Me.TeltanorTextBox6.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.TeltanorTextBox6.AssociateLabel = Nothing
        Me.TeltanorTextBox6.AssociateLabelAutoSize = False
        Me.TeltanorTextBox6.AssociateLabelHighlightOnFocus = True
        Me.TeltanorTextBox6.AssociateLabelPadding = 5
        Me.TeltanorTextBox6.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Left
        Me.TeltanorTextBox6.AssociateLabelText = "TeltanorTextBox3<label>"
        Me.TeltanorTextBox6.BackColor = System.Drawing.Color.White
        Me.TeltanorTextBox6.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TeltanorTextBox6.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.TeltanorTextBox6.ChangeBackColorOnFocus = True
        Me.TeltanorTextBox6.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.None
        Me.TeltanorTextBox6.Editable = True
        Me.TeltanorTextBox6.EnforceLowerCase = False
        Me.TeltanorTextBox6.EnforceNormalCase = False
        Me.TeltanorTextBox6.EnforceUpperCase = False
        Me.TeltanorTextBox6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TeltanorTextBox6.HasAssociateLabel = False
        Me.TeltanorTextBox6.Location = New System.Drawing.Point(796, 510)
        Me.TeltanorTextBox6.MaxLength = 12
        Me.TeltanorTextBox6.MoneyPrecision = 2
        Me.TeltanorTextBox6.Name = "TeltanorTextBox6"
        Me.TeltanorTextBox6.Size = New System.Drawing.Size(95, 20)
        Me.TeltanorTextBox6.StripTabsAndNewlinesFromClipboardText = False
        Me.TeltanorTextBox6.StripTabsFromClipboardText = True
        Me.TeltanorTextBox6.TabIndex = 136
        Me.TeltanorTextBox6.TabStop = False
        Me.ToolTip1.SetToolTip(Me.TeltanorTextBox6, " ")
        '
        'TeltanorTextBox7
        '
        Me.TeltanorTextBox7.AllowNegativeNumbers = False
        Me.TeltanorTextBox7.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.TeltanorTextBox7.AssociateLabel = Nothing
        Me.TeltanorTextBox7.AssociateLabelAutoSize = False
        Me.TeltanorTextBox7.AssociateLabelHighlightOnFocus = True
        Me.TeltanorTextBox7.AssociateLabelPadding = 5
        Me.TeltanorTextBox7.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Left
        Me.TeltanorTextBox7.AssociateLabelText = "TeltanorTextBox3<label>"
        Me.TeltanorTextBox7.BackColor = System.Drawing.Color.White
        Me.TeltanorTextBox7.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TeltanorTextBox7.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.TeltanorTextBox7.ChangeBackColorOnFocus = True
        Me.TeltanorTextBox7.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.None
        Me.TeltanorTextBox7.Editable = True
        Me.TeltanorTextBox7.EnforceLowerCase = False
        Me.TeltanorTextBox7.EnforceNormalCase = False
        Me.TeltanorTextBox7.EnforceUpperCase = False
        Me.TeltanorTextBox7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TeltanorTextBox7.HasAssociateLabel = False
        Me.TeltanorTextBox7.Location = New System.Drawing.Point(600, 510)
        Me.TeltanorTextBox7.MaxLength = 12
        Me.TeltanorTextBox7.MoneyPrecision = 2
        Me.TeltanorTextBox7.Name = "TeltanorTextBox7"
        Me.TeltanorTextBox7.Size = New System.Drawing.Size(95, 20)
        Me.TeltanorTextBox7.StripTabsAndNewlinesFromClipboardText = False
        Me.TeltanorTextBox7.StripTabsFromClipboardText = True
        Me.TeltanorTextBox7.TabIndex = 134
        Me.TeltanorTextBox7.TabStop = False
        Me.ToolTip1.SetToolTip(Me.TeltanorTextBox7, " ")
        '
        'TeltanorTextBox8
        '
        Me.TeltanorTextBox8.AllowNegativeNumbers = False
        Me.TeltanorTextBox8.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.TeltanorTextBox8.AssociateLabel = Nothing
        Me.TeltanorTextBox8.AssociateLabelAutoSize = False
        Me.TeltanorTextBox8.AssociateLabelHighlightOnFocus = True
        Me.TeltanorTextBox8.AssociateLabelPadding = 5
        Me.TeltanorTextBox8.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Left
        Me.TeltanorTextBox8.AssociateLabelText = "TeltanorTextBox3<label>"
        Me.TeltanorTextBox8.BackColor = System.Drawing.Color.White
        Me.TeltanorTextBox8.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TeltanorTextBox8.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.TeltanorTextBox8.ChangeBackColorOnFocus = True
        Me.TeltanorTextBox8.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.None
        Me.TeltanorTextBox8.Editable = True
        Me.TeltanorTextBox8.EnforceLowerCase = False
        Me.TeltanorTextBox8.EnforceNormalCase = False
        Me.TeltanorTextBox8.EnforceUpperCase = False
        Me.TeltanorTextBox8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TeltanorTextBox8.HasAssociateLabel = False
        Me.TeltanorTextBox8.Location = New System.Drawing.Point(426, 510)
        Me.TeltanorTextBox8.MaxLength = 12
        Me.TeltanorTextBox8.MoneyPrecision = 2
        Me.TeltanorTextBox8.Name = "TeltanorTextBox8"
        Me.TeltanorTextBox8.Size = New System.Drawing.Size(75, 20)
        Me.TeltanorTextBox8.StripTabsAndNewlinesFromClipboardText = False
        Me.TeltanorTextBox8.StripTabsFromClipboardText = True
        Me.TeltanorTextBox8.TabIndex = 132
        Me.TeltanorTextBox8.TabStop = False
        Me.ToolTip1.SetToolTip(Me.TeltanorTextBox8, " ")
        '
        'TeltanorTextBox9
        '
        Me.TeltanorTextBox9.AllowNegativeNumbers = False
        Me.TeltanorTextBox9.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.TeltanorTextBox9.AssociateLabel = Nothing
        Me.TeltanorTextBox9.AssociateLabelAutoSize = False
        Me.TeltanorTextBox9.AssociateLabelHighlightOnFocus = True
        Me.TeltanorTextBox9.AssociateLabelPadding = 5
        Me.TeltanorTextBox9.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Left
        Me.TeltanorTextBox9.AssociateLabelText = "TeltanorTextBox3<label>"
        Me.TeltanorTextBox9.BackColor = System.Drawing.Color.White
        Me.TeltanorTextBox9.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TeltanorTextBox9.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.TeltanorTextBox9.ChangeBackColorOnFocus = True
        Me.TeltanorTextBox9.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.None
        Me.TeltanorTextBox9.Editable = True
        Me.TeltanorTextBox9.EnforceLowerCase = False
        Me.TeltanorTextBox9.EnforceNormalCase = False
        Me.TeltanorTextBox9.EnforceUpperCase = False
        Me.TeltanorTextBox9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TeltanorTextBox9.HasAssociateLabel = False
        Me.TeltanorTextBox9.Location = New System.Drawing.Point(253, 511)
        Me.TeltanorTextBox9.MaxLength = 12
        Me.TeltanorTextBox9.MoneyPrecision = 2
        Me.TeltanorTextBox9.Name = "TeltanorTextBox9"
        Me.TeltanorTextBox9.Size = New System.Drawing.Size(65, 20)
        Me.TeltanorTextBox9.StripTabsAndNewlinesFromClipboardText = False
        Me.TeltanorTextBox9.StripTabsFromClipboardText = True
        Me.TeltanorTextBox9.TabIndex = 130
        Me.TeltanorTextBox9.TabStop = False
        Me.ToolTip1.SetToolTip(Me.TeltanorTextBox9, " ")
        '
        'TeltanorTextBox10
        '
        Me.TeltanorTextBox10.AllowNegativeNumbers = False
        Me.TeltanorTextBox10.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.TeltanorTextBox10.AssociateLabel = Nothing
        Me.TeltanorTextBox10.AssociateLabelAutoSize = False
        Me.TeltanorTextBox10.AssociateLabelHighlightOnFocus = True
        Me.TeltanorTextBox10.AssociateLabelPadding = 5
        Me.TeltanorTextBox10.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Left
        Me.TeltanorTextBox10.AssociateLabelText = "TeltanorTextBox3<label>"
        Me.TeltanorTextBox10.BackColor = System.Drawing.Color.White
        Me.TeltanorTextBox10.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TeltanorTextBox10.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.TeltanorTextBox10.ChangeBackColorOnFocus = True
        Me.TeltanorTextBox10.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.None
        Me.TeltanorTextBox10.Editable = True
        Me.TeltanorTextBox10.EnforceLowerCase = False
        Me.TeltanorTextBox10.EnforceNormalCase = False
        Me.TeltanorTextBox10.EnforceUpperCase = False
        Me.TeltanorTextBox10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TeltanorTextBox10.HasAssociateLabel = False
        Me.TeltanorTextBox10.Location = New System.Drawing.Point(88, 510)
        Me.TeltanorTextBox10.MaxLength = 12
        Me.TeltanorTextBox10.MoneyPrecision = 2
        Me.TeltanorTextBox10.Name = "TeltanorTextBox10"
        Me.TeltanorTextBox10.Size = New System.Drawing.Size(95, 20)
        Me.TeltanorTextBox10.StripTabsAndNewlinesFromClipboardText = False
        Me.TeltanorTextBox10.StripTabsFromClipboardText = True
        Me.TeltanorTextBox10.TabIndex = 128
        Me.TeltanorTextBox10.TabStop = False
        Me.ToolTip1.SetToolTip(Me.TeltanorTextBox10, " ")
        '
        'TeltanorTextBox11
        '
        Me.TeltanorTextBox11.AllowNegativeNumbers = False
        Me.TeltanorTextBox11.AssociateLabel = Nothing
        Me.TeltanorTextBox11.AssociateLabelAutoSize = False
        Me.TeltanorTextBox11.AssociateLabelHighlightOnFocus = True
        Me.TeltanorTextBox11.AssociateLabelPadding = 5
        Me.TeltanorTextBox11.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Left
        Me.TeltanorTextBox11.AssociateLabelText = "TeltanorTextBox5<label>"
        Me.TeltanorTextBox11.BackColor = System.Drawing.Color.White
        Me.TeltanorTextBox11.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TeltanorTextBox11.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.TeltanorTextBox11.ChangeBackColorOnFocus = True
        Me.TeltanorTextBox11.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.None
        Me.TeltanorTextBox11.Editable = True
        Me.TeltanorTextBox11.EnforceLowerCase = False
        Me.TeltanorTextBox11.EnforceNormalCase = False
        Me.TeltanorTextBox11.EnforceUpperCase = False
        Me.TeltanorTextBox11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TeltanorTextBox11.HasAssociateLabel = False
        Me.TeltanorTextBox11.Location = New System.Drawing.Point(529, 63)
        Me.TeltanorTextBox11.MaxLength = 40
        Me.TeltanorTextBox11.MoneyPrecision = 2
        Me.TeltanorTextBox11.Name = "TeltanorTextBox11"
        Me.TeltanorTextBox11.Size = New System.Drawing.Size(256, 20)
        Me.TeltanorTextBox11.StripTabsAndNewlinesFromClipboardText = False
        Me.TeltanorTextBox11.StripTabsFromClipboardText = True
        Me.TeltanorTextBox11.TabIndex = 9
        Me.ToolTip1.SetToolTip(Me.TeltanorTextBox11, "State Code")
        '
        'TeltanorTextBox13
        '
        Me.TeltanorTextBox13.AllowNegativeNumbers = False
        Me.TeltanorTextBox13.AssociateLabel = Nothing
        Me.TeltanorTextBox13.AssociateLabelAutoSize = False
        Me.TeltanorTextBox13.AssociateLabelHighlightOnFocus = True
        Me.TeltanorTextBox13.AssociateLabelPadding = 5
        Me.TeltanorTextBox13.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Left
        Me.TeltanorTextBox13.AssociateLabelText = "TeltanorTextBox3<label>"
        Me.TeltanorTextBox13.BackColor = System.Drawing.Color.White
        Me.TeltanorTextBox13.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TeltanorTextBox13.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.TeltanorTextBox13.ChangeBackColorOnFocus = True
        Me.TeltanorTextBox13.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.None
        Me.TeltanorTextBox13.Editable = True
        Me.TeltanorTextBox13.EnforceLowerCase = False
        Me.TeltanorTextBox13.EnforceNormalCase = False
        Me.TeltanorTextBox13.EnforceUpperCase = False
        Me.TeltanorTextBox13.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TeltanorTextBox13.HasAssociateLabel = False
        Me.TeltanorTextBox13.Location = New System.Drawing.Point(306, 63)
        Me.TeltanorTextBox13.MaxLength = 12
        Me.TeltanorTextBox13.MoneyPrecision = 2
        Me.TeltanorTextBox13.Name = "TeltanorTextBox13"
        Me.TeltanorTextBox13.Size = New System.Drawing.Size(135, 20)
        Me.TeltanorTextBox13.StripTabsAndNewlinesFromClipboardText = False
        Me.TeltanorTextBox13.StripTabsFromClipboardText = True
        Me.TeltanorTextBox13.TabIndex = 8
        Me.ToolTip1.SetToolTip(Me.TeltanorTextBox13, "Short code to represent account number" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "for lookups.  1 to 12 characters.")
        '
        'TeltanorComboBox1
        '
        Me.TeltanorComboBox1.AssociateLabel = Nothing
        Me.TeltanorComboBox1.AssociateLabelAutoSize = True
        Me.TeltanorComboBox1.AssociateLabelHighlightOnFocus = True
        Me.TeltanorComboBox1.AssociateLabelPadding = 5
        Me.TeltanorComboBox1.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Left
        Me.TeltanorComboBox1.AssociateLabelText = ""
        Me.TeltanorComboBox1.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append
        Me.TeltanorComboBox1.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.TeltanorComboBox1.BackColor = System.Drawing.Color.White
        Me.TeltanorComboBox1.BackColorOnUnEditable = System.Drawing.Color.LemonChiffon
        Me.TeltanorComboBox1.Editable = True
        Me.TeltanorComboBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TeltanorComboBox1.FormattingEnabled = True
        Me.TeltanorComboBox1.GrowOnGotFocus = False
        Me.TeltanorComboBox1.GrowToFit = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORControlGrowToFitSpecs.NoGrowToFit
        Me.TeltanorComboBox1.HasAssociateLabel = False
        Me.TeltanorComboBox1.IsMasterFile = False
        Me.TeltanorComboBox1.Items.AddRange(New Object() {"Open", "Closed", "Locked"})
        Me.TeltanorComboBox1.Location = New System.Drawing.Point(59, 63)
        Me.TeltanorComboBox1.Name = "TeltanorComboBox1"
        Me.TeltanorComboBox1.Size = New System.Drawing.Size(189, 21)
        Me.TeltanorComboBox1.TabIndex = 4
        Me.ToolTip1.SetToolTip(Me.TeltanorComboBox1, "Account status - Open, Closed, Locked, Delete.  " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "If 'Delete' is selected, both" & _
                " the account and detail will be deleted.")
        '
        'TeltanorTextBox15
        '
        Me.TeltanorTextBox15.AllowNegativeNumbers = False
        Me.TeltanorTextBox15.AssociateLabel = Nothing
        Me.TeltanorTextBox15.AssociateLabelAutoSize = False
        Me.TeltanorTextBox15.AssociateLabelHighlightOnFocus = True
        Me.TeltanorTextBox15.AssociateLabelPadding = 5
        Me.TeltanorTextBox15.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Left
        Me.TeltanorTextBox15.AssociateLabelText = "TeltanorTextBox1<label>"
        Me.TeltanorTextBox15.BackColor = System.Drawing.Color.White
        Me.TeltanorTextBox15.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TeltanorTextBox15.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.TeltanorTextBox15.ChangeBackColorOnFocus = True
        Me.TeltanorTextBox15.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.None
        Me.TeltanorTextBox15.Editable = True
        Me.TeltanorTextBox15.EnforceLowerCase = False
        Me.TeltanorTextBox15.EnforceNormalCase = False
        Me.TeltanorTextBox15.EnforceUpperCase = False
        Me.TeltanorTextBox15.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TeltanorTextBox15.HasAssociateLabel = False
        Me.TeltanorTextBox15.Location = New System.Drawing.Point(529, 39)
        Me.TeltanorTextBox15.MaxLength = 30
        Me.TeltanorTextBox15.MoneyPrecision = 2
        Me.TeltanorTextBox15.Name = "TeltanorTextBox15"
        Me.TeltanorTextBox15.Size = New System.Drawing.Size(256, 20)
        Me.TeltanorTextBox15.StripTabsAndNewlinesFromClipboardText = False
        Me.TeltanorTextBox15.StripTabsFromClipboardText = True
        Me.TeltanorTextBox15.TabIndex = 5
        Me.ToolTip1.SetToolTip(Me.TeltanorTextBox15, "Account Description")
        '
        'TeltanorAccountClass10
        '
        Me.TeltanorAccountClass10.AcctTitle = "Fd Res Dis Desc Y Objt Func Goal Locn St1 St02"
        Me.TeltanorAccountClass10.AllowDrop = True
        Me.TeltanorAccountClass10.AllowDropList = True
        Me.TeltanorAccountClass10.AllowLookUp = False
        Me.TeltanorAccountClass10.AllowPseudo = True
        Me.TeltanorAccountClass10.AllowQuestionMark = False
        Me.TeltanorAccountClass10.AllowQuestionMarksHistory = False
        Me.TeltanorAccountClass10.AssociateLabelAutoSize = False
        Me.TeltanorAccountClass10.AssociateLabelHighlightOnFocus = True
        Me.TeltanorAccountClass10.AssociateLabelPadding = 5
        Me.TeltanorAccountClass10.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Right
        Me.TeltanorAccountClass10.AssociateLabelText = "Fd Res Dis Desc Y Objt Func Goal Locn St1 St02"
        Me.TeltanorAccountClass10.BackColor = System.Drawing.Color.White
        Me.TeltanorAccountClass10.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TeltanorAccountClass10.BackColorOnUnEditable = System.Drawing.Color.LemonChiffon
        Me.TeltanorAccountClass10.ChangeBackColorOnFocus = True
        Me.TeltanorAccountClass10.ClipText = "121231231234112341234123412341231234"
        Me.TeltanorAccountClass10.DataName = "Account"
        Me.TeltanorAccountClass10.Editable = True
        Me.TeltanorAccountClass10.FldCount = 0
        Me.TeltanorAccountClass10.FldPresetAllFields = ""
        Me.TeltanorAccountClass10.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TeltanorAccountClass10.FormattedText = "12-123-123-1234-1-1234-1234-1234-1234-123-1234"
        Me.TeltanorAccountClass10.FormattingEnabled = True
        Me.TeltanorAccountClass10.GrowOnGotFocus = False
        Me.TeltanorAccountClass10.GrowToFit = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORControlGrowToFitSpecs.NoGrowToFit
        Me.TeltanorAccountClass10.HasAssociateLabel = True
        Me.TeltanorAccountClass10.HeaderToolTip = "([Shift]+F1 for Help)"
        Me.TeltanorAccountClass10.IsMasterFile = False
        Me.TeltanorAccountClass10.Location = New System.Drawing.Point(59, 37)
        Me.TeltanorAccountClass10.Name = "TeltanorAccountClass10"
        Me.TeltanorAccountClass10.PromptChar = Global.Microsoft.VisualBasic.ChrW(95)
        Me.TeltanorAccountClass10.PseudoMode = False
        Me.TeltanorAccountClass10.SelLength = 0
        Me.TeltanorAccountClass10.SelStart = 0
        Me.TeltanorAccountClass10.Size = New System.Drawing.Size(382, 22)
        Me.TeltanorAccountClass10.Sorted = True
        Me.TeltanorAccountClass10.TabIndex = 3
        Me.TeltanorAccountClass10.Text = "12-123-123-1234-1-1234-1234-1234-1234-123-1234"
        Me.ToolTip1.SetToolTip(Me.TeltanorAccountClass10, "Enter Acctclass - [Shift+F1] for Help")
        '
        'gbModel
        '
        Me.gbModel.Controls.Add(Me.TeltanorLabel22)
        Me.gbModel.Controls.Add(Me.TeltanorLabel21)
        Me.gbModel.Controls.Add(Me.TeltanorLabel20)
        Me.gbModel.Controls.Add(Me.rbFilterBudget)
        Me.gbModel.Controls.Add(Me.rbFilterActuals)
        Me.gbModel.Controls.Add(Me.qlType)
        Me.gbModel.Controls.Add(Me.qcbModel)
        Me.gbModel.Controls.Add(Me.qcbYear)
        Me.gbModel.Controls.Add(Me.qcbDistrict)
        Me.gbModel.Location = New System.Drawing.Point(8, 80)
        Me.gbModel.Name = "gbModel"
        Me.gbModel.Size = New System.Drawing.Size(846, 37)
        Me.gbModel.TabIndex = 13
        Me.gbModel.TabStop = False
        Me.gbModel.Text = "Setup"
        '
        'TeltanorLabel22
        '
        Me.TeltanorLabel22.AutoSize = True
        Me.TeltanorLabel22.BorderColor = System.Drawing.Color.Blue
        Me.TeltanorLabel22.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.TeltanorLabel22.BorderWidth = 1.3!
        Me.TeltanorLabel22.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TeltanorLabel22.Location = New System.Drawing.Point(277, 13)
        Me.TeltanorLabel22.Name = "TeltanorLabel22"
        Me.TeltanorLabel22.OnFocusForeColor = System.Drawing.Color.Blue
        Me.TeltanorLabel22.Size = New System.Drawing.Size(39, 13)
        Me.TeltanorLabel22.TabIndex = 11
        Me.TeltanorLabel22.Text = "Model:"
        Me.TeltanorLabel22.WillDrawBorder = True
        '
        'TeltanorLabel21
        '
        Me.TeltanorLabel21.AutoSize = True
        Me.TeltanorLabel21.BorderColor = System.Drawing.Color.Blue
        Me.TeltanorLabel21.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.TeltanorLabel21.BorderWidth = 1.3!
        Me.TeltanorLabel21.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TeltanorLabel21.Location = New System.Drawing.Point(154, 13)
        Me.TeltanorLabel21.Name = "TeltanorLabel21"
        Me.TeltanorLabel21.OnFocusForeColor = System.Drawing.Color.Blue
        Me.TeltanorLabel21.Size = New System.Drawing.Size(32, 13)
        Me.TeltanorLabel21.TabIndex = 10
        Me.TeltanorLabel21.Text = "Year:"
        Me.TeltanorLabel21.WillDrawBorder = True
        '
        'TeltanorLabel20
        '
        Me.TeltanorLabel20.AutoSize = True
        Me.TeltanorLabel20.BorderColor = System.Drawing.Color.Blue
        Me.TeltanorLabel20.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.TeltanorLabel20.BorderWidth = 1.3!
        Me.TeltanorLabel20.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TeltanorLabel20.Location = New System.Drawing.Point(37, 13)
        Me.TeltanorLabel20.Name = "TeltanorLabel20"
        Me.TeltanorLabel20.OnFocusForeColor = System.Drawing.Color.Blue
        Me.TeltanorLabel20.Size = New System.Drawing.Size(42, 13)
        Me.TeltanorLabel20.TabIndex = 9
        Me.TeltanorLabel20.Text = "District:"
        Me.TeltanorLabel20.WillDrawBorder = True
        '
        'qlType
        '
        Me.qlType.AutoSize = True
        Me.qlType.BorderColor = System.Drawing.Color.Blue
        Me.qlType.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.qlType.BorderWidth = 1.3!
        Me.qlType.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.qlType.Location = New System.Drawing.Point(582, 13)
        Me.qlType.Name = "qlType"
        Me.qlType.OnFocusForeColor = System.Drawing.Color.Blue
        Me.qlType.Size = New System.Drawing.Size(66, 13)
        Me.qlType.TabIndex = 3
        Me.qlType.Text = "Model Type:"
        Me.qlType.WillDrawBorder = True
        '
        'TeltanorLabel30
        '
        Me.TeltanorLabel30.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.TeltanorLabel30.AutoSize = True
        Me.TeltanorLabel30.BorderColor = System.Drawing.Color.Blue
        Me.TeltanorLabel30.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.TeltanorLabel30.BorderWidth = 1.3!
        Me.TeltanorLabel30.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TeltanorLabel30.Location = New System.Drawing.Point(703, 513)
        Me.TeltanorLabel30.Name = "TeltanorLabel30"
        Me.TeltanorLabel30.OnFocusForeColor = System.Drawing.Color.Blue
        Me.TeltanorLabel30.Size = New System.Drawing.Size(90, 13)
        Me.TeltanorLabel30.TabIndex = 137
        Me.TeltanorLabel30.Text = "Affect of Change:"
        Me.TeltanorLabel30.WillDrawBorder = True
        '
        'TeltanorLabel31
        '
        Me.TeltanorLabel31.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.TeltanorLabel31.AutoSize = True
        Me.TeltanorLabel31.BorderColor = System.Drawing.Color.Blue
        Me.TeltanorLabel31.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.TeltanorLabel31.BorderWidth = 1.3!
        Me.TeltanorLabel31.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TeltanorLabel31.Location = New System.Drawing.Point(507, 513)
        Me.TeltanorLabel31.Name = "TeltanorLabel31"
        Me.TeltanorLabel31.OnFocusForeColor = System.Drawing.Color.Blue
        Me.TeltanorLabel31.Size = New System.Drawing.Size(87, 13)
        Me.TeltanorLabel31.TabIndex = 135
        Me.TeltanorLabel31.Text = "Current Working:"
        Me.TeltanorLabel31.WillDrawBorder = True
        '
        'TeltanorLabel32
        '
        Me.TeltanorLabel32.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.TeltanorLabel32.AutoSize = True
        Me.TeltanorLabel32.BorderColor = System.Drawing.Color.Blue
        Me.TeltanorLabel32.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.TeltanorLabel32.BorderWidth = 1.3!
        Me.TeltanorLabel32.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TeltanorLabel32.Location = New System.Drawing.Point(327, 513)
        Me.TeltanorLabel32.Name = "TeltanorLabel32"
        Me.TeltanorLabel32.OnFocusForeColor = System.Drawing.Color.Blue
        Me.TeltanorLabel32.Size = New System.Drawing.Size(94, 13)
        Me.TeltanorLabel32.TabIndex = 133
        Me.TeltanorLabel32.Text = "Unit Cost per FTE:"
        Me.TeltanorLabel32.WillDrawBorder = True
        '
        'TeltanorLabel34
        '
        Me.TeltanorLabel34.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.TeltanorLabel34.AutoSize = True
        Me.TeltanorLabel34.BorderColor = System.Drawing.Color.Blue
        Me.TeltanorLabel34.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.TeltanorLabel34.BorderWidth = 1.3!
        Me.TeltanorLabel34.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TeltanorLabel34.Location = New System.Drawing.Point(190, 513)
        Me.TeltanorLabel34.Name = "TeltanorLabel34"
        Me.TeltanorLabel34.OnFocusForeColor = System.Drawing.Color.Blue
        Me.TeltanorLabel34.Size = New System.Drawing.Size(57, 13)
        Me.TeltanorLabel34.TabIndex = 131
        Me.TeltanorLabel34.Text = "Total FTE:"
        Me.TeltanorLabel34.WillDrawBorder = True
        '
        'TeltanorLabel35
        '
        Me.TeltanorLabel35.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.TeltanorLabel35.AutoSize = True
        Me.TeltanorLabel35.BorderColor = System.Drawing.Color.Blue
        Me.TeltanorLabel35.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.TeltanorLabel35.BorderWidth = 1.3!
        Me.TeltanorLabel35.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TeltanorLabel35.Location = New System.Drawing.Point(9, 513)
        Me.TeltanorLabel35.Name = "TeltanorLabel35"
        Me.TeltanorLabel35.OnFocusForeColor = System.Drawing.Color.Blue
        Me.TeltanorLabel35.Size = New System.Drawing.Size(73, 13)
        Me.TeltanorLabel35.TabIndex = 129
        Me.TeltanorLabel35.Text = "Total Amount:"
        Me.TeltanorLabel35.WillDrawBorder = True
        '
        'TeltanorGridNET1
        '
        Me.TeltanorGridNET1.AllowAddNew = True
        Me.TeltanorGridNET1.AllowUserToDeleteRows = False
        Me.TeltanorGridNET1.AllowUserToOrderColumns = True
        Me.TeltanorGridNET1.AllowUserToResizeRows = False
        DataGridViewCellStyle79.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.TeltanorGridNET1.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle79
        Me.TeltanorGridNET1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TeltanorGridNET1.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
        Me.TeltanorGridNET1.AutoTabInReadOnlyCell = False
        Me.TeltanorGridNET1.ChangeCellOnRightClick = False
        DataGridViewCellStyle76.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle76.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle76.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle76.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle76.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle76.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle76.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.TeltanorGridNET1.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle76
        Me.TeltanorGridNET1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
    End Sub

End Class
