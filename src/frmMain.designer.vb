Partial Class frmMain
    Inherits System.Windows.Forms.Form
    Implements TELTANORSystem.TELTANORNetBase.ITerminator

    <System.Diagnostics.DebuggerStepThrough()> _
  Private Sub InitializeComponentPart2()
        Me.tabpFilter.Controls.Add(Me.TeltanorAccountClass5)
        Me.tabpFilter.Controls.Add(Me.TeltanorAccountClass6)
        Me.tabpFilter.Controls.Add(Me.TeltanorAccountClass7)
        Me.tabpFilter.Controls.Add(Me.TeltanorAccountClass8)
        Me.tabpFilter.Controls.Add(Me.qcbExtAcct0)
        Me.tabpFilter.Controls.Add(Me.qcbExtAcct9)
        Me.tabpFilter.Controls.Add(Me.qcbExtAcct8)
        Me.tabpFilter.Controls.Add(Me.qcbExtAcct7)
        Me.tabpFilter.Controls.Add(Me.qcbExtAcct6)
        Me.tabpFilter.Controls.Add(Me.qcbExtAcct5)
        Me.tabpFilter.Controls.Add(Me.qcbExtAcct4)
        Me.tabpFilter.Controls.Add(Me.qcbExtAcct3)
        Me.tabpFilter.Controls.Add(Me.qcbExtAcct2)
        Me.tabpFilter.Controls.Add(Me.qcbExtAcct1)
        Me.tabpFilter.Controls.Add(Me.GBQuick)
        Me.tabpFilter.Controls.Add(Me.gbAction)
        Me.tabpFilter.Controls.Add(Me.TeltanorAccountClass9)
        Me.tabpFilter.Controls.Add(Me.TeltanorLabel2)
        Me.tabpFilter.Location = New System.Drawing.Point(4, 22)
        Me.tabpFilter.Name = "tabpFilter"
        Me.tabpFilter.Padding = New System.Windows.Forms.Padding(3)
        Me.tabpFilter.Size = New System.Drawing.Size(925, 549)
        Me.tabpFilter.TabIndex = 0
        Me.tabpFilter.Text = "Filter"
        Me.tabpFilter.UseVisualStyleBackColor = True
        '
        'GroupBox6
        '
        Me.GroupBox6.Controls.Add(Me.TeltanorLabel81)
        Me.GroupBox6.Controls.Add(Me.TeltanorLabel82)
        Me.GroupBox6.Controls.Add(Me.qtbCustomEnd)
        Me.GroupBox6.Controls.Add(Me.qtbCustomStart)
        Me.GroupBox6.Controls.Add(Me.TeltanorLabel79)
        Me.GroupBox6.Controls.Add(Me.TeltanorLabel80)
        Me.GroupBox6.Controls.Add(Me.qtbExpEnd)
        Me.GroupBox6.Controls.Add(Me.qtbExpStart)
        Me.GroupBox6.Controls.Add(Me.TeltanorLabel77)
        Me.GroupBox6.Controls.Add(Me.TeltanorLabel76)
        Me.GroupBox6.Controls.Add(Me.qtbRevEnd)
        Me.GroupBox6.Controls.Add(Me.qtbRevStart)
        Me.GroupBox6.Location = New System.Drawing.Point(698, 5)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(221, 119)
        Me.GroupBox6.TabIndex = 227
        Me.GroupBox6.TabStop = False
        Me.GroupBox6.Text = "Setup Object Totals by Range"
        '
        'TeltanorLabel81
        '
        Me.TeltanorLabel81.AutoSize = True
        Me.TeltanorLabel81.BorderColor = System.Drawing.Color.Blue
        Me.TeltanorLabel81.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.TeltanorLabel81.BorderWidth = 1.3!
        Me.TeltanorLabel81.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.TeltanorLabel81.Location = New System.Drawing.Point(135, 75)
        Me.TeltanorLabel81.Name = "TeltanorLabel81"
        Me.TeltanorLabel81.OnFocusForeColor = System.Drawing.Color.Blue
        Me.TeltanorLabel81.Size = New System.Drawing.Size(10, 13)
        Me.TeltanorLabel81.TabIndex = 175
        Me.TeltanorLabel81.Text = "-"
        Me.TeltanorLabel81.WillDrawBorder = True
        '
        'TeltanorLabel82
        '
        Me.TeltanorLabel82.AutoSize = True
        Me.TeltanorLabel82.BorderColor = System.Drawing.Color.Blue
        Me.TeltanorLabel82.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.TeltanorLabel82.BorderWidth = 1.3!
        Me.TeltanorLabel82.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.TeltanorLabel82.Location = New System.Drawing.Point(18, 75)
        Me.TeltanorLabel82.Name = "TeltanorLabel82"
        Me.TeltanorLabel82.OnFocusForeColor = System.Drawing.Color.Blue
        Me.TeltanorLabel82.Size = New System.Drawing.Size(45, 13)
        Me.TeltanorLabel82.TabIndex = 174
        Me.TeltanorLabel82.Text = "Custom:"
        Me.TeltanorLabel82.WillDrawBorder = True
        '
        'qtbCustomEnd
        '
        Me.qtbCustomEnd.AllowNegativeNumbers = True
        Me.qtbCustomEnd.AssociateLabel = Nothing
        Me.qtbCustomEnd.AssociateLabelAutoSize = False
        Me.qtbCustomEnd.AssociateLabelHighlightOnFocus = True
        Me.qtbCustomEnd.AssociateLabelPadding = 5
        Me.qtbCustomEnd.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.LeftCenter
        Me.qtbCustomEnd.AssociateLabelText = "qtbDollarFrom<label>"
        Me.qtbCustomEnd.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtbCustomEnd.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtbCustomEnd.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.qtbCustomEnd.ChangeBackColorOnFocus = True
        Me.qtbCustomEnd.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.TELTANORMoney
        Me.qtbCustomEnd.Editable = True
        Me.qtbCustomEnd.EnforceLowerCase = False
        Me.qtbCustomEnd.EnforceNormalCase = False
        Me.qtbCustomEnd.EnforceUpperCase = False
        Me.qtbCustomEnd.HasAssociateLabel = False
        Me.qtbCustomEnd.Location = New System.Drawing.Point(151, 72)
        Me.qtbCustomEnd.MoneyPrecision = 2
        Me.qtbCustomEnd.Name = "qtbCustomEnd"
        Me.qtbCustomEnd.Size = New System.Drawing.Size(60, 20)
        Me.qtbCustomEnd.StripTabsAndNewlinesFromClipboardText = False
        Me.qtbCustomEnd.StripTabsFromClipboardText = True
        Me.qtbCustomEnd.TabIndex = 5
        Me.qtbCustomEnd.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ToolTip1.SetToolTip(Me.qtbCustomEnd, "Enter the from/to dollar range to qualify detail lines")
        '
        'qtbCustomStart
        '
        Me.qtbCustomStart.AllowNegativeNumbers = True
        Me.qtbCustomStart.AssociateLabel = Nothing
        Me.qtbCustomStart.AssociateLabelAutoSize = False
        Me.qtbCustomStart.AssociateLabelHighlightOnFocus = True
        Me.qtbCustomStart.AssociateLabelPadding = 5
        Me.qtbCustomStart.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.LeftCenter
        Me.qtbCustomStart.AssociateLabelText = "qtbDollarFrom<label>"
        Me.qtbCustomStart.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtbCustomStart.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtbCustomStart.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.qtbCustomStart.ChangeBackColorOnFocus = True
        Me.qtbCustomStart.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.TELTANORMoney
        Me.qtbCustomStart.Editable = True
        Me.qtbCustomStart.EnforceLowerCase = False
        Me.qtbCustomStart.EnforceNormalCase = False
        Me.qtbCustomStart.EnforceUpperCase = False
        Me.qtbCustomStart.HasAssociateLabel = False
        Me.qtbCustomStart.Location = New System.Drawing.Point(69, 72)
        Me.qtbCustomStart.MoneyPrecision = 2
        Me.qtbCustomStart.Name = "qtbCustomStart"
        Me.qtbCustomStart.Size = New System.Drawing.Size(60, 20)
        Me.qtbCustomStart.StripTabsAndNewlinesFromClipboardText = False
        Me.qtbCustomStart.StripTabsFromClipboardText = True
        Me.qtbCustomStart.TabIndex = 4
        Me.qtbCustomStart.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ToolTip1.SetToolTip(Me.qtbCustomStart, "Enter the from/to dollar range to qualify detail lines")
        '
        'TeltanorLabel79
        '
        Me.TeltanorLabel79.AutoSize = True
        Me.TeltanorLabel79.BorderColor = System.Drawing.Color.Blue
        Me.TeltanorLabel79.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.TeltanorLabel79.BorderWidth = 1.3!
        Me.TeltanorLabel79.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.TeltanorLabel79.Location = New System.Drawing.Point(135, 49)
        Me.TeltanorLabel79.Name = "TeltanorLabel79"
        Me.TeltanorLabel79.OnFocusForeColor = System.Drawing.Color.Blue
        Me.TeltanorLabel79.Size = New System.Drawing.Size(10, 13)
        Me.TeltanorLabel79.TabIndex = 171
        Me.TeltanorLabel79.Text = "-"
        Me.TeltanorLabel79.WillDrawBorder = True
        '
        'TeltanorLabel80
        '
        Me.TeltanorLabel80.AutoSize = True
        Me.TeltanorLabel80.BorderColor = System.Drawing.Color.Blue
        Me.TeltanorLabel80.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.TeltanorLabel80.BorderWidth = 1.3!
        Me.TeltanorLabel80.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.TeltanorLabel80.Location = New System.Drawing.Point(12, 49)
        Me.TeltanorLabel80.Name = "TeltanorLabel80"
        Me.TeltanorLabel80.OnFocusForeColor = System.Drawing.Color.Blue
        Me.TeltanorLabel80.Size = New System.Drawing.Size(51, 13)
        Me.TeltanorLabel80.TabIndex = 170
        Me.TeltanorLabel80.Text = "Expense:"
        Me.TeltanorLabel80.WillDrawBorder = True
        '
        'qtbExpEnd
        '
        Me.qtbExpEnd.AllowNegativeNumbers = True
        Me.qtbExpEnd.AssociateLabel = Nothing
        Me.qtbExpEnd.AssociateLabelAutoSize = False
        Me.qtbExpEnd.AssociateLabelHighlightOnFocus = True
        Me.qtbExpEnd.AssociateLabelPadding = 5
        Me.qtbExpEnd.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.LeftCenter
        Me.qtbExpEnd.AssociateLabelText = "qtbDollarFrom<label>"
        Me.qtbExpEnd.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtbExpEnd.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtbExpEnd.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.qtbExpEnd.ChangeBackColorOnFocus = True
        Me.qtbExpEnd.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.TELTANORMoney
        Me.qtbExpEnd.Editable = True
        Me.qtbExpEnd.EnforceLowerCase = False
        Me.qtbExpEnd.EnforceNormalCase = False
        Me.qtbExpEnd.EnforceUpperCase = False
        Me.qtbExpEnd.HasAssociateLabel = False
        Me.qtbExpEnd.Location = New System.Drawing.Point(151, 46)
        Me.qtbExpEnd.MoneyPrecision = 2
        Me.qtbExpEnd.Name = "qtbExpEnd"
        Me.qtbExpEnd.Size = New System.Drawing.Size(60, 20)
        Me.qtbExpEnd.StripTabsAndNewlinesFromClipboardText = False
        Me.qtbExpEnd.StripTabsFromClipboardText = True
        Me.qtbExpEnd.TabIndex = 3
        Me.qtbExpEnd.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ToolTip1.SetToolTip(Me.qtbExpEnd, "Enter the from/to dollar range to qualify detail lines")
        '
        'qtbExpStart
        '
        Me.qtbExpStart.AllowNegativeNumbers = True
        Me.qtbExpStart.AssociateLabel = Nothing
        Me.qtbExpStart.AssociateLabelAutoSize = False
        Me.qtbExpStart.AssociateLabelHighlightOnFocus = True
        Me.qtbExpStart.AssociateLabelPadding = 5
        Me.qtbExpStart.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.LeftCenter
        Me.qtbExpStart.AssociateLabelText = "qtbDollarFrom<label>"
        Me.qtbExpStart.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtbExpStart.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtbExpStart.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.qtbExpStart.ChangeBackColorOnFocus = True
        Me.qtbExpStart.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.TELTANORMoney
        Me.qtbExpStart.Editable = True
        Me.qtbExpStart.EnforceLowerCase = False
        Me.qtbExpStart.EnforceNormalCase = False
        Me.qtbExpStart.EnforceUpperCase = False
        Me.qtbExpStart.HasAssociateLabel = False
        Me.qtbExpStart.Location = New System.Drawing.Point(69, 46)
        Me.qtbExpStart.MoneyPrecision = 2
        Me.qtbExpStart.Name = "qtbExpStart"
        Me.qtbExpStart.Size = New System.Drawing.Size(60, 20)
        Me.qtbExpStart.StripTabsAndNewlinesFromClipboardText = False
        Me.qtbExpStart.StripTabsFromClipboardText = True
        Me.qtbExpStart.TabIndex = 2
        Me.qtbExpStart.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ToolTip1.SetToolTip(Me.qtbExpStart, "Enter the from/to dollar range to qualify detail lines")
        '
        'TeltanorLabel77
        '
        Me.TeltanorLabel77.AutoSize = True
        Me.TeltanorLabel77.BorderColor = System.Drawing.Color.Blue
        Me.TeltanorLabel77.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.TeltanorLabel77.BorderWidth = 1.3!
        Me.TeltanorLabel77.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.TeltanorLabel77.Location = New System.Drawing.Point(135, 23)
        Me.TeltanorLabel77.Name = "TeltanorLabel77"
        Me.TeltanorLabel77.OnFocusForeColor = System.Drawing.Color.Blue
        Me.TeltanorLabel77.Size = New System.Drawing.Size(10, 13)
        Me.TeltanorLabel77.TabIndex = 167
        Me.TeltanorLabel77.Text = "-"
        Me.TeltanorLabel77.WillDrawBorder = True
        '
        'TeltanorLabel76
        '
        Me.TeltanorLabel76.AutoSize = True
        Me.TeltanorLabel76.BorderColor = System.Drawing.Color.Blue
        Me.TeltanorLabel76.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.TeltanorLabel76.BorderWidth = 1.3!
        Me.TeltanorLabel76.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.TeltanorLabel76.Location = New System.Drawing.Point(18, 22)
        Me.TeltanorLabel76.Name = "TeltanorLabel76"
        Me.TeltanorLabel76.OnFocusForeColor = System.Drawing.Color.Blue
        Me.TeltanorLabel76.Size = New System.Drawing.Size(45, 13)
        Me.TeltanorLabel76.TabIndex = 166
        Me.TeltanorLabel76.Text = "Income:"
        Me.TeltanorLabel76.WillDrawBorder = True
        '
        'qtbRevEnd
        '
        Me.qtbRevEnd.AllowNegativeNumbers = True
        Me.qtbRevEnd.AssociateLabel = Nothing
        Me.qtbRevEnd.AssociateLabelAutoSize = False
        Me.qtbRevEnd.AssociateLabelHighlightOnFocus = True
        Me.qtbRevEnd.AssociateLabelPadding = 5
        Me.qtbRevEnd.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.LeftCenter
        Me.qtbRevEnd.AssociateLabelText = "qtbDollarFrom<label>"
        Me.qtbRevEnd.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtbRevEnd.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtbRevEnd.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.qtbRevEnd.ChangeBackColorOnFocus = True
        Me.qtbRevEnd.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.TELTANORMoney
        Me.qtbRevEnd.Editable = True
        Me.qtbRevEnd.EnforceLowerCase = False
        Me.qtbRevEnd.EnforceNormalCase = False
        Me.qtbRevEnd.EnforceUpperCase = False
        Me.qtbRevEnd.HasAssociateLabel = False
        Me.qtbRevEnd.Location = New System.Drawing.Point(151, 20)
        Me.qtbRevEnd.MoneyPrecision = 2
        Me.qtbRevEnd.Name = "qtbRevEnd"
        Me.qtbRevEnd.Size = New System.Drawing.Size(60, 20)
        Me.qtbRevEnd.StripTabsAndNewlinesFromClipboardText = False
        Me.qtbRevEnd.StripTabsFromClipboardText = True
        Me.qtbRevEnd.TabIndex = 1
        Me.qtbRevEnd.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ToolTip1.SetToolTip(Me.qtbRevEnd, "Enter the from/to dollar range to qualify detail lines")
        '
        'qtbRevStart
        '
        Me.qtbRevStart.AllowNegativeNumbers = True
        Me.qtbRevStart.AssociateLabel = Nothing
        Me.qtbRevStart.AssociateLabelAutoSize = False
        Me.qtbRevStart.AssociateLabelHighlightOnFocus = True
        Me.qtbRevStart.AssociateLabelPadding = 5
        Me.qtbRevStart.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.LeftCenter
        Me.qtbRevStart.AssociateLabelText = "qtbDollarFrom<label>"
        Me.qtbRevStart.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtbRevStart.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtbRevStart.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.qtbRevStart.ChangeBackColorOnFocus = True
        Me.qtbRevStart.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.TELTANORMoney
        Me.qtbRevStart.Editable = True
        Me.qtbRevStart.EnforceLowerCase = False
        Me.qtbRevStart.EnforceNormalCase = False
        Me.qtbRevStart.EnforceUpperCase = False
        Me.qtbRevStart.HasAssociateLabel = False
        Me.qtbRevStart.Location = New System.Drawing.Point(69, 20)
        Me.qtbRevStart.MoneyPrecision = 2
        Me.qtbRevStart.Name = "qtbRevStart"
        Me.qtbRevStart.Size = New System.Drawing.Size(60, 20)
        Me.qtbRevStart.StripTabsAndNewlinesFromClipboardText = False
        Me.qtbRevStart.StripTabsFromClipboardText = True
        Me.qtbRevStart.TabIndex = 0
        Me.qtbRevStart.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ToolTip1.SetToolTip(Me.qtbRevStart, "Enter the from/to dollar range to qualify detail lines")
        '
        'qtbFTETo
        '
        Me.qtbFTETo.AllowNegativeNumbers = False
        Me.qtbFTETo.AssociateLabel = Nothing
        Me.qtbFTETo.AssociateLabelAutoSize = False
        Me.qtbFTETo.AssociateLabelHighlightOnFocus = True
        Me.qtbFTETo.AssociateLabelPadding = 5
        Me.qtbFTETo.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.LeftCenter
        Me.qtbFTETo.AssociateLabelText = "qtbDollarTo<label>"
        Me.qtbFTETo.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtbFTETo.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtbFTETo.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.qtbFTETo.ChangeBackColorOnFocus = True
        Me.qtbFTETo.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.TELTANORMoney
        Me.qtbFTETo.Editable = True
        Me.qtbFTETo.EnforceLowerCase = False
        Me.qtbFTETo.EnforceNormalCase = False
        Me.qtbFTETo.EnforceUpperCase = False
        Me.qtbFTETo.HasAssociateLabel = False
        Me.qtbFTETo.Location = New System.Drawing.Point(589, 463)
        Me.qtbFTETo.MoneyPrecision = 4
        Me.qtbFTETo.Name = "qtbFTETo"
        Me.qtbFTETo.Size = New System.Drawing.Size(87, 20)
        Me.qtbFTETo.StripTabsAndNewlinesFromClipboardText = False
        Me.qtbFTETo.StripTabsFromClipboardText = True
        Me.qtbFTETo.TabIndex = 50
        Me.qtbFTETo.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ToolTip1.SetToolTip(Me.qtbFTETo, "Enter the from/to FTE range to qualify detail lines")
        '
        'qtbFTEFrom
        '
        Me.qtbFTEFrom.AllowNegativeNumbers = True
        Me.qtbFTEFrom.AssociateLabel = Nothing
        Me.qtbFTEFrom.AssociateLabelAutoSize = False
        Me.qtbFTEFrom.AssociateLabelHighlightOnFocus = True
        Me.qtbFTEFrom.AssociateLabelPadding = 5
        Me.qtbFTEFrom.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.LeftCenter
        Me.qtbFTEFrom.AssociateLabelText = "qtbDollarFrom<label>"
        Me.qtbFTEFrom.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtbFTEFrom.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtbFTEFrom.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.qtbFTEFrom.ChangeBackColorOnFocus = True
        Me.qtbFTEFrom.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.TELTANORMoney
        Me.qtbFTEFrom.Editable = True
        Me.qtbFTEFrom.EnforceLowerCase = False
        Me.qtbFTEFrom.EnforceNormalCase = False
        Me.qtbFTEFrom.EnforceUpperCase = False
        Me.qtbFTEFrom.HasAssociateLabel = False
        Me.qtbFTEFrom.Location = New System.Drawing.Point(496, 463)
        Me.qtbFTEFrom.MoneyPrecision = 4
        Me.qtbFTEFrom.Name = "qtbFTEFrom"
        Me.qtbFTEFrom.Size = New System.Drawing.Size(87, 20)
        Me.qtbFTEFrom.StripTabsAndNewlinesFromClipboardText = False
        Me.qtbFTEFrom.StripTabsFromClipboardText = True
        Me.qtbFTEFrom.TabIndex = 49
        Me.qtbFTEFrom.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ToolTip1.SetToolTip(Me.qtbFTEFrom, "Enter the from/to FTE range to qualify detail lines")
        '
        'TeltanorLabel14
        '
        Me.TeltanorLabel14.AutoSize = True
        Me.TeltanorLabel14.BorderColor = System.Drawing.Color.Blue
        Me.TeltanorLabel14.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.TeltanorLabel14.BorderWidth = 1.3!
        Me.TeltanorLabel14.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.TeltanorLabel14.Location = New System.Drawing.Point(550, 434)
        Me.TeltanorLabel14.Name = "TeltanorLabel14"
        Me.TeltanorLabel14.OnFocusForeColor = System.Drawing.Color.Blue
        Me.TeltanorLabel14.Size = New System.Drawing.Size(62, 13)
        Me.TeltanorLabel14.TabIndex = 224
        Me.TeltanorLabel14.Text = "FTE Range"
        Me.TeltanorLabel14.WillDrawBorder = True
        '
        'TeltanorLabel27
        '
        Me.TeltanorLabel27.AutoSize = True
        Me.TeltanorLabel27.BorderColor = System.Drawing.Color.Blue
        Me.TeltanorLabel27.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.TeltanorLabel27.BorderWidth = 1.3!
        Me.TeltanorLabel27.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.TeltanorLabel27.Location = New System.Drawing.Point(619, 447)
        Me.TeltanorLabel27.Name = "TeltanorLabel27"
        Me.TeltanorLabel27.OnFocusForeColor = System.Drawing.Color.Blue
        Me.TeltanorLabel27.Size = New System.Drawing.Size(20, 13)
        Me.TeltanorLabel27.TabIndex = 223
        Me.TeltanorLabel27.Text = "To"
        Me.TeltanorLabel27.WillDrawBorder = True
        '
        'TeltanorLabel28
        '
        Me.TeltanorLabel28.AutoSize = True
        Me.TeltanorLabel28.BorderColor = System.Drawing.Color.Blue
        Me.TeltanorLabel28.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.TeltanorLabel28.BorderWidth = 1.3!
        Me.TeltanorLabel28.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.TeltanorLabel28.Location = New System.Drawing.Point(524, 447)
        Me.TeltanorLabel28.Name = "TeltanorLabel28"
        Me.TeltanorLabel28.OnFocusForeColor = System.Drawing.Color.Blue
        Me.TeltanorLabel28.Size = New System.Drawing.Size(30, 13)
        Me.TeltanorLabel28.TabIndex = 222
        Me.TeltanorLabel28.Text = "From"
        Me.TeltanorLabel28.WillDrawBorder = True
        '
        'qcbFieldExc11
        '
        Me.qcbFieldExc11.AutoSize = True
        Me.qcbFieldExc11.Editable = True
        Me.qcbFieldExc11.Location = New System.Drawing.Point(12, 466)
        Me.qcbFieldExc11.Name = "qcbFieldExc11"
        Me.qcbFieldExc11.Size = New System.Drawing.Size(15, 14)
        Me.qcbFieldExc11.TabIndex = 218
        Me.ToolTip1.SetToolTip(Me.qcbFieldExc11, "Check this box to exclude the accounts that match this selection.")
        Me.qcbFieldExc11.UseVisualStyleBackColor = True
        '
        'qcbFieldExc10
        '
        Me.qcbFieldExc10.AutoSize = True
        Me.qcbFieldExc10.Editable = True
        Me.qcbFieldExc10.Location = New System.Drawing.Point(12, 438)
        Me.qcbFieldExc10.Name = "qcbFieldExc10"
        Me.qcbFieldExc10.Size = New System.Drawing.Size(15, 14)
        Me.qcbFieldExc10.TabIndex = 217
        Me.ToolTip1.SetToolTip(Me.qcbFieldExc10, "Check this box to exclude the accounts that match this selection.")
        Me.qcbFieldExc10.UseVisualStyleBackColor = True
        '
        'qcbFieldExc0
        '
        Me.qcbFieldExc0.AutoSize = True
        Me.qcbFieldExc0.Editable = True
        Me.qcbFieldExc0.Location = New System.Drawing.Point(12, 158)
        Me.qcbFieldExc0.Name = "qcbFieldExc0"
        Me.qcbFieldExc0.Size = New System.Drawing.Size(15, 14)
        Me.qcbFieldExc0.TabIndex = 206
        Me.ToolTip1.SetToolTip(Me.qcbFieldExc0, "Check this box to exclude the accounts that match this selection.")
        Me.qcbFieldExc0.UseVisualStyleBackColor = True
        '
        'qcbFieldExc9
        '
        Me.qcbFieldExc9.AutoSize = True
        Me.qcbFieldExc9.Editable = True
        Me.qcbFieldExc9.Location = New System.Drawing.Point(12, 410)
        Me.qcbFieldExc9.Name = "qcbFieldExc9"
        Me.qcbFieldExc9.Size = New System.Drawing.Size(15, 14)
        Me.qcbFieldExc9.TabIndex = 215
        Me.ToolTip1.SetToolTip(Me.qcbFieldExc9, "Check this box to exclude the accounts that match this selection.")
        Me.qcbFieldExc9.UseVisualStyleBackColor = True
        '
        'qcbFieldExc8
        '
        Me.qcbFieldExc8.AutoSize = True
        Me.qcbFieldExc8.Editable = True
        Me.qcbFieldExc8.Location = New System.Drawing.Point(12, 382)
        Me.qcbFieldExc8.Name = "qcbFieldExc8"
        Me.qcbFieldExc8.Size = New System.Drawing.Size(15, 14)
        Me.qcbFieldExc8.TabIndex = 214
        Me.ToolTip1.SetToolTip(Me.qcbFieldExc8, "Check this box to exclude the accounts that match this selection.")
        Me.qcbFieldExc8.UseVisualStyleBackColor = True
        '
        'qcbFieldExc7
        '
        Me.qcbFieldExc7.AutoSize = True
        Me.qcbFieldExc7.Editable = True
        Me.qcbFieldExc7.Location = New System.Drawing.Point(12, 354)
        Me.qcbFieldExc7.Name = "qcbFieldExc7"
        Me.qcbFieldExc7.Size = New System.Drawing.Size(15, 14)
        Me.qcbFieldExc7.TabIndex = 213
        Me.ToolTip1.SetToolTip(Me.qcbFieldExc7, "Check this box to exclude the accounts that match this selection.")
        Me.qcbFieldExc7.UseVisualStyleBackColor = True
        '
        'qcbFieldExc6
        '
        Me.qcbFieldExc6.AutoSize = True
        Me.qcbFieldExc6.Editable = True
        Me.qcbFieldExc6.Location = New System.Drawing.Point(12, 326)
        Me.qcbFieldExc6.Name = "qcbFieldExc6"
        Me.qcbFieldExc6.Size = New System.Drawing.Size(15, 14)
        Me.qcbFieldExc6.TabIndex = 212
        Me.ToolTip1.SetToolTip(Me.qcbFieldExc6, "Check this box to exclude the accounts that match this selection.")
        Me.qcbFieldExc6.UseVisualStyleBackColor = True
        '
        'qcbFieldExc5
        '
        Me.qcbFieldExc5.AutoSize = True
        Me.qcbFieldExc5.Editable = True
        Me.qcbFieldExc5.Location = New System.Drawing.Point(12, 298)
        Me.qcbFieldExc5.Name = "qcbFieldExc5"
        Me.qcbFieldExc5.Size = New System.Drawing.Size(15, 14)
        Me.qcbFieldExc5.TabIndex = 211
        Me.ToolTip1.SetToolTip(Me.qcbFieldExc5, "Check this box to exclude the accounts that match this selection.")
        Me.qcbFieldExc5.UseVisualStyleBackColor = True
        '
        'qcbFieldExc4
        '
        Me.qcbFieldExc4.AutoSize = True
        Me.qcbFieldExc4.Editable = True
        Me.qcbFieldExc4.Location = New System.Drawing.Point(12, 270)
        Me.qcbFieldExc4.Name = "qcbFieldExc4"
        Me.qcbFieldExc4.Size = New System.Drawing.Size(15, 14)
        Me.qcbFieldExc4.TabIndex = 210
        Me.ToolTip1.SetToolTip(Me.qcbFieldExc4, "Check this box to exclude the accounts that match this selection.")
        Me.qcbFieldExc4.UseVisualStyleBackColor = True
        '
        'qcbFieldExc3
        '
        Me.qcbFieldExc3.AutoSize = True
        Me.qcbFieldExc3.Editable = True
        Me.qcbFieldExc3.Location = New System.Drawing.Point(12, 242)
        Me.qcbFieldExc3.Name = "qcbFieldExc3"
        Me.qcbFieldExc3.Size = New System.Drawing.Size(15, 14)
        Me.qcbFieldExc3.TabIndex = 209
        Me.ToolTip1.SetToolTip(Me.qcbFieldExc3, "Check this box to exclude the accounts that match this selection.")
        Me.qcbFieldExc3.UseVisualStyleBackColor = True
        '
        'qcbFieldExc2
        '
        Me.qcbFieldExc2.AutoSize = True
        Me.qcbFieldExc2.Editable = True
        Me.qcbFieldExc2.Location = New System.Drawing.Point(12, 214)
        Me.qcbFieldExc2.Name = "qcbFieldExc2"
        Me.qcbFieldExc2.Size = New System.Drawing.Size(15, 14)
        Me.qcbFieldExc2.TabIndex = 208
        Me.ToolTip1.SetToolTip(Me.qcbFieldExc2, "Check this box to exclude the accounts that match this selection.")
        Me.qcbFieldExc2.UseVisualStyleBackColor = True
        '
        'qcbFieldExc1
        '
        Me.qcbFieldExc1.AutoSize = True
        Me.qcbFieldExc1.Editable = True
        Me.qcbFieldExc1.Location = New System.Drawing.Point(12, 186)
        Me.qcbFieldExc1.Name = "qcbFieldExc1"
        Me.qcbFieldExc1.Size = New System.Drawing.Size(15, 14)
        Me.qcbFieldExc1.TabIndex = 207
        Me.ToolTip1.SetToolTip(Me.qcbFieldExc1, "Check this box to exclude the accounts that match this selection.")
        Me.qcbFieldExc1.UseVisualStyleBackColor = True
        '
        'TeltanorLabel19
        '
        Me.TeltanorLabel19.AutoSize = True
        Me.TeltanorLabel19.BorderColor = System.Drawing.Color.Blue
        Me.TeltanorLabel19.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.TeltanorLabel19.BorderWidth = 1.3!
        Me.TeltanorLabel19.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.TeltanorLabel19.Location = New System.Drawing.Point(5, 139)
        Me.TeltanorLabel19.Name = "TeltanorLabel19"
        Me.TeltanorLabel19.OnFocusForeColor = System.Drawing.Color.Blue
        Me.TeltanorLabel19.Size = New System.Drawing.Size(31, 13)
        Me.TeltanorLabel19.TabIndex = 216
        Me.TeltanorLabel19.Text = "Exc?"
        Me.TeltanorLabel19.WillDrawBorder = True
        '
        'qcbField0
        '
        Me.qcbField0.AssociateLabel = Nothing
        Me.qcbField0.AssociateLabelAutoSize = True
        Me.qcbField0.AssociateLabelHighlightOnFocus = True
        Me.qcbField0.AssociateLabelPadding = 5
        Me.qcbField0.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.LeftCenter
        Me.qcbField0.AssociateLabelText = "qcbField0<label>"
        Me.qcbField0.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append
        Me.qcbField0.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.qcbField0.BackColor = System.Drawing.Color.White
        Me.qcbField0.BackColorOnUnEditable = System.Drawing.Color.LemonChiffon
        Me.qcbField0.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.qcbField0.Editable = True
        Me.qcbField0.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.qcbField0.FormattingEnabled = True
        Me.qcbField0.GrowOnGotFocus = False
        Me.qcbField0.GrowToFit = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORControlGrowToFitSpecs.None
        Me.qcbField0.HasAssociateLabel = False
        Me.qcbField0.IsMasterFile = False
        Me.qcbField0.Location = New System.Drawing.Point(33, 154)
        Me.qcbField0.MaxLength = 2
        Me.qcbField0.Name = "qcbField0"
        Me.qcbField0.Size = New System.Drawing.Size(115, 21)
        Me.qcbField0.TabIndex = 11
        Me.ToolTip1.SetToolTip(Me.qcbField0, "Select field name for range selection")
        '
        'qcbField11
        '
        Me.qcbField11.AssociateLabel = Nothing
        Me.qcbField11.AssociateLabelAutoSize = True
        Me.qcbField11.AssociateLabelHighlightOnFocus = True
        Me.qcbField11.AssociateLabelPadding = 5
        Me.qcbField11.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.LeftCenter
        Me.qcbField11.AssociateLabelText = "qcbField11<label>"
        Me.qcbField11.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append
        Me.qcbField11.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.qcbField11.BackColor = System.Drawing.Color.White
        Me.qcbField11.BackColorOnUnEditable = System.Drawing.Color.LemonChiffon
        Me.qcbField11.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.qcbField11.Editable = True
        Me.qcbField11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.qcbField11.FormattingEnabled = True
        Me.qcbField11.GrowOnGotFocus = False
        Me.qcbField11.GrowToFit = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORControlGrowToFitSpecs.None
        Me.qcbField11.HasAssociateLabel = False
        Me.qcbField11.IsMasterFile = False
        Me.qcbField11.Location = New System.Drawing.Point(33, 463)
        Me.qcbField11.MaxLength = 2
        Me.qcbField11.Name = "qcbField11"
        Me.qcbField11.Size = New System.Drawing.Size(115, 21)
        Me.qcbField11.TabIndex = 44
        Me.ToolTip1.SetToolTip(Me.qcbField11, "Select field name for range selection")
        '
        'qcbField10
        '
        Me.qcbField10.AssociateLabel = Nothing
        Me.qcbField10.AssociateLabelAutoSize = True
        Me.qcbField10.AssociateLabelHighlightOnFocus = True
        Me.qcbField10.AssociateLabelPadding = 5
        Me.qcbField10.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.LeftCenter
        Me.qcbField10.AssociateLabelText = "qcbField10<label>"
        Me.qcbField10.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append
        Me.qcbField10.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.qcbField10.BackColor = System.Drawing.Color.White
        Me.qcbField10.BackColorOnUnEditable = System.Drawing.Color.LemonChiffon
        Me.qcbField10.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.qcbField10.Editable = True
        Me.qcbField10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.qcbField10.FormattingEnabled = True
        Me.qcbField10.GrowOnGotFocus = False
        Me.qcbField10.GrowToFit = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORControlGrowToFitSpecs.None
        Me.qcbField10.HasAssociateLabel = False
        Me.qcbField10.IsMasterFile = False
        Me.qcbField10.Location = New System.Drawing.Point(33, 435)
        Me.qcbField10.MaxLength = 2
        Me.qcbField10.Name = "qcbField10"
        Me.qcbField10.Size = New System.Drawing.Size(115, 21)
        Me.qcbField10.TabIndex = 41
        Me.ToolTip1.SetToolTip(Me.qcbField10, "Select field name for range selection")
        '
        'qcbField9
        '
        Me.qcbField9.AssociateLabel = Nothing
        Me.qcbField9.AssociateLabelAutoSize = True
        Me.qcbField9.AssociateLabelHighlightOnFocus = True
        Me.qcbField9.AssociateLabelPadding = 5
        Me.qcbField9.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.LeftCenter
        Me.qcbField9.AssociateLabelText = "qcbField9<label>"
        Me.qcbField9.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append
        Me.qcbField9.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.qcbField9.BackColor = System.Drawing.Color.White
        Me.qcbField9.BackColorOnUnEditable = System.Drawing.Color.LemonChiffon
        Me.qcbField9.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.qcbField9.Editable = True
        Me.qcbField9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.qcbField9.FormattingEnabled = True
        Me.qcbField9.GrowOnGotFocus = False
        Me.qcbField9.GrowToFit = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORControlGrowToFitSpecs.None
        Me.qcbField9.HasAssociateLabel = False
        Me.qcbField9.IsMasterFile = False
        Me.qcbField9.Location = New System.Drawing.Point(33, 407)
        Me.qcbField9.MaxLength = 2
        Me.qcbField9.Name = "qcbField9"
        Me.qcbField9.Size = New System.Drawing.Size(115, 21)
        Me.qcbField9.TabIndex = 38
        Me.ToolTip1.SetToolTip(Me.qcbField9, "Select field name for range selection")
        '
        'qcbField8
        '
        Me.qcbField8.AssociateLabel = Nothing
        Me.qcbField8.AssociateLabelAutoSize = True
        Me.qcbField8.AssociateLabelHighlightOnFocus = True
        Me.qcbField8.AssociateLabelPadding = 5
        Me.qcbField8.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.LeftCenter
        Me.qcbField8.AssociateLabelText = "qcbField8<label>"
        Me.qcbField8.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append
        Me.qcbField8.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.qcbField8.BackColor = System.Drawing.Color.White
        Me.qcbField8.BackColorOnUnEditable = System.Drawing.Color.LemonChiffon
        Me.qcbField8.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.qcbField8.Editable = True
        Me.qcbField8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.qcbField8.FormattingEnabled = True
        Me.qcbField8.GrowOnGotFocus = False
        Me.qcbField8.GrowToFit = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORControlGrowToFitSpecs.None
        Me.qcbField8.HasAssociateLabel = False
        Me.qcbField8.IsMasterFile = False
        Me.qcbField8.Location = New System.Drawing.Point(33, 379)
        Me.qcbField8.MaxLength = 2
        Me.qcbField8.Name = "qcbField8"
        Me.qcbField8.Size = New System.Drawing.Size(115, 21)
        Me.qcbField8.TabIndex = 35
        Me.ToolTip1.SetToolTip(Me.qcbField8, "Select field name for range selection")
        '
        'qcbField7
        '
        Me.qcbField7.AssociateLabel = Nothing
        Me.qcbField7.AssociateLabelAutoSize = True
        Me.qcbField7.AssociateLabelHighlightOnFocus = True
        Me.qcbField7.AssociateLabelPadding = 5
        Me.qcbField7.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.LeftCenter
        Me.qcbField7.AssociateLabelText = "qcbField7<label>"
        Me.qcbField7.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append
        Me.qcbField7.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.qcbField7.BackColor = System.Drawing.Color.White
        Me.qcbField7.BackColorOnUnEditable = System.Drawing.Color.LemonChiffon
        Me.qcbField7.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.qcbField7.Editable = True
        Me.qcbField7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.qcbField7.FormattingEnabled = True
        Me.qcbField7.GrowOnGotFocus = False
        Me.qcbField7.GrowToFit = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORControlGrowToFitSpecs.None
        Me.qcbField7.HasAssociateLabel = False
        Me.qcbField7.IsMasterFile = False
        Me.qcbField7.Location = New System.Drawing.Point(33, 351)
        Me.qcbField7.MaxLength = 2
        Me.qcbField7.Name = "qcbField7"
        Me.qcbField7.Size = New System.Drawing.Size(115, 21)
        Me.qcbField7.TabIndex = 32
        Me.ToolTip1.SetToolTip(Me.qcbField7, "Select field name for range selection")
        '
        'qcbField6
        '
        Me.qcbField6.AssociateLabel = Nothing
        Me.qcbField6.AssociateLabelAutoSize = True
        Me.qcbField6.AssociateLabelHighlightOnFocus = True
        Me.qcbField6.AssociateLabelPadding = 5
        Me.qcbField6.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.LeftCenter
        Me.qcbField6.AssociateLabelText = "qcbField6<label>"
        Me.qcbField6.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append
        Me.qcbField6.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.qcbField6.BackColor = System.Drawing.Color.White
        Me.qcbField6.BackColorOnUnEditable = System.Drawing.Color.LemonChiffon
        Me.qcbField6.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.qcbField6.Editable = True
        Me.qcbField6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.qcbField6.FormattingEnabled = True
        Me.qcbField6.GrowOnGotFocus = False
        Me.qcbField6.GrowToFit = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORControlGrowToFitSpecs.None
        Me.qcbField6.HasAssociateLabel = False
        Me.qcbField6.IsMasterFile = False
        Me.qcbField6.Location = New System.Drawing.Point(33, 323)
        Me.qcbField6.MaxLength = 2
        Me.qcbField6.Name = "qcbField6"
        Me.qcbField6.Size = New System.Drawing.Size(115, 21)
        Me.qcbField6.TabIndex = 29
        Me.ToolTip1.SetToolTip(Me.qcbField6, "Select field name for range selection")
        '
        'qcbField5
        '
        Me.qcbField5.AssociateLabel = Nothing
        Me.qcbField5.AssociateLabelAutoSize = True
        Me.qcbField5.AssociateLabelHighlightOnFocus = True
        Me.qcbField5.AssociateLabelPadding = 5
        Me.qcbField5.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.LeftCenter
        Me.qcbField5.AssociateLabelText = "qcbField5<label>"
        Me.qcbField5.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append
        Me.qcbField5.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.qcbField5.BackColor = System.Drawing.Color.White
        Me.qcbField5.BackColorOnUnEditable = System.Drawing.Color.LemonChiffon
        Me.qcbField5.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.qcbField5.Editable = True
        Me.qcbField5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.qcbField5.FormattingEnabled = True
        Me.qcbField5.GrowOnGotFocus = False
        Me.qcbField5.GrowToFit = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORControlGrowToFitSpecs.None
        Me.qcbField5.HasAssociateLabel = False
        Me.qcbField5.IsMasterFile = False
        Me.qcbField5.Location = New System.Drawing.Point(33, 295)
        Me.qcbField5.MaxLength = 2
        Me.qcbField5.Name = "qcbField5"
        Me.qcbField5.Size = New System.Drawing.Size(115, 21)
        Me.qcbField5.TabIndex = 26
        Me.ToolTip1.SetToolTip(Me.qcbField5, "Select field name for range selection")
        '
        'qcbField4
        '
        Me.qcbField4.AssociateLabel = Nothing
        Me.qcbField4.AssociateLabelAutoSize = True
        Me.qcbField4.AssociateLabelHighlightOnFocus = True
        Me.qcbField4.AssociateLabelPadding = 5
        Me.qcbField4.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.LeftCenter
        Me.qcbField4.AssociateLabelText = "qcbField4<label>"
        Me.qcbField4.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append
        Me.qcbField4.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.qcbField4.BackColor = System.Drawing.Color.White
        Me.qcbField4.BackColorOnUnEditable = System.Drawing.Color.LemonChiffon
        Me.qcbField4.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.qcbField4.Editable = True
        Me.qcbField4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.qcbField4.FormattingEnabled = True
        Me.qcbField4.GrowOnGotFocus = False
        Me.qcbField4.GrowToFit = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORControlGrowToFitSpecs.None
        Me.qcbField4.HasAssociateLabel = False
        Me.qcbField4.IsMasterFile = False
        Me.qcbField4.Location = New System.Drawing.Point(33, 267)
        Me.qcbField4.MaxLength = 2
        Me.qcbField4.Name = "qcbField4"
        Me.qcbField4.Size = New System.Drawing.Size(115, 21)
        Me.qcbField4.TabIndex = 23
        Me.ToolTip1.SetToolTip(Me.qcbField4, "Select field name for range selection")
        '
        'qcbField3
        '
        Me.qcbField3.AssociateLabel = Nothing
        Me.qcbField3.AssociateLabelAutoSize = True
        Me.qcbField3.AssociateLabelHighlightOnFocus = True
        Me.qcbField3.AssociateLabelPadding = 5
        Me.qcbField3.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.LeftCenter
        Me.qcbField3.AssociateLabelText = "qcbField3<label>"
        Me.qcbField3.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append
        Me.qcbField3.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.qcbField3.BackColor = System.Drawing.Color.White
        Me.qcbField3.BackColorOnUnEditable = System.Drawing.Color.LemonChiffon
        Me.qcbField3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.qcbField3.Editable = True
        Me.qcbField3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.qcbField3.FormattingEnabled = True
        Me.qcbField3.GrowOnGotFocus = False
        Me.qcbField3.GrowToFit = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORControlGrowToFitSpecs.None
        Me.qcbField3.HasAssociateLabel = False
        Me.qcbField3.IsMasterFile = False
        Me.qcbField3.Location = New System.Drawing.Point(33, 239)
        Me.qcbField3.MaxLength = 2
        Me.qcbField3.Name = "qcbField3"
        Me.qcbField3.Size = New System.Drawing.Size(115, 21)
        Me.qcbField3.TabIndex = 20
        Me.ToolTip1.SetToolTip(Me.qcbField3, "Select field name for range selection")
        '
        'qcbField2
        '
        Me.qcbField2.AssociateLabel = Nothing
        Me.qcbField2.AssociateLabelAutoSize = True
        Me.qcbField2.AssociateLabelHighlightOnFocus = True
        Me.qcbField2.AssociateLabelPadding = 5
        Me.qcbField2.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.LeftCenter
        Me.qcbField2.AssociateLabelText = "qcbField2<label>"
        Me.qcbField2.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append
        Me.qcbField2.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.qcbField2.BackColor = System.Drawing.Color.White
        Me.qcbField2.BackColorOnUnEditable = System.Drawing.Color.LemonChiffon
        Me.qcbField2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.qcbField2.Editable = True
        Me.qcbField2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.qcbField2.FormattingEnabled = True
        Me.qcbField2.GrowOnGotFocus = False
        Me.qcbField2.GrowToFit = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORControlGrowToFitSpecs.None
        Me.qcbField2.HasAssociateLabel = False
        Me.qcbField2.IsMasterFile = False
        Me.qcbField2.Location = New System.Drawing.Point(33, 211)
        Me.qcbField2.MaxLength = 2
        Me.qcbField2.Name = "qcbField2"
        Me.qcbField2.Size = New System.Drawing.Size(115, 21)
        Me.qcbField2.TabIndex = 17
        Me.ToolTip1.SetToolTip(Me.qcbField2, "Select field name for range selection")
        '
        'qcbField1
        '
        Me.qcbField1.AssociateLabel = Nothing
        Me.qcbField1.AssociateLabelAutoSize = True
        Me.qcbField1.AssociateLabelHighlightOnFocus = True
        Me.qcbField1.AssociateLabelPadding = 5
    End Sub

End Class
