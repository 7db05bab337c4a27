Partial Class frmMain
    Inherits System.Windows.Forms.Form
    Implements TELTANORSystem.TELTANORNetBase.ITerminator

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart5()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle12 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle13 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle14 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle15 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        '
        'lblAmounts
        '
        Me.lblAmounts.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblAmounts.AutoSize = True
        Me.lblAmounts.BorderColor = System.Drawing.Color.Blue
        Me.lblAmounts.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.lblAmounts.BorderWidth = 1.3!
        Me.lblAmounts.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAmounts.Location = New System.Drawing.Point(216, 512)
        Me.lblAmounts.Name = "lblAmounts"
        Me.lblAmounts.OnFocusForeColor = System.Drawing.Color.Blue
        Me.lblAmounts.Size = New System.Drawing.Size(119, 13)
        Me.lblAmounts.TabIndex = 139
        Me.lblAmounts.Text = "Amount Org, Chg, New:"
        Me.lblAmounts.WillDrawBorder = True
        '
        'TeltanorLabel36
        '
        Me.TeltanorLabel36.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.TeltanorLabel36.AutoSize = True
        Me.TeltanorLabel36.BorderColor = System.Drawing.Color.Blue
        Me.TeltanorLabel36.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.TeltanorLabel36.BorderWidth = 1.3!
        Me.TeltanorLabel36.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TeltanorLabel36.Location = New System.Drawing.Point(3, 512)
        Me.TeltanorLabel36.Name = "TeltanorLabel36"
        Me.TeltanorLabel36.OnFocusForeColor = System.Drawing.Color.Blue
        Me.TeltanorLabel36.Size = New System.Drawing.Size(35, 13)
        Me.TeltanorLabel36.TabIndex = 150
        Me.TeltanorLabel36.Text = "Lines:"
        Me.TeltanorLabel36.WillDrawBorder = True
        '
        'qtbLines
        '
        Me.qtbLines.AllowNegativeNumbers = False
        Me.qtbLines.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.qtbLines.AssociateLabel = Nothing
        Me.qtbLines.AssociateLabelAutoSize = False
        Me.qtbLines.AssociateLabelHighlightOnFocus = True
        Me.qtbLines.AssociateLabelPadding = 5
        Me.qtbLines.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Left
        Me.qtbLines.AssociateLabelText = "TeltanorTextBox3<label>"
        Me.qtbLines.BackColor = System.Drawing.Color.White
        Me.qtbLines.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtbLines.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.qtbLines.ChangeBackColorOnFocus = True
        Me.qtbLines.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.upperAlphaNumeric
        Me.qtbLines.Editable = True
        Me.qtbLines.EnforceLowerCase = False
        Me.qtbLines.EnforceNormalCase = False
        Me.qtbLines.EnforceUpperCase = False
        Me.qtbLines.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.qtbLines.HasAssociateLabel = False
        Me.qtbLines.Location = New System.Drawing.Point(39, 508)
        Me.qtbLines.MaxLength = 12
        Me.qtbLines.MoneyPrecision = 2
        Me.qtbLines.Name = "qtbLines"
        Me.qtbLines.Size = New System.Drawing.Size(33, 20)
        Me.qtbLines.StripTabsAndNewlinesFromClipboardText = False
        Me.qtbLines.StripTabsFromClipboardText = True
        Me.qtbLines.TabIndex = 149
        Me.qtbLines.TabStop = False
        Me.ToolTip1.SetToolTip(Me.qtbLines, "  This is the 'original' total amount")
        '
        'qtbQuickFTENew
        '
        Me.qtbQuickFTENew.AllowNegativeNumbers = False
        Me.qtbQuickFTENew.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.qtbQuickFTENew.AssociateLabel = Nothing
        Me.qtbQuickFTENew.AssociateLabelAutoSize = False
        Me.qtbQuickFTENew.AssociateLabelHighlightOnFocus = True
        Me.qtbQuickFTENew.AssociateLabelPadding = 5
        Me.qtbQuickFTENew.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Left
        Me.qtbQuickFTENew.AssociateLabelText = "TeltanorTextBox3<label>"
        Me.qtbQuickFTENew.BackColor = System.Drawing.Color.White
        Me.qtbQuickFTENew.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtbQuickFTENew.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.qtbQuickFTENew.ChangeBackColorOnFocus = True
        Me.qtbQuickFTENew.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.upperAlphaNumeric
        Me.qtbQuickFTENew.Editable = True
        Me.qtbQuickFTENew.EnforceLowerCase = False
        Me.qtbQuickFTENew.EnforceNormalCase = False
        Me.qtbQuickFTENew.EnforceUpperCase = False
        Me.qtbQuickFTENew.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.qtbQuickFTENew.HasAssociateLabel = False
        Me.qtbQuickFTENew.Location = New System.Drawing.Point(872, 508)
        Me.qtbQuickFTENew.MaxLength = 12
        Me.qtbQuickFTENew.MoneyPrecision = 2
        Me.qtbQuickFTENew.Name = "qtbQuickFTENew"
        Me.qtbQuickFTENew.Size = New System.Drawing.Size(65, 20)
        Me.qtbQuickFTENew.StripTabsAndNewlinesFromClipboardText = False
        Me.qtbQuickFTENew.StripTabsFromClipboardText = True
        Me.qtbQuickFTENew.TabIndex = 148
        Me.qtbQuickFTENew.TabStop = False
        Me.ToolTip1.SetToolTip(Me.qtbQuickFTENew, " This is the 'new' total FTE")
        '
        'qtbQuickFTEChg
        '
        Me.qtbQuickFTEChg.AllowNegativeNumbers = False
        Me.qtbQuickFTEChg.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.qtbQuickFTEChg.AssociateLabel = Nothing
        Me.qtbQuickFTEChg.AssociateLabelAutoSize = False
        Me.qtbQuickFTEChg.AssociateLabelHighlightOnFocus = True
        Me.qtbQuickFTEChg.AssociateLabelPadding = 5
        Me.qtbQuickFTEChg.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Left
        Me.qtbQuickFTEChg.AssociateLabelText = "TeltanorTextBox3<label>"
        Me.qtbQuickFTEChg.BackColor = System.Drawing.Color.White
        Me.qtbQuickFTEChg.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtbQuickFTEChg.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.qtbQuickFTEChg.ChangeBackColorOnFocus = True
        Me.qtbQuickFTEChg.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.upperAlphaNumeric
        Me.qtbQuickFTEChg.Editable = True
        Me.qtbQuickFTEChg.EnforceLowerCase = False
        Me.qtbQuickFTEChg.EnforceNormalCase = False
        Me.qtbQuickFTEChg.EnforceUpperCase = False
        Me.qtbQuickFTEChg.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.qtbQuickFTEChg.HasAssociateLabel = False
        Me.qtbQuickFTEChg.Location = New System.Drawing.Point(805, 508)
        Me.qtbQuickFTEChg.MaxLength = 12
        Me.qtbQuickFTEChg.MoneyPrecision = 2
        Me.qtbQuickFTEChg.Name = "qtbQuickFTEChg"
        Me.qtbQuickFTEChg.Size = New System.Drawing.Size(65, 20)
        Me.qtbQuickFTEChg.StripTabsAndNewlinesFromClipboardText = False
        Me.qtbQuickFTEChg.StripTabsFromClipboardText = True
        Me.qtbQuickFTEChg.TabIndex = 147
        Me.qtbQuickFTEChg.TabStop = False
        Me.ToolTip1.SetToolTip(Me.qtbQuickFTEChg, " This is the total of FTE 'Changes'")
        '
        'qtbQuickAmtNew
        '
        Me.qtbQuickAmtNew.AllowNegativeNumbers = False
        Me.qtbQuickAmtNew.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.qtbQuickAmtNew.AssociateLabel = Nothing
        Me.qtbQuickAmtNew.AssociateLabelAutoSize = False
        Me.qtbQuickAmtNew.AssociateLabelHighlightOnFocus = True
        Me.qtbQuickAmtNew.AssociateLabelPadding = 5
        Me.qtbQuickAmtNew.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Left
        Me.qtbQuickAmtNew.AssociateLabelText = "TeltanorTextBox3<label>"
        Me.qtbQuickAmtNew.BackColor = System.Drawing.Color.White
        Me.qtbQuickAmtNew.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtbQuickAmtNew.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.qtbQuickAmtNew.ChangeBackColorOnFocus = True
        Me.qtbQuickAmtNew.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.upperAlphaNumeric
        Me.qtbQuickAmtNew.Editable = True
        Me.qtbQuickAmtNew.EnforceLowerCase = False
        Me.qtbQuickAmtNew.EnforceNormalCase = False
        Me.qtbQuickAmtNew.EnforceUpperCase = False
        Me.qtbQuickAmtNew.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.qtbQuickAmtNew.HasAssociateLabel = False
        Me.qtbQuickAmtNew.Location = New System.Drawing.Point(534, 509)
        Me.qtbQuickAmtNew.MaxLength = 12
        Me.qtbQuickAmtNew.MoneyPrecision = 2
        Me.qtbQuickAmtNew.Name = "qtbQuickAmtNew"
        Me.qtbQuickAmtNew.Size = New System.Drawing.Size(95, 20)
        Me.qtbQuickAmtNew.StripTabsAndNewlinesFromClipboardText = False
        Me.qtbQuickAmtNew.StripTabsFromClipboardText = True
        Me.qtbQuickAmtNew.TabIndex = 146
        Me.qtbQuickAmtNew.TabStop = False
        Me.ToolTip1.SetToolTip(Me.qtbQuickAmtNew, "This is the 'new' total amount")
        '
        'qtbQuickAmtChg
        '
        Me.qtbQuickAmtChg.AllowNegativeNumbers = False
        Me.qtbQuickAmtChg.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.qtbQuickAmtChg.AssociateLabel = Nothing
        Me.qtbQuickAmtChg.AssociateLabelAutoSize = False
        Me.qtbQuickAmtChg.AssociateLabelHighlightOnFocus = True
        Me.qtbQuickAmtChg.AssociateLabelPadding = 5
        Me.qtbQuickAmtChg.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Left
        Me.qtbQuickAmtChg.AssociateLabelText = "TeltanorTextBox3<label>"
        Me.qtbQuickAmtChg.BackColor = System.Drawing.Color.White
        Me.qtbQuickAmtChg.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtbQuickAmtChg.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.qtbQuickAmtChg.ChangeBackColorOnFocus = True
        Me.qtbQuickAmtChg.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.upperAlphaNumeric
        Me.qtbQuickAmtChg.Editable = True
        Me.qtbQuickAmtChg.EnforceLowerCase = False
        Me.qtbQuickAmtChg.EnforceNormalCase = False
        Me.qtbQuickAmtChg.EnforceUpperCase = False
        Me.qtbQuickAmtChg.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.qtbQuickAmtChg.HasAssociateLabel = False
        Me.qtbQuickAmtChg.Location = New System.Drawing.Point(437, 509)
        Me.qtbQuickAmtChg.MaxLength = 12
        Me.qtbQuickAmtChg.MoneyPrecision = 2
        Me.qtbQuickAmtChg.Name = "qtbQuickAmtChg"
        Me.qtbQuickAmtChg.Size = New System.Drawing.Size(95, 20)
        Me.qtbQuickAmtChg.StripTabsAndNewlinesFromClipboardText = False
        Me.qtbQuickAmtChg.StripTabsFromClipboardText = True
        Me.qtbQuickAmtChg.TabIndex = 144
        Me.qtbQuickAmtChg.TabStop = False
        Me.ToolTip1.SetToolTip(Me.qtbQuickAmtChg, "This is the total 'Changes'")
        '
        'TeltanorLabel41
        '
        Me.TeltanorLabel41.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.TeltanorLabel41.AutoSize = True
        Me.TeltanorLabel41.BorderColor = System.Drawing.Color.Blue
        Me.TeltanorLabel41.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.TeltanorLabel41.BorderWidth = 1.3!
        Me.TeltanorLabel41.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TeltanorLabel41.Location = New System.Drawing.Point(632, 512)
        Me.TeltanorLabel41.Name = "TeltanorLabel41"
        Me.TeltanorLabel41.OnFocusForeColor = System.Drawing.Color.Blue
        Me.TeltanorLabel41.Size = New System.Drawing.Size(103, 13)
        Me.TeltanorLabel41.TabIndex = 141
        Me.TeltanorLabel41.Text = "FTE Org, Chg, New:"
        Me.TeltanorLabel41.WillDrawBorder = True
        '
        'qtbQuickFTEOrg
        '
        Me.qtbQuickFTEOrg.AllowNegativeNumbers = False
        Me.qtbQuickFTEOrg.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.qtbQuickFTEOrg.AssociateLabel = Nothing
        Me.qtbQuickFTEOrg.AssociateLabelAutoSize = False
        Me.qtbQuickFTEOrg.AssociateLabelHighlightOnFocus = True
        Me.qtbQuickFTEOrg.AssociateLabelPadding = 5
        Me.qtbQuickFTEOrg.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Left
        Me.qtbQuickFTEOrg.AssociateLabelText = "TeltanorTextBox3<label>"
        Me.qtbQuickFTEOrg.BackColor = System.Drawing.Color.White
        Me.qtbQuickFTEOrg.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtbQuickFTEOrg.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.qtbQuickFTEOrg.ChangeBackColorOnFocus = True
        Me.qtbQuickFTEOrg.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.upperAlphaNumeric
        Me.qtbQuickFTEOrg.Editable = True
        Me.qtbQuickFTEOrg.EnforceLowerCase = False
        Me.qtbQuickFTEOrg.EnforceNormalCase = False
        Me.qtbQuickFTEOrg.EnforceUpperCase = False
        Me.qtbQuickFTEOrg.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.qtbQuickFTEOrg.HasAssociateLabel = False
        Me.qtbQuickFTEOrg.Location = New System.Drawing.Point(738, 508)
        Me.qtbQuickFTEOrg.MaxLength = 12
        Me.qtbQuickFTEOrg.MoneyPrecision = 2
        Me.qtbQuickFTEOrg.Name = "qtbQuickFTEOrg"
        Me.qtbQuickFTEOrg.Size = New System.Drawing.Size(65, 20)
        Me.qtbQuickFTEOrg.StripTabsAndNewlinesFromClipboardText = False
        Me.qtbQuickFTEOrg.StripTabsFromClipboardText = True
        Me.qtbQuickFTEOrg.TabIndex = 140
        Me.qtbQuickFTEOrg.TabStop = False
        Me.ToolTip1.SetToolTip(Me.qtbQuickFTEOrg, "   This is the 'original' FTE total")
        '
        'qtbQuickAmtOrg
        '
        Me.qtbQuickAmtOrg.AllowNegativeNumbers = False
        Me.qtbQuickAmtOrg.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.qtbQuickAmtOrg.AssociateLabel = Nothing
        Me.qtbQuickAmtOrg.AssociateLabelAutoSize = False
        Me.qtbQuickAmtOrg.AssociateLabelHighlightOnFocus = True
        Me.qtbQuickAmtOrg.AssociateLabelPadding = 5
        Me.qtbQuickAmtOrg.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Left
        Me.qtbQuickAmtOrg.AssociateLabelText = "TeltanorTextBox3<label>"
        Me.qtbQuickAmtOrg.BackColor = System.Drawing.Color.White
        Me.qtbQuickAmtOrg.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtbQuickAmtOrg.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.qtbQuickAmtOrg.ChangeBackColorOnFocus = True
        Me.qtbQuickAmtOrg.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.upperAlphaNumeric
        Me.qtbQuickAmtOrg.Editable = True
        Me.qtbQuickAmtOrg.EnforceLowerCase = False
        Me.qtbQuickAmtOrg.EnforceNormalCase = False
        Me.qtbQuickAmtOrg.EnforceUpperCase = False
        Me.qtbQuickAmtOrg.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.qtbQuickAmtOrg.HasAssociateLabel = False
        Me.qtbQuickAmtOrg.Location = New System.Drawing.Point(340, 509)
        Me.qtbQuickAmtOrg.MaxLength = 12
        Me.qtbQuickAmtOrg.MoneyPrecision = 2
        Me.qtbQuickAmtOrg.Name = "qtbQuickAmtOrg"
        Me.qtbQuickAmtOrg.Size = New System.Drawing.Size(95, 20)
        Me.qtbQuickAmtOrg.StripTabsAndNewlinesFromClipboardText = False
        Me.qtbQuickAmtOrg.StripTabsFromClipboardText = True
        Me.qtbQuickAmtOrg.TabIndex = 138
        Me.qtbQuickAmtOrg.TabStop = False
        Me.ToolTip1.SetToolTip(Me.qtbQuickAmtOrg, "  This is the 'original' total amount")
        '
        'qgQuick
        '
        Me.qgQuick.AllowAddNew = False
        Me.qgQuick.AllowUserToAddRows = False
        Me.qgQuick.AllowUserToDeleteRows = False
        Me.qgQuick.AllowUserToOrderColumns = True
        Me.qgQuick.AllowUserToResizeRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.qgQuick.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.qgQuick.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.qgQuick.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
        Me.qgQuick.AutoTabInReadOnlyCell = False
        Me.qgQuick.ChangeCellOnRightClick = False
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.qgQuick.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle2
        Me.qgQuick.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.qgQuick.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.QEAccount, Me.QEAmount, Me.QEAmountMode, Me.QEAmountNew, Me.QEAmountOriginal, Me.QEFTE, Me.QEFTEMode, Me.QEFTENew, Me.QEFTEOriginal, Me.QEDelete, Me.QEDesc, Me.QEDesc2, Me.QEAccountSort})
        Me.qgQuick.ColumnType = TELTANORSystem.GUI.Controls.TELTANORGridNET.GridColumnType.Any
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.qgQuick.DefaultCellStyle = DataGridViewCellStyle3
        Me.qgQuick.Editable = True
        Me.qgQuick.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnKeystroke
        Me.qgQuick.FileSaveLocation = ""
        Me.qgQuick.GlobalGLDSYSDistrict = Nothing
        Me.qgQuick.GridBold = False
        Me.qgQuick.GridFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.qgQuick.GrowingCombo = False
        Me.qgQuick.HeaderBold = False
        Me.qgQuick.HeaderFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.qgQuick.ImportAllowFixedLengthFile = False
        Me.qgQuick.ImportAppendData = True
        Me.qgQuick.ImportBypassRowsWithDuplicateData = False
        Me.qgQuick.ImportColumns = 0
        Me.qgQuick.ImportFileLocation = Nothing
        Me.qgQuick.ImportFixedLengthFileFilter = ""
        Me.qgQuick.ImportFixedLengthFileFilterCol = -1
        Me.qgQuick.ImportMaximumRows = 10000
        Me.qgQuick.ImportProcessEveryAcctLine = False
        Me.qgQuick.ImportRemoveHeader = True
        Me.qgQuick.ImportReturnFixedLengthFileRow = False
        Me.qgQuick.InterceptTabs = True
        Me.qgQuick.JustCalculateNoOfPages = False
        Me.qgQuick.Location = New System.Drawing.Point(0, 3)
        Me.qgQuick.Name = "qgQuick"
        Me.qgQuick.Persistence = False
        Me.qgQuick.PresetNewAccountClassColumnWithWildCards = False
        Me.qgQuick.ProcessBackTabKeyPressed = False
        Me.qgQuick.RowHeight = 22
        Me.qgQuick.Size = New System.Drawing.Size(917, 504)
        Me.qgQuick.SmartCombo = False
        Me.qgQuick.TabIndex = 1
        Me.qgQuick.Visible = False
        Me.qgQuick.WordWrap = True
        '
        'QEAccount
        '
        Me.QEAccount.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.QEAccount.DataPropertyName = "QEAccount"
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle4.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.QEAccount.DefaultCellStyle = DataGridViewCellStyle4
        Me.QEAccount.HeaderText = "Account"
        Me.QEAccount.MaxInputLength = 64
        Me.QEAccount.Name = "QEAccount"
        Me.QEAccount.ReadOnly = True
        Me.QEAccount.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.QEAccount.ToolTipText = "Account class for this row"
        Me.QEAccount.Width = 72
        '
        'QEAmount
        '
        Me.QEAmount.DataPropertyName = "QEAmount"
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle5.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle5.Format = "C2"
        Me.QEAmount.DefaultCellStyle = DataGridViewCellStyle5
        Me.QEAmount.HeaderText = "Amount"
        Me.QEAmount.MaxInputLength = 20
        Me.QEAmount.Name = "QEAmount"
        Me.QEAmount.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.QEAmount.ToolTipText = "Type a dollar amount for adding, subtracting(-), or replacing the budget amount"
        Me.QEAmount.Width = 68
        '
        'QEAmountMode
        '
        Me.QEAmountMode.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.QEAmountMode.DataPropertyName = "QEAmountMode"
        Me.QEAmountMode.FalseValue = "false"
        Me.QEAmountMode.HeaderText = "Replace Amount"
        Me.QEAmountMode.Name = "QEAmountMode"
        Me.QEAmountMode.ToolTipText = "Check this box to replace the Adjusted Amount with the figure in the Amount colu" & _
            "mn"
        Me.QEAmountMode.TrueValue = "true"
        Me.QEAmountMode.Width = 65
        '
        'QEAmountNew
        '
        Me.QEAmountNew.DataPropertyName = "QEAmountNew"
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle6.Format = "C2"
        Me.QEAmountNew.DefaultCellStyle = DataGridViewCellStyle6
        Me.QEAmountNew.HeaderText = "Adjusted Amount"
        Me.QEAmountNew.MaxInputLength = 21
        Me.QEAmountNew.Name = "QEAmountNew"
        Me.QEAmountNew.ReadOnly = True
        Me.QEAmountNew.ToolTipText = "The updated budget after adding, subtracting, or replacing the figure in the Amo" & _
            "unt column"
        Me.QEAmountNew.Width = 103
        '
        'QEAmountOriginal
        '
        Me.QEAmountOriginal.DataPropertyName = "QEAmountOriginal"
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.QEAmountOriginal.DefaultCellStyle = DataGridViewCellStyle7
        Me.QEAmountOriginal.HeaderText = "AmountOriginal"
        Me.QEAmountOriginal.Name = "QEAmountOriginal"
        Me.QEAmountOriginal.Visible = False
        Me.QEAmountOriginal.Width = 103
        '
        'QEFTE
        '
        Me.QEFTE.DataPropertyName = "QEFTE"
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle8.Format = "N4"
        Me.QEFTE.DefaultCellStyle = DataGridViewCellStyle8
        Me.QEFTE.HeaderText = "FTE"
        Me.QEFTE.MaxInputLength = 9
        Me.QEFTE.Name = "QEFTE"
        Me.QEFTE.ToolTipText = "Type the number of full time equivalents for adding, subtracting, or replacing fo" & _
            "r this account"
        Me.QEFTE.Width = 52
        '
        'QEFTEMode
        '
        Me.QEFTEMode.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.QEFTEMode.DataPropertyName = "QEFTEMode"
        Me.QEFTEMode.FalseValue = "false"
        Me.QEFTEMode.HeaderText = "Replace FTE"
        Me.QEFTEMode.Name = "QEFTEMode"
        Me.QEFTEMode.ToolTipText = "Check this box to replace the Adjusted FTE with the figure in the FTE column"
        Me.QEFTEMode.TrueValue = "true"
        Me.QEFTEMode.Width = 60
        '
        'QEFTENew
        '
        Me.QEFTENew.DataPropertyName = "QEFTENew"
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle9.Format = "N4"
        Me.QEFTENew.DefaultCellStyle = DataGridViewCellStyle9
        Me.QEFTENew.HeaderText = "Adjusted FTE"
        Me.QEFTENew.MaxInputLength = 21
        Me.QEFTENew.Name = "QEFTENew"
        Me.QEFTENew.ReadOnly = True
        Me.QEFTENew.ToolTipText = "The updated FTE after adding, subtracting, or replacing the figure in the FTE col" & _
            "umn"
        Me.QEFTENew.Width = 88
        '
        'QEFTEOriginal
        '
        Me.QEFTEOriginal.DataPropertyName = "QEFTEOriginal"
        Me.QEFTEOriginal.HeaderText = "FTEOriginal"
        Me.QEFTEOriginal.Name = "QEFTEOriginal"
        Me.QEFTEOriginal.Visible = False
        Me.QEFTEOriginal.Width = 87
        '
        'QEDelete
        '
        Me.QEDelete.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.QEDelete.DataPropertyName = "QEDelete"
        Me.QEDelete.FalseValue = "false"
        Me.QEDelete.HeaderText = "Delete Acct"
        Me.QEDelete.Name = "QEDelete"
        Me.QEDelete.ToolTipText = "Check this box to delete this acctclass from the model"
        Me.QEDelete.TrueValue = "true"
        Me.QEDelete.Width = 60
        '
        'QEDesc
        '
        Me.QEDesc.DataPropertyName = "QEDesc"
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.QEDesc.DefaultCellStyle = DataGridViewCellStyle10
        Me.QEDesc.HeaderText = "Detail Line Description"
        Me.QEDesc.MaxInputLength = 30
        Me.QEDesc.Name = "QEDesc"
        Me.QEDesc.ToolTipText = "Type the description for the budget detail line that the system creates to adjust" & _
            " the budget or FTE for this account."
        Me.QEDesc.Width = 126
        '
        'QEDesc2
        '
        Me.QEDesc2.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.QEDesc2.DataPropertyName = "QEDesc2"
        DataGridViewCellStyle11.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.QEDesc2.DefaultCellStyle = DataGridViewCellStyle11
        Me.QEDesc2.HeaderText = "Additional Description"
        Me.QEDesc2.MaxInputLength = 30
        Me.QEDesc2.Name = "QEDesc2"
        Me.QEDesc2.ToolTipText = "Type the additional description for the budget detail line that the system create" & _
            "s to adjust the budget or FTE for this account."
        Me.QEDesc2.Width = 126
        '
        'QEAccountSort
        '
        Me.QEAccountSort.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.QEAccountSort.DataPropertyName = "QEAccountSort"
        DataGridViewCellStyle12.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle12.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle12.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.QEAccountSort.DefaultCellStyle = DataGridViewCellStyle12
        Me.QEAccountSort.HeaderText = "AccountSort"
        Me.QEAccountSort.MaxInputLength = 64
        Me.QEAccountSort.Name = "QEAccountSort"
        Me.QEAccountSort.ReadOnly = True
        Me.QEAccountSort.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.QEAccountSort.ToolTipText = "AccountSort"
        Me.QEAccountSort.Visible = False
        '
        'TeltanorLabel78
        '
        Me.TeltanorLabel78.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.TeltanorLabel78.AutoSize = True
        Me.TeltanorLabel78.BorderColor = System.Drawing.Color.Blue
        Me.TeltanorLabel78.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.TeltanorLabel78.BorderWidth = 1.3!
        Me.TeltanorLabel78.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TeltanorLabel78.Location = New System.Drawing.Point(74, 511)
        Me.TeltanorLabel78.Name = "TeltanorLabel78"
        Me.TeltanorLabel78.OnFocusForeColor = System.Drawing.Color.Blue
        Me.TeltanorLabel78.Size = New System.Drawing.Size(37, 13)
        Me.TeltanorLabel78.TabIndex = 153
        Me.TeltanorLabel78.Text = "Show:"
        Me.TeltanorLabel78.WillDrawBorder = True
        '
        'lblRev
        '
        Me.lblRev.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblRev.AutoSize = True
        Me.lblRev.BorderColor = System.Drawing.Color.Blue
        Me.lblRev.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.lblRev.BorderWidth = 1.3!
        Me.lblRev.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRev.Location = New System.Drawing.Point(211, 512)
        Me.lblRev.Name = "lblRev"
        Me.lblRev.OnFocusForeColor = System.Drawing.Color.Blue
        Me.lblRev.Size = New System.Drawing.Size(120, 13)
        Me.lblRev.TabIndex = 154
        Me.lblRev.Text = "Income/Expense/Cust.:"
        Me.lblRev.Visible = False
        Me.lblRev.WillDrawBorder = True
        '
        'tabpAcct
        '
        Me.tabpAcct.Controls.Add(Me.TeltanorLabel29)
        Me.tabpAcct.Controls.Add(Me.qtbAffectofChange)
        Me.tabpAcct.Controls.Add(Me.TeltanorLabel15)
        Me.tabpAcct.Controls.Add(Me.qtbWorking)
        Me.tabpAcct.Controls.Add(Me.TeltanorLabel38)
        Me.tabpAcct.Controls.Add(Me.qtbTotalUC)
        Me.tabpAcct.Controls.Add(Me.TeltanorLabel37)
        Me.tabpAcct.Controls.Add(Me.qtbTotalFTE)
        Me.tabpAcct.Controls.Add(Me.TeltanorLabel33)
        Me.tabpAcct.Controls.Add(Me.qtbTotalAmount)
        Me.tabpAcct.Controls.Add(Me.qgAcct)
        Me.tabpAcct.Controls.Add(Me.GroupBox2)
        Me.tabpAcct.Location = New System.Drawing.Point(4, 22)
        Me.tabpAcct.Name = "tabpAcct"
        Me.tabpAcct.Size = New System.Drawing.Size(939, 575)
        Me.tabpAcct.TabIndex = 3
        Me.tabpAcct.Text = "Account Maintenance"
        Me.tabpAcct.UseVisualStyleBackColor = True
        '
        'TeltanorLabel29
        '
        Me.TeltanorLabel29.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.TeltanorLabel29.AutoSize = True
        Me.TeltanorLabel29.BorderColor = System.Drawing.Color.Blue
        Me.TeltanorLabel29.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.TeltanorLabel29.BorderWidth = 1.3!
        Me.TeltanorLabel29.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TeltanorLabel29.Location = New System.Drawing.Point(703, 535)
        Me.TeltanorLabel29.Name = "TeltanorLabel29"
        Me.TeltanorLabel29.OnFocusForeColor = System.Drawing.Color.Blue
        Me.TeltanorLabel29.Size = New System.Drawing.Size(90, 13)
        Me.TeltanorLabel29.TabIndex = 137
        Me.TeltanorLabel29.Text = "Affect of Change:"
        Me.TeltanorLabel29.WillDrawBorder = True
        '
        'qtbAffectofChange
        '
        Me.qtbAffectofChange.AllowNegativeNumbers = False
        Me.qtbAffectofChange.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.qtbAffectofChange.AssociateLabel = Nothing
        Me.qtbAffectofChange.AssociateLabelAutoSize = False
        Me.qtbAffectofChange.AssociateLabelHighlightOnFocus = True
        Me.qtbAffectofChange.AssociateLabelPadding = 5
        Me.qtbAffectofChange.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Left
        Me.qtbAffectofChange.AssociateLabelText = "TeltanorTextBox3<label>"
        Me.qtbAffectofChange.BackColor = System.Drawing.Color.White
        Me.qtbAffectofChange.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtbAffectofChange.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.qtbAffectofChange.ChangeBackColorOnFocus = True
        Me.qtbAffectofChange.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.upperAlphaNumeric
        Me.qtbAffectofChange.Editable = True
        Me.qtbAffectofChange.EnforceLowerCase = False
        Me.qtbAffectofChange.EnforceNormalCase = False
        Me.qtbAffectofChange.EnforceUpperCase = False
        Me.qtbAffectofChange.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.qtbAffectofChange.HasAssociateLabel = False
        Me.qtbAffectofChange.Location = New System.Drawing.Point(796, 532)
        Me.qtbAffectofChange.MaxLength = 12
        Me.qtbAffectofChange.MoneyPrecision = 2
        Me.qtbAffectofChange.Name = "qtbAffectofChange"
        Me.qtbAffectofChange.Size = New System.Drawing.Size(95, 20)
        Me.qtbAffectofChange.StripTabsAndNewlinesFromClipboardText = False
        Me.qtbAffectofChange.StripTabsFromClipboardText = True
        Me.qtbAffectofChange.TabIndex = 136
        Me.qtbAffectofChange.TabStop = False
        Me.ToolTip1.SetToolTip(Me.qtbAffectofChange, " ")
        '
        'TeltanorLabel15
        '
        Me.TeltanorLabel15.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.TeltanorLabel15.AutoSize = True
        Me.TeltanorLabel15.BorderColor = System.Drawing.Color.Blue
        Me.TeltanorLabel15.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.TeltanorLabel15.BorderWidth = 1.3!
        Me.TeltanorLabel15.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TeltanorLabel15.Location = New System.Drawing.Point(507, 535)
        Me.TeltanorLabel15.Name = "TeltanorLabel15"
        Me.TeltanorLabel15.OnFocusForeColor = System.Drawing.Color.Blue
        Me.TeltanorLabel15.Size = New System.Drawing.Size(87, 13)
        Me.TeltanorLabel15.TabIndex = 135
        Me.TeltanorLabel15.Text = "Current Working:"
        Me.TeltanorLabel15.WillDrawBorder = True
        '
        'qtbWorking
        '
        Me.qtbWorking.AllowNegativeNumbers = False
        Me.qtbWorking.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.qtbWorking.AssociateLabel = Nothing
        Me.qtbWorking.AssociateLabelAutoSize = False
        Me.qtbWorking.AssociateLabelHighlightOnFocus = True
        Me.qtbWorking.AssociateLabelPadding = 5
        Me.qtbWorking.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Left
        Me.qtbWorking.AssociateLabelText = "TeltanorTextBox3<label>"
        Me.qtbWorking.BackColor = System.Drawing.Color.White
        Me.qtbWorking.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtbWorking.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.qtbWorking.ChangeBackColorOnFocus = True
        Me.qtbWorking.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.upperAlphaNumeric
        Me.qtbWorking.Editable = True
        Me.qtbWorking.EnforceLowerCase = False
        Me.qtbWorking.EnforceNormalCase = False
        Me.qtbWorking.EnforceUpperCase = False
        Me.qtbWorking.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.qtbWorking.HasAssociateLabel = False
        Me.qtbWorking.Location = New System.Drawing.Point(600, 532)
        Me.qtbWorking.MaxLength = 12
        Me.qtbWorking.MoneyPrecision = 2
        Me.qtbWorking.Name = "qtbWorking"
        Me.qtbWorking.Size = New System.Drawing.Size(95, 20)
        Me.qtbWorking.StripTabsAndNewlinesFromClipboardText = False
        Me.qtbWorking.StripTabsFromClipboardText = True
        Me.qtbWorking.TabIndex = 134
        Me.qtbWorking.TabStop = False
        Me.ToolTip1.SetToolTip(Me.qtbWorking, " ")
        '
        'TeltanorLabel38
        '
        Me.TeltanorLabel38.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.TeltanorLabel38.AutoSize = True
        Me.TeltanorLabel38.BorderColor = System.Drawing.Color.Blue
        Me.TeltanorLabel38.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.TeltanorLabel38.BorderWidth = 1.3!
        Me.TeltanorLabel38.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TeltanorLabel38.Location = New System.Drawing.Point(327, 535)
        Me.TeltanorLabel38.Name = "TeltanorLabel38"
        Me.TeltanorLabel38.OnFocusForeColor = System.Drawing.Color.Blue
        Me.TeltanorLabel38.Size = New System.Drawing.Size(94, 13)
        Me.TeltanorLabel38.TabIndex = 133
        Me.TeltanorLabel38.Text = "Unit Cost per FTE:"
        Me.TeltanorLabel38.WillDrawBorder = True
        '
        'qtbTotalUC
        '
        Me.qtbTotalUC.AllowNegativeNumbers = False
        Me.qtbTotalUC.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.qtbTotalUC.AssociateLabel = Nothing
        Me.qtbTotalUC.AssociateLabelAutoSize = False
        Me.qtbTotalUC.AssociateLabelHighlightOnFocus = True
        Me.qtbTotalUC.AssociateLabelPadding = 5
        Me.qtbTotalUC.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Left
        Me.qtbTotalUC.AssociateLabelText = "TeltanorTextBox3<label>"
        Me.qtbTotalUC.BackColor = System.Drawing.Color.White
        Me.qtbTotalUC.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtbTotalUC.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.qtbTotalUC.ChangeBackColorOnFocus = True
        Me.qtbTotalUC.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.upperAlphaNumeric
        Me.qtbTotalUC.Editable = True
        Me.qtbTotalUC.EnforceLowerCase = False
        Me.qtbTotalUC.EnforceNormalCase = False
        Me.qtbTotalUC.EnforceUpperCase = False
        Me.qtbTotalUC.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.qtbTotalUC.HasAssociateLabel = False
        Me.qtbTotalUC.Location = New System.Drawing.Point(426, 532)
        Me.qtbTotalUC.MaxLength = 12
        Me.qtbTotalUC.MoneyPrecision = 2
        Me.qtbTotalUC.Name = "qtbTotalUC"
        Me.qtbTotalUC.Size = New System.Drawing.Size(75, 20)
        Me.qtbTotalUC.StripTabsAndNewlinesFromClipboardText = False
        Me.qtbTotalUC.StripTabsFromClipboardText = True
        Me.qtbTotalUC.TabIndex = 132
        Me.qtbTotalUC.TabStop = False
        Me.ToolTip1.SetToolTip(Me.qtbTotalUC, " ")
        '
        'TeltanorLabel37
        '
        Me.TeltanorLabel37.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.TeltanorLabel37.AutoSize = True
        Me.TeltanorLabel37.BorderColor = System.Drawing.Color.Blue
        Me.TeltanorLabel37.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.TeltanorLabel37.BorderWidth = 1.3!
        Me.TeltanorLabel37.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TeltanorLabel37.Location = New System.Drawing.Point(190, 535)
        Me.TeltanorLabel37.Name = "TeltanorLabel37"
        Me.TeltanorLabel37.OnFocusForeColor = System.Drawing.Color.Blue
        Me.TeltanorLabel37.Size = New System.Drawing.Size(57, 13)
        Me.TeltanorLabel37.TabIndex = 131
        Me.TeltanorLabel37.Text = "Total FTE:"
        Me.TeltanorLabel37.WillDrawBorder = True
        '
        'qtbTotalFTE
        '
        Me.qtbTotalFTE.AllowNegativeNumbers = False
        Me.qtbTotalFTE.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.qtbTotalFTE.AssociateLabel = Nothing
        Me.qtbTotalFTE.AssociateLabelAutoSize = False
        Me.qtbTotalFTE.AssociateLabelHighlightOnFocus = True
        Me.qtbTotalFTE.AssociateLabelPadding = 5
        Me.qtbTotalFTE.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Left
        Me.qtbTotalFTE.AssociateLabelText = "TeltanorTextBox3<label>"
        Me.qtbTotalFTE.BackColor = System.Drawing.Color.White
        Me.qtbTotalFTE.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtbTotalFTE.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.qtbTotalFTE.ChangeBackColorOnFocus = True
        Me.qtbTotalFTE.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.upperAlphaNumeric
        Me.qtbTotalFTE.Editable = True
        Me.qtbTotalFTE.EnforceLowerCase = False
        Me.qtbTotalFTE.EnforceNormalCase = False
        Me.qtbTotalFTE.EnforceUpperCase = False
        Me.qtbTotalFTE.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.qtbTotalFTE.HasAssociateLabel = False
        Me.qtbTotalFTE.Location = New System.Drawing.Point(253, 533)
        Me.qtbTotalFTE.MaxLength = 12
        Me.qtbTotalFTE.MoneyPrecision = 2
        Me.qtbTotalFTE.Name = "qtbTotalFTE"
        Me.qtbTotalFTE.Size = New System.Drawing.Size(65, 20)
        Me.qtbTotalFTE.StripTabsAndNewlinesFromClipboardText = False
        Me.qtbTotalFTE.StripTabsFromClipboardText = True
        Me.qtbTotalFTE.TabIndex = 130
        Me.qtbTotalFTE.TabStop = False
        Me.ToolTip1.SetToolTip(Me.qtbTotalFTE, " ")
        '
        'TeltanorLabel33
        '
        Me.TeltanorLabel33.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.TeltanorLabel33.AutoSize = True
        Me.TeltanorLabel33.BorderColor = System.Drawing.Color.Blue
        Me.TeltanorLabel33.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.TeltanorLabel33.BorderWidth = 1.3!
        Me.TeltanorLabel33.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TeltanorLabel33.Location = New System.Drawing.Point(9, 535)
        Me.TeltanorLabel33.Name = "TeltanorLabel33"
        Me.TeltanorLabel33.OnFocusForeColor = System.Drawing.Color.Blue
        Me.TeltanorLabel33.Size = New System.Drawing.Size(73, 13)
        Me.TeltanorLabel33.TabIndex = 129
        Me.TeltanorLabel33.Text = "Total Amount:"
        Me.TeltanorLabel33.WillDrawBorder = True
        '
        'qtbTotalAmount
        '
        Me.qtbTotalAmount.AllowNegativeNumbers = False
        Me.qtbTotalAmount.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.qtbTotalAmount.AssociateLabel = Nothing
        Me.qtbTotalAmount.AssociateLabelAutoSize = False
        Me.qtbTotalAmount.AssociateLabelHighlightOnFocus = True
        Me.qtbTotalAmount.AssociateLabelPadding = 5
        Me.qtbTotalAmount.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Left
        Me.qtbTotalAmount.AssociateLabelText = "TeltanorTextBox3<label>"
        Me.qtbTotalAmount.BackColor = System.Drawing.Color.White
        Me.qtbTotalAmount.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtbTotalAmount.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.qtbTotalAmount.ChangeBackColorOnFocus = True
        Me.qtbTotalAmount.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.upperAlphaNumeric
        Me.qtbTotalAmount.Editable = True
        Me.qtbTotalAmount.EnforceLowerCase = False
        Me.qtbTotalAmount.EnforceNormalCase = False
        Me.qtbTotalAmount.EnforceUpperCase = False
        Me.qtbTotalAmount.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.qtbTotalAmount.HasAssociateLabel = False
        Me.qtbTotalAmount.Location = New System.Drawing.Point(88, 532)
        Me.qtbTotalAmount.MaxLength = 12
        Me.qtbTotalAmount.MoneyPrecision = 2
        Me.qtbTotalAmount.Name = "qtbTotalAmount"
        Me.qtbTotalAmount.Size = New System.Drawing.Size(95, 20)
        Me.qtbTotalAmount.StripTabsAndNewlinesFromClipboardText = False
        Me.qtbTotalAmount.StripTabsFromClipboardText = True
        Me.qtbTotalAmount.TabIndex = 128
        Me.qtbTotalAmount.TabStop = False
        Me.ToolTip1.SetToolTip(Me.qtbTotalAmount, " ")
        '
        'qgAcct
        '
        Me.qgAcct.AllowAddNew = True
        Me.qgAcct.AllowUserToDeleteRows = False
        Me.qgAcct.AllowUserToOrderColumns = True
        Me.qgAcct.AllowUserToResizeRows = False
        DataGridViewCellStyle13.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.qgAcct.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle13
        Me.qgAcct.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.qgAcct.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
        Me.qgAcct.AutoTabInReadOnlyCell = False
        Me.qgAcct.ChangeCellOnRightClick = False
        Me.qgAcct.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.qgAcct.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.gACAmount, Me.gACAmountMode, Me.gACAmountNew, Me.gACUCButton, Me.gACAmountOriginal, Me.gACFTE, Me.gACFTEMode, Me.gACFTENew, Me.gACFTEOriginal, Me.gACStatus, Me.gACDesc, Me.gACDesc2, Me.gACAuditID, Me.gACAuditDateandTime, Me.gACSourceID, Me.gACLine, Me.gACAuditDate, Me.gACAuditTime, Me.gACStatus2, Me.gACOdometer})
        Me.qgAcct.ColumnType = TELTANORSystem.GUI.Controls.TELTANORGridNET.GridColumnType.Any
        DataGridViewCellStyle14.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle14.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle14.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        DataGridViewCellStyle14.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle14.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle14.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle14.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.qgAcct.DefaultCellStyle = DataGridViewCellStyle14
        Me.qgAcct.Editable = True
        Me.qgAcct.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnKeystroke
        Me.qgAcct.FileSaveLocation = ""
        Me.qgAcct.GlobalGLDSYSDistrict = Nothing
        Me.qgAcct.GridBold = False
        Me.qgAcct.GridFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.qgAcct.GrowingCombo = True
        Me.qgAcct.HeaderBold = False
        Me.qgAcct.HeaderFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.qgAcct.ImportAllowFixedLengthFile = False
        Me.qgAcct.ImportAppendData = True
        Me.qgAcct.ImportBypassRowsWithDuplicateData = False
        Me.qgAcct.ImportColumns = 0
        Me.qgAcct.ImportFileLocation = Nothing
        Me.qgAcct.ImportFixedLengthFileFilter = ""
        Me.qgAcct.ImportFixedLengthFileFilterCol = -1
        Me.qgAcct.ImportMaximumRows = 10000
        Me.qgAcct.ImportProcessEveryAcctLine = False
        Me.qgAcct.ImportRemoveHeader = True
        Me.qgAcct.ImportReturnFixedLengthFileRow = False
        Me.qgAcct.InterceptTabs = True
        Me.qgAcct.JustCalculateNoOfPages = False
        Me.qgAcct.Location = New System.Drawing.Point(3, 106)
        Me.qgAcct.Name = "qgAcct"
        Me.qgAcct.Persistence = False
        Me.qgAcct.PresetNewAccountClassColumnWithWildCards = False
        Me.qgAcct.ProcessBackTabKeyPressed = False
        Me.qgAcct.RowHeight = 22
        Me.qgAcct.Size = New System.Drawing.Size(933, 420)
        Me.qgAcct.SmartCombo = False
        Me.qgAcct.TabIndex = 0
        Me.qgAcct.Visible = False
        Me.qgAcct.WordWrap = True
        '
        'gACAmount
        '
        Me.gACAmount.DataPropertyName = "gACAmount"
        DataGridViewCellStyle15.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle15.Format = "C2"
        Me.gACAmount.DefaultCellStyle = DataGridViewCellStyle15
        Me.gACAmount.HeaderText = "Amount"
        Me.gACAmount.MaxInputLength = 21
        Me.gACAmount.MinimumWidth = 2
        Me.gACAmount.Name = "gACAmount"
        Me.gACAmount.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.gACAmount.ToolTipText = "Type a dollar amount for adding, subtracting(-), or replacing the budget amount"
        Me.gACAmount.Width = 68
    End Sub

End Class
