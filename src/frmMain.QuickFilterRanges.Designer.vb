Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
#Region "Windows Code"
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart3()

        Me.qcbField1.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.None
        Me.qcbField1.AssociateLabelText = "qcbField1<label>"
        Me.qcbField1.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append
        Me.qcbField1.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.qcbField1.BackColor = System.Drawing.Color.White
        Me.qcbField1.BackColorOnUnEditable = System.Drawing.Color.LemonChiffon
        Me.qcbField1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.qcbField1.Editable = True
        Me.qcbField1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.qcbField1.FormattingEnabled = True
        Me.qcbField1.GrowOnGotFocus = False
        Me.qcbField1.GrowToFit = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORControlGrowToFitSpecs.None
        Me.qcbField1.HasAssociateLabel = False
        Me.qcbField1.IsMasterFile = False
        Me.qcbField1.Location = New System.Drawing.Point(33, 183)
        Me.qcbField1.MaxLength = 2
        Me.qcbField1.Name = "qcbField1"
        Me.qcbField1.Size = New System.Drawing.Size(115, 21)
        Me.qcbField1.TabIndex = 14
        Me.ToolTip1.SetToolTip(Me.qcbField1, "Select field name for range selection")
        '
        'qtbDollarTo
        '
        Me.qtbDollarTo.AllowNegativeNumbers = True
        Me.qtbDollarTo.AssociateLabel = Nothing
        Me.qtbDollarTo.AssociateLabelAutoSize = False
        Me.qtbDollarTo.AssociateLabelHighlightOnFocus = True
        Me.qtbDollarTo.AssociateLabelPadding = 5
        Me.qtbDollarTo.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.None
        Me.qtbDollarTo.AssociateLabelText = "qtbDollarTo<label>"
        Me.qtbDollarTo.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtbDollarTo.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtbDollarTo.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.qtbDollarTo.ChangeBackColorOnFocus = True
        Me.qtbDollarTo.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.MoneyFormatAndLength
        Me.qtbDollarTo.Editable = True
        Me.qtbDollarTo.EnforceLowerCase = False
        Me.qtbDollarTo.EnforceNormalCase = False
        Me.qtbDollarTo.EnforceUpperCase = False
        Me.qtbDollarTo.HasAssociateLabel = False
        Me.qtbDollarTo.Location = New System.Drawing.Point(404, 463)
        Me.qtbDollarTo.MoneyPrecision = 2
        Me.qtbDollarTo.Name = "qtbDollarTo"
        Me.qtbDollarTo.Size = New System.Drawing.Size(87, 20)
        Me.qtbDollarTo.StripTabsAndNewlinesFromClipboardText = False
        Me.qtbDollarTo.StripTabsFromClipboardText = True
        Me.qtbDollarTo.TabIndex = 48
        Me.qtbDollarTo.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ToolTip1.SetToolTip(Me.qtbDollarTo, "Enter the from/to dollar range to qualify detail lines")
        '
        'qtbDollarFrom
        '
        Me.qtbDollarFrom.AllowNegativeNumbers = True
        Me.qtbDollarFrom.AssociateLabel = Nothing
        Me.qtbDollarFrom.AssociateLabelAutoSize = False
        Me.qtbDollarFrom.AssociateLabelHighlightOnFocus = True
        Me.qtbDollarFrom.AssociateLabelPadding = 5
        Me.qtbDollarFrom.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.None
        Me.qtbDollarFrom.AssociateLabelText = "qtbDollarFrom<label>"
        Me.qtbDollarFrom.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtbDollarFrom.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtbDollarFrom.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.qtbDollarFrom.ChangeBackColorOnFocus = True
        Me.qtbDollarFrom.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.MoneyFormatAndLength
        Me.qtbDollarFrom.Editable = True
        Me.qtbDollarFrom.EnforceLowerCase = False
        Me.qtbDollarFrom.EnforceNormalCase = False
        Me.qtbDollarFrom.EnforceUpperCase = False
        Me.qtbDollarFrom.HasAssociateLabel = False
        Me.qtbDollarFrom.Location = New System.Drawing.Point(311, 463)
        Me.qtbDollarFrom.MoneyPrecision = 2
        Me.qtbDollarFrom.Name = "qtbDollarFrom"
        Me.qtbDollarFrom.Size = New System.Drawing.Size(87, 20)
        Me.qtbDollarFrom.StripTabsAndNewlinesFromClipboardText = False
        Me.qtbDollarFrom.StripTabsFromClipboardText = True
        Me.qtbDollarFrom.TabIndex = 47
        Me.qtbDollarFrom.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ToolTip1.SetToolTip(Me.qtbDollarFrom, "Enter the from/to dollar range to qualify detail lines")
        '
        'qtbTo0
        '
        Me.qtbTo0.AllowNegativeNumbers = False
        Me.qtbTo0.AssociateLabel = Nothing
        Me.qtbTo0.AssociateLabelAutoSize = False
        Me.qtbTo0.AssociateLabelHighlightOnFocus = True
        Me.qtbTo0.AssociateLabelPadding = 5
        Me.qtbTo0.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.None
        Me.qtbTo0.AssociateLabelText = "qtbTo0<label>"
        Me.qtbTo0.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtbTo0.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtbTo0.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.qtbTo0.ChangeBackColorOnFocus = True
        Me.qtbTo0.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.Generic
        Me.qtbTo0.Editable = True
        Me.qtbTo0.EnforceLowerCase = False
        Me.qtbTo0.EnforceNormalCase = False
        Me.qtbTo0.EnforceUpperCase = False
        Me.qtbTo0.HasAssociateLabel = False
        Me.qtbTo0.Location = New System.Drawing.Point(221, 155)
        Me.qtbTo0.MaxLength = 2
        Me.qtbTo0.MoneyPrecision = 2
        Me.qtbTo0.Name = "qtbTo0"
        Me.qtbTo0.Size = New System.Drawing.Size(60, 20)
        Me.qtbTo0.StripTabsAndNewlinesFromClipboardText = False
        Me.qtbTo0.StripTabsFromClipboardText = True
        Me.qtbTo0.TabIndex = 13
        Me.ToolTip1.SetToolTip(Me.qtbTo0, "Enter the from/to range for the selected Field")
        '
        'qtbFrom0
        '
        Me.qtbFrom0.AllowNegativeNumbers = False
        Me.qtbFrom0.AssociateLabel = Nothing
        Me.qtbFrom0.AssociateLabelAutoSize = False
        Me.qtbFrom0.AssociateLabelHighlightOnFocus = True
        Me.qtbFrom0.AssociateLabelPadding = 5
        Me.qtbFrom0.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.None
        Me.qtbFrom0.AssociateLabelText = "qtbFrom0<label>"
        Me.qtbFrom0.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtbFrom0.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtbFrom0.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.qtbFrom0.ChangeBackColorOnFocus = True
        Me.qtbFrom0.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.Generic
        Me.qtbFrom0.Editable = True
        Me.qtbFrom0.EnforceLowerCase = False
        Me.qtbFrom0.EnforceNormalCase = False
        Me.qtbFrom0.EnforceUpperCase = False
        Me.qtbFrom0.HasAssociateLabel = False
        Me.qtbFrom0.Location = New System.Drawing.Point(154, 155)
        Me.qtbFrom0.MaxLength = 2
        Me.qtbFrom0.MoneyPrecision = 2
        Me.qtbFrom0.Name = "qtbFrom0"
        Me.qtbFrom0.Size = New System.Drawing.Size(60, 20)
        Me.qtbFrom0.StripTabsAndNewlinesFromClipboardText = False
        Me.qtbFrom0.StripTabsFromClipboardText = True
        Me.qtbFrom0.TabIndex = 12
        Me.ToolTip1.SetToolTip(Me.qtbFrom0, "Enter the from/to range for the selected Field")
        '
        'qtbTo11
        '
        Me.qtbTo11.AllowNegativeNumbers = False
        Me.qtbTo11.AssociateLabel = Nothing
        Me.qtbTo11.AssociateLabelAutoSize = False
        Me.qtbTo11.AssociateLabelHighlightOnFocus = True
        Me.qtbTo11.AssociateLabelPadding = 5
        Me.qtbTo11.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.None
        Me.qtbTo11.AssociateLabelText = "qtbTo11<label>"
        Me.qtbTo11.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtbTo11.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtbTo11.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.qtbTo11.ChangeBackColorOnFocus = True
        Me.qtbTo11.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.Generic
        Me.qtbTo11.Editable = True
        Me.qtbTo11.EnforceLowerCase = False
        Me.qtbTo11.EnforceNormalCase = False
        Me.qtbTo11.EnforceUpperCase = False
        Me.qtbTo11.HasAssociateLabel = False
        Me.qtbTo11.Location = New System.Drawing.Point(221, 463)
        Me.qtbTo11.MaxLength = 2
        Me.qtbTo11.MoneyPrecision = 2
        Me.qtbTo11.Name = "qtbTo11"
        Me.qtbTo11.Size = New System.Drawing.Size(60, 20)
        Me.qtbTo11.StripTabsAndNewlinesFromClipboardText = False
        Me.qtbTo11.StripTabsFromClipboardText = True
        Me.qtbTo11.TabIndex = 46
        Me.ToolTip1.SetToolTip(Me.qtbTo11, "Enter the from/to range for the selected Field")
        '
        'qtbTo10
        '
        Me.qtbTo10.AllowNegativeNumbers = False
        Me.qtbTo10.AssociateLabel = Nothing
        Me.qtbTo10.AssociateLabelAutoSize = False
        Me.qtbTo10.AssociateLabelHighlightOnFocus = True
        Me.qtbTo10.AssociateLabelPadding = 5
        Me.qtbTo10.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.None
        Me.qtbTo10.AssociateLabelText = "qtbTo10<label>"
        Me.qtbTo10.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtbTo10.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtbTo10.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.qtbTo10.ChangeBackColorOnFocus = True
        Me.qtbTo10.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.Generic
        Me.qtbTo10.Editable = True
        Me.qtbTo10.EnforceLowerCase = False
        Me.qtbTo10.EnforceNormalCase = False
        Me.qtbTo10.EnforceUpperCase = False
        Me.qtbTo10.HasAssociateLabel = False
        Me.qtbTo10.Location = New System.Drawing.Point(221, 435)
        Me.qtbTo10.MaxLength = 2
        Me.qtbTo10.MoneyPrecision = 2
        Me.qtbTo10.Name = "qtbTo10"
        Me.qtbTo10.Size = New System.Drawing.Size(60, 20)
        Me.qtbTo10.StripTabsAndNewlinesFromClipboardText = False
        Me.qtbTo10.StripTabsFromClipboardText = True
        Me.qtbTo10.TabIndex = 43
        Me.ToolTip1.SetToolTip(Me.qtbTo10, "Enter the from/to range for the selected Field")
        '
        'qtbTo9
        '
        Me.qtbTo9.AllowNegativeNumbers = False
        Me.qtbTo9.AssociateLabel = Nothing
        Me.qtbTo9.AssociateLabelAutoSize = False
        Me.qtbTo9.AssociateLabelHighlightOnFocus = True
        Me.qtbTo9.AssociateLabelPadding = 5
        Me.qtbTo9.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.None
        Me.qtbTo9.AssociateLabelText = "qtbTo9<label>"
        Me.qtbTo9.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtbTo9.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtbTo9.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.qtbTo9.ChangeBackColorOnFocus = True
        Me.qtbTo9.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.Generic
        Me.qtbTo9.Editable = True
        Me.qtbTo9.EnforceLowerCase = False
        Me.qtbTo9.EnforceNormalCase = False
        Me.qtbTo9.EnforceUpperCase = False
        Me.qtbTo9.HasAssociateLabel = False
        Me.qtbTo9.Location = New System.Drawing.Point(221, 407)
        Me.qtbTo9.MaxLength = 2
        Me.qtbTo9.MoneyPrecision = 2
        Me.qtbTo9.Name = "qtbTo9"
        Me.qtbTo9.Size = New System.Drawing.Size(60, 20)
        Me.qtbTo9.StripTabsAndNewlinesFromClipboardText = False
        Me.qtbTo9.StripTabsFromClipboardText = True
        Me.qtbTo9.TabIndex = 40
        Me.ToolTip1.SetToolTip(Me.qtbTo9, "Enter the from/to range for the selected Field")
        '
        'qtbTo8
        '
        Me.qtbTo8.AllowNegativeNumbers = False
        Me.qtbTo8.AssociateLabel = Nothing
        Me.qtbTo8.AssociateLabelAutoSize = False
        Me.qtbTo8.AssociateLabelHighlightOnFocus = True
        Me.qtbTo8.AssociateLabelPadding = 5
        Me.qtbTo8.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.None
        Me.qtbTo8.AssociateLabelText = "qtbTo8<label>"
        Me.qtbTo8.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtbTo8.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtbTo8.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.qtbTo8.ChangeBackColorOnFocus = True
        Me.qtbTo8.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.Generic
        Me.qtbTo8.Editable = True
        Me.qtbTo8.EnforceLowerCase = False
        Me.qtbTo8.EnforceNormalCase = False
        Me.qtbTo8.EnforceUpperCase = False
        Me.qtbTo8.HasAssociateLabel = False
        Me.qtbTo8.Location = New System.Drawing.Point(221, 379)
        Me.qtbTo8.MaxLength = 2
        Me.qtbTo8.MoneyPrecision = 2
        Me.qtbTo8.Name = "qtbTo8"
        Me.qtbTo8.Size = New System.Drawing.Size(60, 20)
        Me.qtbTo8.StripTabsAndNewlinesFromClipboardText = False
        Me.qtbTo8.StripTabsFromClipboardText = True
        Me.qtbTo8.TabIndex = 37
        Me.ToolTip1.SetToolTip(Me.qtbTo8, "Enter the from/to range for the selected Field")
        '
        'qtbTo7
        '
        Me.qtbTo7.AllowNegativeNumbers = False
        Me.qtbTo7.AssociateLabel = Nothing
        Me.qtbTo7.AssociateLabelAutoSize = False
        Me.qtbTo7.AssociateLabelHighlightOnFocus = True
        Me.qtbTo7.AssociateLabelPadding = 5
        Me.qtbTo7.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.None
        Me.qtbTo7.AssociateLabelText = "qtbTo7<label>"
        Me.qtbTo7.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtbTo7.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtbTo7.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.qtbTo7.ChangeBackColorOnFocus = True
        Me.qtbTo7.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.Generic
        Me.qtbTo7.Editable = True
        Me.qtbTo7.EnforceLowerCase = False
        Me.qtbTo7.EnforceNormalCase = False
        Me.qtbTo7.EnforceUpperCase = False
        Me.qtbTo7.HasAssociateLabel = False
        Me.qtbTo7.Location = New System.Drawing.Point(221, 351)
        Me.qtbTo7.MaxLength = 2
        Me.qtbTo7.MoneyPrecision = 2
        Me.qtbTo7.Name = "qtbTo7"
        Me.qtbTo7.Size = New System.Drawing.Size(60, 20)
        Me.qtbTo7.StripTabsAndNewlinesFromClipboardText = False
        Me.qtbTo7.StripTabsFromClipboardText = True
        Me.qtbTo7.TabIndex = 34
        Me.ToolTip1.SetToolTip(Me.qtbTo7, "Enter the from/to range for the selected Field")
        '
        'qtbTo6
        '
        Me.qtbTo6.AllowNegativeNumbers = False
        Me.qtbTo6.AssociateLabel = Nothing
        Me.qtbTo6.AssociateLabelAutoSize = False
        Me.qtbTo6.AssociateLabelHighlightOnFocus = True
        Me.qtbTo6.AssociateLabelPadding = 5
        Me.qtbTo6.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.None
        Me.qtbTo6.AssociateLabelText = "qtbTo6<label>"
        Me.qtbTo6.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtbTo6.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtbTo6.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.qtbTo6.ChangeBackColorOnFocus = True
        Me.qtbTo6.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.Generic
        Me.qtbTo6.Editable = True
        Me.qtbTo6.EnforceLowerCase = False
        Me.qtbTo6.EnforceNormalCase = False
        Me.qtbTo6.EnforceUpperCase = False
        Me.qtbTo6.HasAssociateLabel = False
        Me.qtbTo6.Location = New System.Drawing.Point(221, 323)
        Me.qtbTo6.MaxLength = 2
        Me.qtbTo6.MoneyPrecision = 2
        Me.qtbTo6.Name = "qtbTo6"
        Me.qtbTo6.Size = New System.Drawing.Size(60, 20)
        Me.qtbTo6.StripTabsAndNewlinesFromClipboardText = False
        Me.qtbTo6.StripTabsFromClipboardText = True
        Me.qtbTo6.TabIndex = 31
        Me.ToolTip1.SetToolTip(Me.qtbTo6, "Enter the from/to range for the selected Field")
        '
        'qtbTo5
        '
        Me.qtbTo5.AllowNegativeNumbers = False
        Me.qtbTo5.AssociateLabel = Nothing
        Me.qtbTo5.AssociateLabelAutoSize = False
        Me.qtbTo5.AssociateLabelHighlightOnFocus = True
        Me.qtbTo5.AssociateLabelPadding = 5
        Me.qtbTo5.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.None
        Me.qtbTo5.AssociateLabelText = "qtbTo5<label>"
        Me.qtbTo5.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtbTo5.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtbTo5.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.qtbTo5.ChangeBackColorOnFocus = True
        Me.qtbTo5.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.Generic
        Me.qtbTo5.Editable = True
        Me.qtbTo5.EnforceLowerCase = False
        Me.qtbTo5.EnforceNormalCase = False
        Me.qtbTo5.EnforceUpperCase = False
        Me.qtbTo5.HasAssociateLabel = False
        Me.qtbTo5.Location = New System.Drawing.Point(221, 295)
        Me.qtbTo5.MaxLength = 2
        Me.qtbTo5.MoneyPrecision = 2
        Me.qtbTo5.Name = "qtbTo5"
        Me.qtbTo5.Size = New System.Drawing.Size(60, 20)
        Me.qtbTo5.StripTabsAndNewlinesFromClipboardText = False
        Me.qtbTo5.StripTabsFromClipboardText = True
        Me.qtbTo5.TabIndex = 28
        Me.ToolTip1.SetToolTip(Me.qtbTo5, "Enter the from/to range for the selected Field")
        '
        'qtbTo4
        '
        Me.qtbTo4.AllowNegativeNumbers = False
        Me.qtbTo4.AssociateLabel = Nothing
        Me.qtbTo4.AssociateLabelAutoSize = False
        Me.qtbTo4.AssociateLabelHighlightOnFocus = True
        Me.qtbTo4.AssociateLabelPadding = 5
        Me.qtbTo4.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.None
        Me.qtbTo4.AssociateLabelText = "qtbTo4<label>"
        Me.qtbTo4.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtbTo4.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtbTo4.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.qtbTo4.ChangeBackColorOnFocus = True
        Me.qtbTo4.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.Generic
        Me.qtbTo4.Editable = True
        Me.qtbTo4.EnforceLowerCase = False
        Me.qtbTo4.EnforceNormalCase = False
        Me.qtbTo4.EnforceUpperCase = False
        Me.qtbTo4.HasAssociateLabel = False
        Me.qtbTo4.Location = New System.Drawing.Point(221, 267)
        Me.qtbTo4.MaxLength = 2
        Me.qtbTo4.MoneyPrecision = 2
        Me.qtbTo4.Name = "qtbTo4"
        Me.qtbTo4.Size = New System.Drawing.Size(60, 20)
        Me.qtbTo4.StripTabsAndNewlinesFromClipboardText = False
        Me.qtbTo4.StripTabsFromClipboardText = True
        Me.qtbTo4.TabIndex = 25
        Me.ToolTip1.SetToolTip(Me.qtbTo4, "Enter the from/to range for the selected Field")
        '
        'qtbTo3
        '
        Me.qtbTo3.AllowNegativeNumbers = False
        Me.qtbTo3.AssociateLabel = Nothing
        Me.qtbTo3.AssociateLabelAutoSize = False
        Me.qtbTo3.AssociateLabelHighlightOnFocus = True
        Me.qtbTo3.AssociateLabelPadding = 5
        Me.qtbTo3.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.None
        Me.qtbTo3.AssociateLabelText = "qtbTo3<label>"
        Me.qtbTo3.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtbTo3.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtbTo3.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.qtbTo3.ChangeBackColorOnFocus = True
        Me.qtbTo3.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.Generic
        Me.qtbTo3.Editable = True
        Me.qtbTo3.EnforceLowerCase = False
        Me.qtbTo3.EnforceNormalCase = False
        Me.qtbTo3.EnforceUpperCase = False
        Me.qtbTo3.HasAssociateLabel = False
        Me.qtbTo3.Location = New System.Drawing.Point(221, 239)
        Me.qtbTo3.MaxLength = 2
        Me.qtbTo3.MoneyPrecision = 2
        Me.qtbTo3.Name = "qtbTo3"
        Me.qtbTo3.Size = New System.Drawing.Size(60, 20)
        Me.qtbTo3.StripTabsAndNewlinesFromClipboardText = False
        Me.qtbTo3.StripTabsFromClipboardText = True
        Me.qtbTo3.TabIndex = 22
        Me.ToolTip1.SetToolTip(Me.qtbTo3, "Enter the from/to range for the selected Field")
        '
        'qtbTo2
        '
        Me.qtbTo2.AllowNegativeNumbers = False
        Me.qtbTo2.AssociateLabel = Nothing
        Me.qtbTo2.AssociateLabelAutoSize = False
        Me.qtbTo2.AssociateLabelHighlightOnFocus = True
        Me.qtbTo2.AssociateLabelPadding = 5
        Me.qtbTo2.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.None
        Me.qtbTo2.AssociateLabelText = "qtbTo2<label>"
        Me.qtbTo2.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtbTo2.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtbTo2.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.qtbTo2.ChangeBackColorOnFocus = True
        Me.qtbTo2.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.Generic
        Me.qtbTo2.Editable = True
        Me.qtbTo2.EnforceLowerCase = False
        Me.qtbTo2.EnforceNormalCase = False
        Me.qtbTo2.EnforceUpperCase = False
        Me.qtbTo2.HasAssociateLabel = False
        Me.qtbTo2.Location = New System.Drawing.Point(221, 211)
        Me.qtbTo2.MaxLength = 2
        Me.qtbTo2.MoneyPrecision = 2
        Me.qtbTo2.Name = "qtbTo2"
        Me.qtbTo2.Size = New System.Drawing.Size(60, 20)
        Me.qtbTo2.StripTabsAndNewlinesFromClipboardText = False
        Me.qtbTo2.StripTabsFromClipboardText = True
        Me.qtbTo2.TabIndex = 19
        Me.ToolTip1.SetToolTip(Me.qtbTo2, "Enter the from/to range for the selected Field")
        '
        'qtbTo1
        '
        Me.qtbTo1.AllowNegativeNumbers = False
        Me.qtbTo1.AssociateLabel = Nothing
        Me.qtbTo1.AssociateLabelAutoSize = False
        Me.qtbTo1.AssociateLabelHighlightOnFocus = True
        Me.qtbTo1.AssociateLabelPadding = 5
        Me.qtbTo1.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.None
        Me.qtbTo1.AssociateLabelText = "qtbTo1<label>"
        Me.qtbTo1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtbTo1.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtbTo1.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.qtbTo1.ChangeBackColorOnFocus = True
        Me.qtbTo1.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.Generic
        Me.qtbTo1.Editable = True
        Me.qtbTo1.EnforceLowerCase = False
        Me.qtbTo1.EnforceNormalCase = False
        Me.qtbTo1.EnforceUpperCase = False
        Me.qtbTo1.HasAssociateLabel = False
        Me.qtbTo1.Location = New System.Drawing.Point(221, 183)
        Me.qtbTo1.MaxLength = 2
        Me.qtbTo1.MoneyPrecision = 2
        Me.qtbTo1.Name = "qtbTo1"
        Me.qtbTo1.Size = New System.Drawing.Size(60, 20)
        Me.qtbTo1.StripTabsAndNewlinesFromClipboardText = False
        Me.qtbTo1.StripTabsFromClipboardText = True
        Me.qtbTo1.TabIndex = 16
        Me.ToolTip1.SetToolTip(Me.qtbTo1, "Enter the from/to range for the selected Field")
        '
        'qtbFrom11
        '
        Me.qtbFrom11.AllowNegativeNumbers = False
        Me.qtbFrom11.AssociateLabel = Nothing
        Me.qtbFrom11.AssociateLabelAutoSize = False
        Me.qtbFrom11.AssociateLabelHighlightOnFocus = True
        Me.qtbFrom11.AssociateLabelPadding = 5
        Me.qtbFrom11.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.None
        Me.qtbFrom11.AssociateLabelText = "qtbFrom11<label>"
        Me.qtbFrom11.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtbFrom11.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtbFrom11.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.qtbFrom11.ChangeBackColorOnFocus = True
        Me.qtbFrom11.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.Generic
        Me.qtbFrom11.Editable = True
        Me.qtbFrom11.EnforceLowerCase = False
        Me.qtbFrom11.EnforceNormalCase = False
        Me.qtbFrom11.EnforceUpperCase = False
        Me.qtbFrom11.HasAssociateLabel = False
        Me.qtbFrom11.Location = New System.Drawing.Point(154, 463)
        Me.qtbFrom11.MaxLength = 2
        Me.qtbFrom11.MoneyPrecision = 2
        Me.qtbFrom11.Name = "qtbFrom11"
        Me.qtbFrom11.Size = New System.Drawing.Size(60, 20)
        Me.qtbFrom11.StripTabsAndNewlinesFromClipboardText = False
        Me.qtbFrom11.StripTabsFromClipboardText = True
        Me.qtbFrom11.TabIndex = 45
        Me.ToolTip1.SetToolTip(Me.qtbFrom11, "Enter the from/to range for the selected Field")
        '
        'qtbFrom10
        '
        Me.qtbFrom10.AllowNegativeNumbers = False
        Me.qtbFrom10.AssociateLabel = Nothing
        Me.qtbFrom10.AssociateLabelAutoSize = False
        Me.qtbFrom10.AssociateLabelHighlightOnFocus = True
        Me.qtbFrom10.AssociateLabelPadding = 5
        Me.qtbFrom10.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.None
        Me.qtbFrom10.AssociateLabelText = "qtbFrom10<label>"
        Me.qtbFrom10.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtbFrom10.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtbFrom10.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.qtbFrom10.ChangeBackColorOnFocus = True
        Me.qtbFrom10.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.Generic
        Me.qtbFrom10.Editable = True
        Me.qtbFrom10.EnforceLowerCase = False
        Me.qtbFrom10.EnforceNormalCase = False
        Me.qtbFrom10.EnforceUpperCase = False
        Me.qtbFrom10.HasAssociateLabel = False
        Me.qtbFrom10.Location = New System.Drawing.Point(154, 435)
        Me.qtbFrom10.MaxLength = 2
        Me.qtbFrom10.MoneyPrecision = 2
        Me.qtbFrom10.Name = "qtbFrom10"
        Me.qtbFrom10.Size = New System.Drawing.Size(60, 20)
        Me.qtbFrom10.StripTabsAndNewlinesFromClipboardText = False
        Me.qtbFrom10.StripTabsFromClipboardText = True
        Me.qtbFrom10.TabIndex = 42
        Me.ToolTip1.SetToolTip(Me.qtbFrom10, "Enter the from/to range for the selected Field")
        '
        'qtbFrom9
        '
        Me.qtbFrom9.AllowNegativeNumbers = False
        Me.qtbFrom9.AssociateLabel = Nothing
        Me.qtbFrom9.AssociateLabelAutoSize = False
        Me.qtbFrom9.AssociateLabelHighlightOnFocus = True
        Me.qtbFrom9.AssociateLabelPadding = 5
        Me.qtbFrom9.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.None
        Me.qtbFrom9.AssociateLabelText = "qtbFrom9<label>"
        Me.qtbFrom9.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtbFrom9.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtbFrom9.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.qtbFrom9.ChangeBackColorOnFocus = True
        Me.qtbFrom9.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.Generic
        Me.qtbFrom9.Editable = True
        Me.qtbFrom9.EnforceLowerCase = False
        Me.qtbFrom9.EnforceNormalCase = False
        Me.qtbFrom9.EnforceUpperCase = False
        Me.qtbFrom9.HasAssociateLabel = False
        Me.qtbFrom9.Location = New System.Drawing.Point(154, 407)
        Me.qtbFrom9.MaxLength = 2
        Me.qtbFrom9.MoneyPrecision = 2
        Me.qtbFrom9.Name = "qtbFrom9"
        Me.qtbFrom9.Size = New System.Drawing.Size(60, 20)
        Me.qtbFrom9.StripTabsAndNewlinesFromClipboardText = False
        Me.qtbFrom9.StripTabsFromClipboardText = True
        Me.qtbFrom9.TabIndex = 39
        Me.ToolTip1.SetToolTip(Me.qtbFrom9, "Enter the from/to range for the selected Field")
        '
        'qtbFrom8
        '
        Me.qtbFrom8.AllowNegativeNumbers = False
        Me.qtbFrom8.AssociateLabel = Nothing
        Me.qtbFrom8.AssociateLabelAutoSize = False
        Me.qtbFrom8.AssociateLabelHighlightOnFocus = True
        Me.qtbFrom8.AssociateLabelPadding = 5
        Me.qtbFrom8.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.None
        Me.qtbFrom8.AssociateLabelText = "qtbFrom8<label>"
        Me.qtbFrom8.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtbFrom8.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtbFrom8.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.qtbFrom8.ChangeBackColorOnFocus = True
        Me.qtbFrom8.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.Generic
        Me.qtbFrom8.Editable = True
        Me.qtbFrom8.EnforceLowerCase = False
        Me.qtbFrom8.EnforceNormalCase = False
        Me.qtbFrom8.EnforceUpperCase = False
        Me.qtbFrom8.HasAssociateLabel = False
        Me.qtbFrom8.Location = New System.Drawing.Point(154, 379)
        Me.qtbFrom8.MaxLength = 2
        Me.qtbFrom8.MoneyPrecision = 2
        Me.qtbFrom8.Name = "qtbFrom8"
        Me.qtbFrom8.Size = New System.Drawing.Size(60, 20)
        Me.qtbFrom8.StripTabsAndNewlinesFromClipboardText = False
        Me.qtbFrom8.StripTabsFromClipboardText = True
        Me.qtbFrom8.TabIndex = 36
        Me.ToolTip1.SetToolTip(Me.qtbFrom8, "Enter the from/to range for the selected Field")
        '
        'qtbFrom7
        '
        Me.qtbFrom7.AllowNegativeNumbers = False
        Me.qtbFrom7.AssociateLabel = Nothing
        Me.qtbFrom7.AssociateLabelAutoSize = False
        Me.qtbFrom7.AssociateLabelHighlightOnFocus = True
        Me.qtbFrom7.AssociateLabelPadding = 5
        Me.qtbFrom7.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.None
        Me.qtbFrom7.AssociateLabelText = "qtbFrom7<label>"
        Me.qtbFrom7.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtbFrom7.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtbFrom7.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.qtbFrom7.ChangeBackColorOnFocus = True
        Me.qtbFrom7.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.Generic
        Me.qtbFrom7.Editable = True
        Me.qtbFrom7.EnforceLowerCase = False
        Me.qtbFrom7.EnforceNormalCase = False
        Me.qtbFrom7.EnforceUpperCase = False
        Me.qtbFrom7.HasAssociateLabel = False
        Me.qtbFrom7.Location = New System.Drawing.Point(154, 351)
        Me.qtbFrom7.MaxLength = 2
        Me.qtbFrom7.MoneyPrecision = 2
        Me.qtbFrom7.Name = "qtbFrom7"
        Me.qtbFrom7.Size = New System.Drawing.Size(60, 20)
        Me.qtbFrom7.StripTabsAndNewlinesFromClipboardText = False
        Me.qtbFrom7.StripTabsFromClipboardText = True
        Me.qtbFrom7.TabIndex = 33
        Me.ToolTip1.SetToolTip(Me.qtbFrom7, "Enter the from/to range for the selected Field")
        '
        'qtbFrom6
        '
        Me.qtbFrom6.AllowNegativeNumbers = False
        Me.qtbFrom6.AssociateLabel = Nothing
        Me.qtbFrom6.AssociateLabelAutoSize = False
        Me.qtbFrom6.AssociateLabelHighlightOnFocus = True
        Me.qtbFrom6.AssociateLabelPadding = 5
        Me.qtbFrom6.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.None
        Me.qtbFrom6.AssociateLabelText = "qtbFrom6<label>"
        Me.qtbFrom6.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtbFrom6.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtbFrom6.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.qtbFrom6.ChangeBackColorOnFocus = True
        Me.qtbFrom6.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.Generic
        Me.qtbFrom6.Editable = True
        Me.qtbFrom6.EnforceLowerCase = False
        Me.qtbFrom6.EnforceNormalCase = False
        Me.qtbFrom6.EnforceUpperCase = False
        Me.qtbFrom6.HasAssociateLabel = False
        Me.qtbFrom6.Location = New System.Drawing.Point(154, 323)
        Me.qtbFrom6.MaxLength = 2
        Me.qtbFrom6.MoneyPrecision = 2
        Me.qtbFrom6.Name = "qtbFrom6"
        Me.qtbFrom6.Size = New System.Drawing.Size(60, 20)
        Me.qtbFrom6.StripTabsAndNewlinesFromClipboardText = False
        Me.qtbFrom6.StripTabsFromClipboardText = True
        Me.qtbFrom6.TabIndex = 30
        Me.ToolTip1.SetToolTip(Me.qtbFrom6, "Enter the from/to range for the selected Field")
        '
        'qtbFrom5
        '
        Me.qtbFrom5.AllowNegativeNumbers = False
        Me.qtbFrom5.AssociateLabel = Nothing
        Me.qtbFrom5.AssociateLabelAutoSize = False
        Me.qtbFrom5.AssociateLabelHighlightOnFocus = True
        Me.qtbFrom5.AssociateLabelPadding = 5
        Me.qtbFrom5.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.None
        Me.qtbFrom5.AssociateLabelText = "qtbFrom5<label>"
        Me.qtbFrom5.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtbFrom5.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtbFrom5.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.qtbFrom5.ChangeBackColorOnFocus = True
        Me.qtbFrom5.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.Generic
        Me.qtbFrom5.Editable = True
        Me.qtbFrom5.EnforceLowerCase = False
        Me.qtbFrom5.EnforceNormalCase = False
        Me.qtbFrom5.EnforceUpperCase = False
        Me.qtbFrom5.HasAssociateLabel = False
        Me.qtbFrom5.Location = New System.Drawing.Point(154, 295)
        Me.qtbFrom5.MaxLength = 2
        Me.qtbFrom5.MoneyPrecision = 2
        Me.qtbFrom5.Name = "qtbFrom5"
        Me.qtbFrom5.Size = New System.Drawing.Size(60, 20)
        Me.qtbFrom5.StripTabsAndNewlinesFromClipboardText = False
        Me.qtbFrom5.StripTabsFromClipboardText = True
        Me.qtbFrom5.TabIndex = 27
        Me.ToolTip1.SetToolTip(Me.qtbFrom5, "Enter the from/to range for the selected Field")
        '
        'qtbFrom4
        '
        Me.qtbFrom4.AllowNegativeNumbers = False
        Me.qtbFrom4.AssociateLabel = Nothing
        Me.qtbFrom4.AssociateLabelAutoSize = False
        Me.qtbFrom4.AssociateLabelHighlightOnFocus = True
        Me.qtbFrom4.AssociateLabelPadding = 5
        Me.qtbFrom4.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.None
        Me.qtbFrom4.AssociateLabelText = "qtbFrom4<label>"
        Me.qtbFrom4.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtbFrom4.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtbFrom4.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.qtbFrom4.ChangeBackColorOnFocus = True
        Me.qtbFrom4.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.Generic
        Me.qtbFrom4.Editable = True
        Me.qtbFrom4.EnforceLowerCase = False
        Me.qtbFrom4.EnforceNormalCase = False
        Me.qtbFrom4.EnforceUpperCase = False
        Me.qtbFrom4.HasAssociateLabel = False
        Me.qtbFrom4.Location = New System.Drawing.Point(154, 267)
        Me.qtbFrom4.MaxLength = 2
        Me.qtbFrom4.MoneyPrecision = 2
        Me.qtbFrom4.Name = "qtbFrom4"
        Me.qtbFrom4.Size = New System.Drawing.Size(60, 20)
        Me.qtbFrom4.StripTabsAndNewlinesFromClipboardText = False
        Me.qtbFrom4.StripTabsFromClipboardText = True
        Me.qtbFrom4.TabIndex = 24
        Me.ToolTip1.SetToolTip(Me.qtbFrom4, "Enter the from/to range for the selected Field")
        '
        'qtbFrom3
        '
        Me.qtbFrom3.AllowNegativeNumbers = False
        Me.qtbFrom3.AssociateLabel = Nothing
        Me.qtbFrom3.AssociateLabelAutoSize = False
        Me.qtbFrom3.AssociateLabelHighlightOnFocus = True
        Me.qtbFrom3.AssociateLabelPadding = 5
        Me.qtbFrom3.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.None
        Me.qtbFrom3.AssociateLabelText = "qtbFrom3<label>"
        Me.qtbFrom3.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtbFrom3.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtbFrom3.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.qtbFrom3.ChangeBackColorOnFocus = True
        Me.qtbFrom3.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.Generic
        Me.qtbFrom3.Editable = True
        Me.qtbFrom3.EnforceLowerCase = False
        Me.qtbFrom3.EnforceNormalCase = False
        Me.qtbFrom3.EnforceUpperCase = False
        Me.qtbFrom3.HasAssociateLabel = False
        Me.qtbFrom3.Location = New System.Drawing.Point(154, 239)
        Me.qtbFrom3.MaxLength = 2
        Me.qtbFrom3.MoneyPrecision = 2
        Me.qtbFrom3.Name = "qtbFrom3"
        Me.qtbFrom3.Size = New System.Drawing.Size(60, 20)
        Me.qtbFrom3.StripTabsAndNewlinesFromClipboardText = False
        Me.qtbFrom3.StripTabsFromClipboardText = True
        Me.qtbFrom3.TabIndex = 21
        Me.ToolTip1.SetToolTip(Me.qtbFrom3, "Enter the from/to range for the selected Field")
        '
        'qtbFrom2
        '
        Me.qtbFrom2.AllowNegativeNumbers = False
        Me.qtbFrom2.AssociateLabel = Nothing
        Me.qtbFrom2.AssociateLabelAutoSize = False
        Me.qtbFrom2.AssociateLabelHighlightOnFocus = True
        Me.qtbFrom2.AssociateLabelPadding = 5
        Me.qtbFrom2.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.None
        Me.qtbFrom2.AssociateLabelText = "qtbFrom2<label>"
        Me.qtbFrom2.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtbFrom2.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtbFrom2.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.qtbFrom2.ChangeBackColorOnFocus = True
        Me.qtbFrom2.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.Generic
        Me.qtbFrom2.Editable = True
        Me.qtbFrom2.EnforceLowerCase = False
        Me.qtbFrom2.EnforceNormalCase = False
        Me.qtbFrom2.EnforceUpperCase = False
        Me.qtbFrom2.HasAssociateLabel = False
        Me.qtbFrom2.Location = New System.Drawing.Point(154, 211)
        Me.qtbFrom2.MaxLength = 2
        Me.qtbFrom2.MoneyPrecision = 2
        Me.qtbFrom2.Name = "qtbFrom2"
        Me.qtbFrom2.Size = New System.Drawing.Size(60, 20)
        Me.qtbFrom2.StripTabsAndNewlinesFromClipboardText = False
        Me.qtbFrom2.StripTabsFromClipboardText = True
        Me.qtbFrom2.TabIndex = 18
        Me.ToolTip1.SetToolTip(Me.qtbFrom2, "Enter the from/to range for the selected Field")
        '
        'qtbFrom1
        '
        Me.qtbFrom1.AllowNegativeNumbers = False
        Me.qtbFrom1.AssociateLabel = Nothing
        Me.qtbFrom1.AssociateLabelAutoSize = False
        Me.qtbFrom1.AssociateLabelHighlightOnFocus = True
        Me.qtbFrom1.AssociateLabelPadding = 5
        Me.qtbFrom1.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.None
        Me.qtbFrom1.AssociateLabelText = "qtbFrom1<label>"
        Me.qtbFrom1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtbFrom1.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtbFrom1.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.qtbFrom1.ChangeBackColorOnFocus = True
        Me.qtbFrom1.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.Generic
        Me.qtbFrom1.Editable = True
        Me.qtbFrom1.EnforceLowerCase = False
        Me.qtbFrom1.EnforceNormalCase = False
        Me.qtbFrom1.EnforceUpperCase = False
        Me.qtbFrom1.HasAssociateLabel = False
        Me.qtbFrom1.Location = New System.Drawing.Point(154, 183)
        Me.qtbFrom1.MaxLength = 2
        Me.qtbFrom1.MoneyPrecision = 2
        Me.qtbFrom1.Name = "qtbFrom1"
        Me.qtbFrom1.Size = New System.Drawing.Size(60, 20)
        Me.qtbFrom1.StripTabsAndNewlinesFromClipboardText = False
        Me.qtbFrom1.StripTabsFromClipboardText = True
        Me.qtbFrom1.TabIndex = 15
        Me.ToolTip1.SetToolTip(Me.qtbFrom1, "Enter the from/to range for the selected Field")
        '
        'TeltanorLabel16
        '
        Me.TeltanorLabel16.AutoSize = True
        Me.TeltanorLabel16.BorderColor = System.Drawing.Color.Blue
        Me.TeltanorLabel16.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.TeltanorLabel16.BorderWidth = 1.3!
        Me.TeltanorLabel16.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.TeltanorLabel16.Location = New System.Drawing.Point(359, 435)
        Me.TeltanorLabel16.Name = "TeltanorLabel16"
        Me.TeltanorLabel16.OnFocusForeColor = System.Drawing.Color.Blue
        Me.TeltanorLabel16.Size = New System.Drawing.Size(69, 13)
        Me.TeltanorLabel16.TabIndex = 166
        Me.TeltanorLabel16.Text = "Dollar Range"
        Me.TeltanorLabel16.WillDrawBorder = True
        '
        'TeltanorLabel17
        '
        Me.TeltanorLabel17.AutoSize = True
        Me.TeltanorLabel17.BorderColor = System.Drawing.Color.Blue
        Me.TeltanorLabel17.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.TeltanorLabel17.BorderWidth = 1.3!
        Me.TeltanorLabel17.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.TeltanorLabel17.Location = New System.Drawing.Point(434, 447)
        Me.TeltanorLabel17.Name = "TeltanorLabel17"
        Me.TeltanorLabel17.OnFocusForeColor = System.Drawing.Color.Blue
        Me.TeltanorLabel17.Size = New System.Drawing.Size(20, 13)
        Me.TeltanorLabel17.TabIndex = 165
        Me.TeltanorLabel17.Text = "To"
        Me.TeltanorLabel17.WillDrawBorder = True
        '
        'TeltanorLabel18
        '
        Me.TeltanorLabel18.AutoSize = True
        Me.TeltanorLabel18.BorderColor = System.Drawing.Color.Blue
        Me.TeltanorLabel18.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.TeltanorLabel18.BorderWidth = 1.3!
        Me.TeltanorLabel18.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.TeltanorLabel18.Location = New System.Drawing.Point(339, 447)
        Me.TeltanorLabel18.Name = "TeltanorLabel18"
        Me.TeltanorLabel18.OnFocusForeColor = System.Drawing.Color.Blue
        Me.TeltanorLabel18.Size = New System.Drawing.Size(30, 13)
        Me.TeltanorLabel18.TabIndex = 164
        Me.TeltanorLabel18.Text = "From"
        Me.TeltanorLabel18.WillDrawBorder = True
        '
        'TeltanorLabel6
        '
        Me.TeltanorLabel6.AutoSize = True
        Me.TeltanorLabel6.BorderColor = System.Drawing.Color.Blue
        Me.TeltanorLabel6.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.TeltanorLabel6.BorderWidth = 1.3!
        Me.TeltanorLabel6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.TeltanorLabel6.Location = New System.Drawing.Point(201, 132)
        Me.TeltanorLabel6.Name = "TeltanorLabel6"
        Me.TeltanorLabel6.OnFocusForeColor = System.Drawing.Color.Blue
        Me.TeltanorLabel6.Size = New System.Drawing.Size(39, 13)
        Me.TeltanorLabel6.TabIndex = 113
        Me.TeltanorLabel6.Text = "Range"
        Me.TeltanorLabel6.WillDrawBorder = True
        '
        'TeltanorLabel5
        '
        Me.TeltanorLabel5.AutoSize = True
        Me.TeltanorLabel5.BorderColor = System.Drawing.Color.Blue
        Me.TeltanorLabel5.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.TeltanorLabel5.BorderWidth = 1.3!
        Me.TeltanorLabel5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.TeltanorLabel5.Location = New System.Drawing.Point(242, 138)
        Me.TeltanorLabel5.Name = "TeltanorLabel5"
        Me.TeltanorLabel5.OnFocusForeColor = System.Drawing.Color.Blue
        Me.TeltanorLabel5.Size = New System.Drawing.Size(20, 13)
        Me.TeltanorLabel5.TabIndex = 112
        Me.TeltanorLabel5.Text = "To"
        Me.TeltanorLabel5.WillDrawBorder = True
        '
        'TeltanorLabel4
        '
        Me.TeltanorLabel4.AutoSize = True
        Me.TeltanorLabel4.BorderColor = System.Drawing.Color.Blue
        Me.TeltanorLabel4.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.TeltanorLabel4.BorderWidth = 1.3!
        Me.TeltanorLabel4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.TeltanorLabel4.Location = New System.Drawing.Point(171, 139)
        Me.TeltanorLabel4.Name = "TeltanorLabel4"
        Me.TeltanorLabel4.OnFocusForeColor = System.Drawing.Color.Blue
        Me.TeltanorLabel4.Size = New System.Drawing.Size(30, 13)
        Me.TeltanorLabel4.TabIndex = 111
        Me.TeltanorLabel4.Text = "From"
        Me.TeltanorLabel4.WillDrawBorder = True
        '
        'TeltanorLabel3
        '
        Me.TeltanorLabel3.AutoSize = True
        Me.TeltanorLabel3.BorderColor = System.Drawing.Color.Blue
        Me.TeltanorLabel3.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.TeltanorLabel3.BorderWidth = 1.3!
        Me.TeltanorLabel3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.TeltanorLabel3.Location = New System.Drawing.Point(71, 139)
        Me.TeltanorLabel3.Name = "TeltanorLabel3"
        Me.TeltanorLabel3.OnFocusForeColor = System.Drawing.Color.Blue
        Me.TeltanorLabel3.Size = New System.Drawing.Size(29, 13)
        Me.TeltanorLabel3.TabIndex = 110
        Me.TeltanorLabel3.Text = "Field"
        Me.TeltanorLabel3.WillDrawBorder = True
        '
        'TeltanorAccountClass0
        '
        Me.TeltanorAccountClass0.AcctTitle = "Fd Res Dis Desc Y Objt Func Goal Locn St1 St02"
        Me.TeltanorAccountClass0.AllowDropList = True
        Me.TeltanorAccountClass0.AllowLookUp = False
        Me.TeltanorAccountClass0.AllowPseudo = True
        Me.TeltanorAccountClass0.AllowQuestionMark = True
        Me.TeltanorAccountClass0.AllowQuestionMarksHistory = True
        Me.TeltanorAccountClass0.AssociateLabelAutoSize = False
        Me.TeltanorAccountClass0.AssociateLabelHighlightOnFocus = True
        Me.TeltanorAccountClass0.AssociateLabelPadding = 5
        Me.TeltanorAccountClass0.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Above
        Me.TeltanorAccountClass0.AssociateLabelText = "Fd Res Dis Desc Y Objt Func Goal Locn St1 St02"
        Me.TeltanorAccountClass0.BackColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TeltanorAccountClass0.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TeltanorAccountClass0.BackColorOnUnEditable = System.Drawing.Color.LemonChiffon
        Me.TeltanorAccountClass0.ChangeBackColorOnFocus = True
        Me.TeltanorAccountClass0.ClipText = "????????????????????????????????????"
        Me.TeltanorAccountClass0.DataName = "Account"
        Me.TeltanorAccountClass0.Editable = True
        Me.TeltanorAccountClass0.FldCount = 0
        Me.TeltanorAccountClass0.FldPresetAllFields = ""
        Me.TeltanorAccountClass0.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TeltanorAccountClass0.FormattedText = "??-???-???-????-?-????-????-????-????-???-????"
        Me.TeltanorAccountClass0.FormattingEnabled = True
        Me.TeltanorAccountClass0.GrowOnGotFocus = False
        Me.TeltanorAccountClass0.GrowToFit = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORControlGrowToFitSpecs.None
        Me.TeltanorAccountClass0.HasAssociateLabel = True
        Me.TeltanorAccountClass0.HeaderToolTip = "([Shift]+F1 for Help)"
        Me.TeltanorAccountClass0.IsMasterFile = False
        Me.TeltanorAccountClass0.Location = New System.Drawing.Point(324, 153)
        Me.TeltanorAccountClass0.Name = "TeltanorAccountClass0"
        Me.TeltanorAccountClass0.PromptChar = Global.Microsoft.VisualBasic.ChrW(95)
        Me.TeltanorAccountClass0.PseudoMode = False
        Me.TeltanorAccountClass0.SelLength = 0
        Me.TeltanorAccountClass0.SelStart = 0
        Me.TeltanorAccountClass0.Size = New System.Drawing.Size(400, 22)
        Me.TeltanorAccountClass0.TabIndex = 1
        Me.TeltanorAccountClass0.Text = "??-???-???-????-?-????-????-????-????-???-????"
        Me.ToolTip1.SetToolTip(Me.TeltanorAccountClass0, "Enter masked account(s) used to seach for detail lines - [Shift+F1] for Help")
        '
        'TeltanorAccountClass1
        '
        Me.TeltanorAccountClass1.AcctTitle = ""
        Me.TeltanorAccountClass1.AllowDropList = True
        Me.TeltanorAccountClass1.AllowLookUp = False
        Me.TeltanorAccountClass1.AllowPseudo = True
        Me.TeltanorAccountClass1.AllowQuestionMark = True
        Me.TeltanorAccountClass1.AllowQuestionMarksHistory = True

    End Sub
#End Region
End Class
