Partial Public Class frmMain
  Inherits System.Windows.Forms.Form
  Implements TELTANORSystem.TELTANORNetBase.ITerminator

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart4()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMain))
        Me.TeltanorAccountClass1.AssociateLabelAutoSize = False
        Me.TeltanorAccountClass1.AssociateLabelHighlightOnFocus = True
        Me.TeltanorAccountClass1.AssociateLabelPadding = 5
        Me.TeltanorAccountClass1.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.AboveLeft
        Me.TeltanorAccountClass1.AssociateLabelText = ""
        Me.TeltanorAccountClass1.BackColor = System.Drawing.Color.White
        Me.TeltanorAccountClass1.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TeltanorAccountClass1.BackColorOnUnEditable = System.Drawing.Color.LemonChiffon
        Me.TeltanorAccountClass1.ChangeBackColorOnFocus = True
        Me.TeltanorAccountClass1.ClipText = ""
        Me.TeltanorAccountClass1.DataName = "Account"
        Me.TeltanorAccountClass1.Editable = True
        Me.TeltanorAccountClass1.FldCount = 0
        Me.TeltanorAccountClass1.FldPresetAllFields = ""
        Me.TeltanorAccountClass1.Font = New System.Drawing.Font("Courier New", 8.25!)
        Me.TeltanorAccountClass1.FormattedText = ""
        Me.TeltanorAccountClass1.FormattingEnabled = True
        Me.TeltanorAccountClass1.GrowOnGotFocus = False
        Me.TeltanorAccountClass1.GrowToFit = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORControlGrowToFitSpecs.NoGrow
        Me.TeltanorAccountClass1.HasAssociateLabel = False
        Me.TeltanorAccountClass1.HeaderToolTip = "([Shift]+F1 for Help)"
        Me.TeltanorAccountClass1.IsMasterFile = False
        Me.TeltanorAccountClass1.Location = New System.Drawing.Point(324, 181)
        Me.TeltanorAccountClass1.Name = "TeltanorAccountClass1"
        Me.TeltanorAccountClass1.PromptChar = Global.Microsoft.VisualBasic.ChrW(95)
        Me.TeltanorAccountClass1.PseudoMode = False
        Me.TeltanorAccountClass1.SelLength = 0
        Me.TeltanorAccountClass1.SelStart = 0
        Me.TeltanorAccountClass1.Size = New System.Drawing.Size(400, 22)
        Me.TeltanorAccountClass1.TabIndex = 2
        Me.ToolTip1.SetToolTip(Me.TeltanorAccountClass1, "Enter masked account(s) used to seach for detail lines - [Shift+F1] for Help")
        'TeltanorAccountClass2
        Me.TeltanorAccountClass2.AcctTitle = ""
        Me.TeltanorAccountClass2.AllowDropList = True
        Me.TeltanorAccountClass2.AllowLookUp = False
        Me.TeltanorAccountClass2.AllowPseudo = True
        Me.TeltanorAccountClass2.AllowQuestionMark = True
        Me.TeltanorAccountClass2.AllowQuestionMarksHistory = True
        Me.TeltanorAccountClass2.AssociateLabelAutoSize = False
        Me.TeltanorAccountClass2.AssociateLabelHighlightOnFocus = True
        Me.TeltanorAccountClass2.AssociateLabelPadding = 5
        Me.TeltanorAccountClass2.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.AboveLeft
        Me.TeltanorAccountClass2.AssociateLabelText = ""
        Me.TeltanorAccountClass2.BackColor = System.Drawing.Color.White
        Me.TeltanorAccountClass2.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TeltanorAccountClass2.BackColorOnUnEditable = System.Drawing.Color.LemonChiffon
        Me.TeltanorAccountClass2.ChangeBackColorOnFocus = True
        Me.TeltanorAccountClass2.ClipText = ""
        Me.TeltanorAccountClass2.DataName = "Account"
        Me.TeltanorAccountClass2.Editable = True
        Me.TeltanorAccountClass2.FldCount = 0
        Me.TeltanorAccountClass2.FldPresetAllFields = ""
        Me.TeltanorAccountClass2.Font = New System.Drawing.Font("Courier New", 8.25!)
        Me.TeltanorAccountClass2.FormattedText = ""
        Me.TeltanorAccountClass2.FormattingEnabled = True
        Me.TeltanorAccountClass2.GrowOnGotFocus = False
        Me.TeltanorAccountClass2.GrowToFit = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORControlGrowToFitSpecs.NoGrow
        Me.TeltanorAccountClass2.HasAssociateLabel = False
        Me.TeltanorAccountClass2.HeaderToolTip = "([Shift]+F1 for Help)"
        Me.TeltanorAccountClass2.IsMasterFile = False
        Me.TeltanorAccountClass2.Location = New System.Drawing.Point(324, 209)
        Me.TeltanorAccountClass2.Name = "TeltanorAccountClass2"
        Me.TeltanorAccountClass2.PromptChar = Global.Microsoft.VisualBasic.ChrW(95)
        Me.TeltanorAccountClass2.PseudoMode = False
        Me.TeltanorAccountClass2.SelLength = 0
        Me.TeltanorAccountClass2.SelStart = 0
        Me.TeltanorAccountClass2.Size = New System.Drawing.Size(400, 22)
        Me.TeltanorAccountClass2.TabIndex = 3
        Me.ToolTip1.SetToolTip(Me.TeltanorAccountClass2, "Enter masked account(s) used to seach for detail lines - [Shift+F1] for Help")
        'TeltanorAccountClass3
        Me.TeltanorAccountClass3.AcctTitle = ""
        Me.TeltanorAccountClass3.AllowDropList = True
        Me.TeltanorAccountClass3.AllowLookUp = False
        Me.TeltanorAccountClass3.AllowPseudo = True
        Me.TeltanorAccountClass3.AllowQuestionMark = True
        Me.TeltanorAccountClass3.AllowQuestionMarksHistory = True
        Me.TeltanorAccountClass3.AssociateLabelAutoSize = False
        Me.TeltanorAccountClass3.AssociateLabelHighlightOnFocus = True
        Me.TeltanorAccountClass3.AssociateLabelPadding = 5
        Me.TeltanorAccountClass3.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.AboveLeft
        Me.TeltanorAccountClass3.AssociateLabelText = ""
        Me.TeltanorAccountClass3.BackColor = System.Drawing.Color.White
        Me.TeltanorAccountClass3.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TeltanorAccountClass3.BackColorOnUnEditable = System.Drawing.Color.LemonChiffon
        Me.TeltanorAccountClass3.ChangeBackColorOnFocus = True
        Me.TeltanorAccountClass3.ClipText = ""
        Me.TeltanorAccountClass3.DataName = "Account"
        Me.TeltanorAccountClass3.Editable = True
        Me.TeltanorAccountClass3.FldCount = 0
        Me.TeltanorAccountClass3.FldPresetAllFields = ""
        Me.TeltanorAccountClass3.Font = New System.Drawing.Font("Courier New", 8.25!)
        Me.TeltanorAccountClass3.FormattedText = ""
        Me.TeltanorAccountClass3.FormattingEnabled = True
        Me.TeltanorAccountClass3.GrowOnGotFocus = False
        Me.TeltanorAccountClass3.GrowToFit = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORControlGrowToFitSpecs.NoGrow
        Me.TeltanorAccountClass3.HasAssociateLabel = False
        Me.TeltanorAccountClass3.HeaderToolTip = "([Shift]+F1 for Help)"
        Me.TeltanorAccountClass3.IsMasterFile = False
        Me.TeltanorAccountClass3.Location = New System.Drawing.Point(324, 237)
        Me.TeltanorAccountClass3.Name = "TeltanorAccountClass3"
        Me.TeltanorAccountClass3.PromptChar = Global.Microsoft.VisualBasic.ChrW(95)
        Me.TeltanorAccountClass3.PseudoMode = False
        Me.TeltanorAccountClass3.SelLength = 0
        Me.TeltanorAccountClass3.SelStart = 0
        Me.TeltanorAccountClass3.Size = New System.Drawing.Size(400, 22)
        Me.TeltanorAccountClass3.TabIndex = 4
        Me.ToolTip1.SetToolTip(Me.TeltanorAccountClass3, "Enter masked account(s) used to seach for detail lines - [Shift+F1] for Help")
        'TeltanorAccountClass4
        Me.TeltanorAccountClass4.AcctTitle = ""
        Me.TeltanorAccountClass4.AllowDropList = True
        Me.TeltanorAccountClass4.AllowLookUp = False
        Me.TeltanorAccountClass4.AllowPseudo = True
        Me.TeltanorAccountClass4.AllowQuestionMark = True
        Me.TeltanorAccountClass4.AllowQuestionMarksHistory = True
        Me.TeltanorAccountClass4.AssociateLabelAutoSize = False
        Me.TeltanorAccountClass4.AssociateLabelHighlightOnFocus = True
        Me.TeltanorAccountClass4.AssociateLabelPadding = 5
        Me.TeltanorAccountClass4.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.AboveLeft
        Me.TeltanorAccountClass4.AssociateLabelText = ""
        Me.TeltanorAccountClass4.BackColor = System.Drawing.Color.White
        Me.TeltanorAccountClass4.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TeltanorAccountClass4.BackColorOnUnEditable = System.Drawing.Color.LemonChiffon
        Me.TeltanorAccountClass4.ChangeBackColorOnFocus = True
        Me.TeltanorAccountClass4.ClipText = ""
        Me.TeltanorAccountClass4.DataName = "Account"
        Me.TeltanorAccountClass4.Editable = True
        Me.TeltanorAccountClass4.FldCount = 0
        Me.TeltanorAccountClass4.FldPresetAllFields = ""
        Me.TeltanorAccountClass4.Font = New System.Drawing.Font("Courier New", 8.25!)
        Me.TeltanorAccountClass4.FormattedText = ""
        Me.TeltanorAccountClass4.FormattingEnabled = True
        Me.TeltanorAccountClass4.GrowOnGotFocus = False
        Me.TeltanorAccountClass4.GrowToFit = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORControlGrowToFitSpecs.NoGrow
        Me.TeltanorAccountClass4.HasAssociateLabel = False
        Me.TeltanorAccountClass4.HeaderToolTip = "([Shift]+F1 for Help)"
        Me.TeltanorAccountClass4.IsMasterFile = False
        Me.TeltanorAccountClass4.Location = New System.Drawing.Point(324, 265)
        Me.TeltanorAccountClass4.Name = "TeltanorAccountClass4"
        Me.TeltanorAccountClass4.PromptChar = Global.Microsoft.VisualBasic.ChrW(95)
        Me.TeltanorAccountClass4.PseudoMode = False
        Me.TeltanorAccountClass4.SelLength = 0
        Me.TeltanorAccountClass4.SelStart = 0
        Me.TeltanorAccountClass4.Size = New System.Drawing.Size(400, 22)
        Me.TeltanorAccountClass4.TabIndex = 5
        Me.ToolTip1.SetToolTip(Me.TeltanorAccountClass4, "Enter masked account(s) used to seach for detail lines - [Shift+F1] for Help")
        'TeltanorAccountClass5
        Me.TeltanorAccountClass5.AcctTitle = ""
        Me.TeltanorAccountClass5.AllowDropList = True
        Me.TeltanorAccountClass5.AllowLookUp = False
        Me.TeltanorAccountClass5.AllowPseudo = True
        Me.TeltanorAccountClass5.AllowQuestionMark = True
        Me.TeltanorAccountClass5.AllowQuestionMarksHistory = True
        Me.TeltanorAccountClass5.AssociateLabelAutoSize = False
        Me.TeltanorAccountClass5.AssociateLabelHighlightOnFocus = True
        Me.TeltanorAccountClass5.AssociateLabelPadding = 5
        Me.TeltanorAccountClass5.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.AboveLeft
        Me.TeltanorAccountClass5.AssociateLabelText = ""
        Me.TeltanorAccountClass5.BackColor = System.Drawing.Color.White
        Me.TeltanorAccountClass5.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TeltanorAccountClass5.BackColorOnUnEditable = System.Drawing.Color.LemonChiffon
        Me.TeltanorAccountClass5.ChangeBackColorOnFocus = True
        Me.TeltanorAccountClass5.ClipText = ""
        Me.TeltanorAccountClass5.DataName = "Account"
        Me.TeltanorAccountClass5.Editable = True
        Me.TeltanorAccountClass5.FldCount = 0
        Me.TeltanorAccountClass5.FldPresetAllFields = ""
        Me.TeltanorAccountClass5.Font = New System.Drawing.Font("Courier New", 8.25!)
        Me.TeltanorAccountClass5.FormattedText = ""
        Me.TeltanorAccountClass5.FormattingEnabled = True
        Me.TeltanorAccountClass5.GrowOnGotFocus = False
        Me.TeltanorAccountClass5.GrowToFit = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORControlGrowToFitSpecs.NoGrow
        Me.TeltanorAccountClass5.HasAssociateLabel = False
        Me.TeltanorAccountClass5.HeaderToolTip = "([Shift]+F1 for Help)"
        Me.TeltanorAccountClass5.IsMasterFile = False
        Me.TeltanorAccountClass5.Location = New System.Drawing.Point(324, 293)
        Me.TeltanorAccountClass5.Name = "TeltanorAccountClass5"
        Me.TeltanorAccountClass5.PromptChar = Global.Microsoft.VisualBasic.ChrW(95)
        Me.TeltanorAccountClass5.PseudoMode = False
        Me.TeltanorAccountClass5.SelLength = 0
        Me.TeltanorAccountClass5.SelStart = 0
        Me.TeltanorAccountClass5.Size = New System.Drawing.Size(400, 22)
        Me.TeltanorAccountClass5.TabIndex = 6
        Me.ToolTip1.SetToolTip(Me.TeltanorAccountClass5, "Enter masked account(s) used to seach for detail lines - [Shift+F1] for Help")
        'TeltanorAccountClass6
        Me.TeltanorAccountClass6.AcctTitle = ""
        Me.TeltanorAccountClass6.AllowDropList = True
        Me.TeltanorAccountClass6.AllowLookUp = False
        Me.TeltanorAccountClass6.AllowPseudo = True
        Me.TeltanorAccountClass6.AllowQuestionMark = True
        Me.TeltanorAccountClass6.AllowQuestionMarksHistory = True
        Me.TeltanorAccountClass6.AssociateLabelAutoSize = False
        Me.TeltanorAccountClass6.AssociateLabelHighlightOnFocus = True
        Me.TeltanorAccountClass6.AssociateLabelPadding = 5
        Me.TeltanorAccountClass6.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.AboveLeft
        Me.TeltanorAccountClass6.AssociateLabelText = ""
        Me.TeltanorAccountClass6.BackColor = System.Drawing.Color.White
        Me.TeltanorAccountClass6.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TeltanorAccountClass6.BackColorOnUnEditable = System.Drawing.Color.LemonChiffon
        Me.TeltanorAccountClass6.ChangeBackColorOnFocus = True
        Me.TeltanorAccountClass6.ClipText = ""
        Me.TeltanorAccountClass6.DataName = "Account"
        Me.TeltanorAccountClass6.Editable = True
        Me.TeltanorAccountClass6.FldCount = 0
        Me.TeltanorAccountClass6.FldPresetAllFields = ""
        Me.TeltanorAccountClass6.Font = New System.Drawing.Font("Courier New", 8.25!)
        Me.TeltanorAccountClass6.FormattedText = ""
        Me.TeltanorAccountClass6.FormattingEnabled = True
        Me.TeltanorAccountClass6.GrowOnGotFocus = False
        Me.TeltanorAccountClass6.GrowToFit = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORControlGrowToFitSpecs.NoGrow
        Me.TeltanorAccountClass6.HasAssociateLabel = False
        Me.TeltanorAccountClass6.HeaderToolTip = "([Shift]+F1 for Help)"
        Me.TeltanorAccountClass6.IsMasterFile = False
        Me.TeltanorAccountClass6.Location = New System.Drawing.Point(323, 321)
        Me.TeltanorAccountClass6.Name = "TeltanorAccountClass6"
        Me.TeltanorAccountClass6.PromptChar = Global.Microsoft.VisualBasic.ChrW(95)
        Me.TeltanorAccountClass6.PseudoMode = False
        Me.TeltanorAccountClass6.SelLength = 0
        Me.TeltanorAccountClass6.SelStart = 0
        Me.TeltanorAccountClass6.Size = New System.Drawing.Size(400, 22)
        Me.TeltanorAccountClass6.TabIndex = 7
        Me.ToolTip1.SetToolTip(Me.TeltanorAccountClass6, "Enter masked account(s) used to seach for detail lines - [Shift+F1] for Help")
        'TeltanorAccountClass7
        Me.TeltanorAccountClass7.AcctTitle = ""
        Me.TeltanorAccountClass7.AllowDropList = True
        Me.TeltanorAccountClass7.AllowLookUp = False
        Me.TeltanorAccountClass7.AllowPseudo = True
        Me.TeltanorAccountClass7.AllowQuestionMark = True
        Me.TeltanorAccountClass7.AllowQuestionMarksHistory = True
        Me.TeltanorAccountClass7.AssociateLabelAutoSize = False
        Me.TeltanorAccountClass7.AssociateLabelHighlightOnFocus = True
        Me.TeltanorAccountClass7.AssociateLabelPadding = 5
        Me.TeltanorAccountClass7.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.AboveLeft
        Me.TeltanorAccountClass7.AssociateLabelText = ""
        Me.TeltanorAccountClass7.BackColor = System.Drawing.Color.White
        Me.TeltanorAccountClass7.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TeltanorAccountClass7.BackColorOnUnEditable = System.Drawing.Color.LemonChiffon
        Me.TeltanorAccountClass7.ChangeBackColorOnFocus = True
        Me.TeltanorAccountClass7.ClipText = ""
        Me.TeltanorAccountClass7.DataName = "Account"
        Me.TeltanorAccountClass7.Editable = True
        Me.TeltanorAccountClass7.FldCount = 0
        Me.TeltanorAccountClass7.FldPresetAllFields = ""
        Me.TeltanorAccountClass7.Font = New System.Drawing.Font("Courier New", 8.25!)
        Me.TeltanorAccountClass7.FormattedText = ""
        Me.TeltanorAccountClass7.FormattingEnabled = True
        Me.TeltanorAccountClass7.GrowOnGotFocus = False
        Me.TeltanorAccountClass7.GrowToFit = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORControlGrowToFitSpecs.NoGrow
        Me.TeltanorAccountClass7.HasAssociateLabel = False
        Me.TeltanorAccountClass7.HeaderToolTip = "([Shift]+F1 for Help)"
        Me.TeltanorAccountClass7.IsMasterFile = False
        Me.TeltanorAccountClass7.Location = New System.Drawing.Point(323, 349)
        Me.TeltanorAccountClass7.Name = "TeltanorAccountClass7"
        Me.TeltanorAccountClass7.PromptChar = Global.Microsoft.VisualBasic.ChrW(95)
        Me.TeltanorAccountClass7.PseudoMode = False
        Me.TeltanorAccountClass7.SelLength = 0
        Me.TeltanorAccountClass7.SelStart = 0
        Me.TeltanorAccountClass7.Size = New System.Drawing.Size(400, 22)
        Me.TeltanorAccountClass7.TabIndex = 8
        Me.ToolTip1.SetToolTip(Me.TeltanorAccountClass7, "Enter masked account(s) used to seach for detail lines - [Shift+F1] for Help")
        'TeltanorAccountClass8
        Me.TeltanorAccountClass8.AcctTitle = ""
        Me.TeltanorAccountClass8.AllowDropList = True
        Me.TeltanorAccountClass8.AllowLookUp = False
        Me.TeltanorAccountClass8.AllowPseudo = True
        Me.TeltanorAccountClass8.AllowQuestionMark = True
        Me.TeltanorAccountClass8.AllowQuestionMarksHistory = True
        Me.TeltanorAccountClass8.AssociateLabelAutoSize = False
        Me.TeltanorAccountClass8.AssociateLabelHighlightOnFocus = True
        Me.TeltanorAccountClass8.AssociateLabelPadding = 5
        Me.TeltanorAccountClass8.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.AboveLeft
        Me.TeltanorAccountClass8.AssociateLabelText = ""
        Me.TeltanorAccountClass8.BackColor = System.Drawing.Color.White
        Me.TeltanorAccountClass8.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TeltanorAccountClass8.BackColorOnUnEditable = System.Drawing.Color.LemonChiffon
        Me.TeltanorAccountClass8.ChangeBackColorOnFocus = True
        Me.TeltanorAccountClass8.ClipText = ""
        Me.TeltanorAccountClass8.DataName = "Account"
        Me.TeltanorAccountClass8.Editable = True
        Me.TeltanorAccountClass8.FldCount = 0
        Me.TeltanorAccountClass8.FldPresetAllFields = ""
        Me.TeltanorAccountClass8.Font = New System.Drawing.Font("Courier New", 8.25!)
        Me.TeltanorAccountClass8.FormattedText = ""
        Me.TeltanorAccountClass8.FormattingEnabled = True
        Me.TeltanorAccountClass8.GrowOnGotFocus = False
        Me.TeltanorAccountClass8.GrowToFit = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORControlGrowToFitSpecs.NoGrow
        Me.TeltanorAccountClass8.HasAssociateLabel = False
        Me.TeltanorAccountClass8.HeaderToolTip = "([Shift]+F1 for Help)"
        Me.TeltanorAccountClass8.IsMasterFile = False
        Me.TeltanorAccountClass8.Location = New System.Drawing.Point(324, 377)
        Me.TeltanorAccountClass8.Name = "TeltanorAccountClass8"
        Me.TeltanorAccountClass8.PromptChar = Global.Microsoft.VisualBasic.ChrW(95)
        Me.TeltanorAccountClass8.PseudoMode = False
        Me.TeltanorAccountClass8.SelLength = 0
        Me.TeltanorAccountClass8.SelStart = 0
        Me.TeltanorAccountClass8.Size = New System.Drawing.Size(400, 22)
        Me.TeltanorAccountClass8.TabIndex = 9
        Me.ToolTip1.SetToolTip(Me.TeltanorAccountClass8, "Enter masked account(s) used to seach for detail lines - [Shift+F1] for Help")
        'qcbExtAcct0
        Me.qcbExtAcct0.AutoSize = True
        Me.qcbExtAcct0.Editable = True
        Me.qcbExtAcct0.Location = New System.Drawing.Point(303, 157)
        Me.qcbExtAcct0.Name = "qcbExtAcct0"
        Me.qcbExtAcct0.Size = New System.Drawing.Size(15, 14)
        Me.qcbExtAcct0.TabIndex = 7
        Me.ToolTip1.SetToolTip(Me.qcbExtAcct0, "Check this box to exclude the accounts that match this selection.")
        Me.qcbExtAcct0.UseVisualStyleBackColor = True
        'qcbExtAcct9
        Me.qcbExtAcct9.AutoSize = True
        Me.qcbExtAcct9.Editable = True
        Me.qcbExtAcct9.Location = New System.Drawing.Point(303, 409)
        Me.qcbExtAcct9.Name = "qcbExtAcct9"
        Me.qcbExtAcct9.Size = New System.Drawing.Size(15, 14)
        Me.qcbExtAcct9.TabIndex = 34
        Me.ToolTip1.SetToolTip(Me.qcbExtAcct9, "Check this box to exclude the accounts that match this selection.")
        Me.qcbExtAcct9.UseVisualStyleBackColor = True
        'qcbExtAcct8
        Me.qcbExtAcct8.AutoSize = True
        Me.qcbExtAcct8.Editable = True
        Me.qcbExtAcct8.Location = New System.Drawing.Point(303, 381)
        Me.qcbExtAcct8.Name = "qcbExtAcct8"
        Me.qcbExtAcct8.Size = New System.Drawing.Size(15, 14)
        Me.qcbExtAcct8.TabIndex = 31
        Me.ToolTip1.SetToolTip(Me.qcbExtAcct8, "Check this box to exclude the accounts that match this selection.")
        Me.qcbExtAcct8.UseVisualStyleBackColor = True
        'qcbExtAcct7
        Me.qcbExtAcct7.AutoSize = True
        Me.qcbExtAcct7.Editable = True
        Me.qcbExtAcct7.Location = New System.Drawing.Point(302, 353)
        Me.qcbExtAcct7.Name = "qcbExtAcct7"
        Me.qcbExtAcct7.Size = New System.Drawing.Size(15, 14)
        Me.qcbExtAcct7.TabIndex = 28
        Me.ToolTip1.SetToolTip(Me.qcbExtAcct7, "Check this box to exclude the accounts that match this selection.")
        Me.qcbExtAcct7.UseVisualStyleBackColor = True
        'qcbExtAcct6
        Me.qcbExtAcct6.AutoSize = True
        Me.qcbExtAcct6.Editable = True
        Me.qcbExtAcct6.Location = New System.Drawing.Point(302, 325)
        Me.qcbExtAcct6.Name = "qcbExtAcct6"
        Me.qcbExtAcct6.Size = New System.Drawing.Size(15, 14)
        Me.qcbExtAcct6.TabIndex = 25
        Me.ToolTip1.SetToolTip(Me.qcbExtAcct6, "Check this box to exclude the accounts that match this selection.")
        Me.qcbExtAcct6.UseVisualStyleBackColor = True
        'qcbExtAcct5
        Me.qcbExtAcct5.AutoSize = True
        Me.qcbExtAcct5.Editable = True
        Me.qcbExtAcct5.Location = New System.Drawing.Point(303, 297)
        Me.qcbExtAcct5.Name = "qcbExtAcct5"
        Me.qcbExtAcct5.Size = New System.Drawing.Size(15, 14)
        Me.qcbExtAcct5.TabIndex = 22
        Me.ToolTip1.SetToolTip(Me.qcbExtAcct5, "Check this box to exclude the accounts that match this selection.")
        Me.qcbExtAcct5.UseVisualStyleBackColor = True
        'qcbExtAcct4
        Me.qcbExtAcct4.AutoSize = True
        Me.qcbExtAcct4.Editable = True
        Me.qcbExtAcct4.Location = New System.Drawing.Point(303, 269)
        Me.qcbExtAcct4.Name = "qcbExtAcct4"
        Me.qcbExtAcct4.Size = New System.Drawing.Size(15, 14)
        Me.qcbExtAcct4.TabIndex = 19
        Me.ToolTip1.SetToolTip(Me.qcbExtAcct4, "Check this box to exclude the accounts that match this selection.")
        Me.qcbExtAcct4.UseVisualStyleBackColor = True
        'qcbExtAcct3
        Me.qcbExtAcct3.AutoSize = True
        Me.qcbExtAcct3.Editable = True
        Me.qcbExtAcct3.Location = New System.Drawing.Point(303, 241)
        Me.qcbExtAcct3.Name = "qcbExtAcct3"
        Me.qcbExtAcct3.Size = New System.Drawing.Size(15, 14)
        Me.qcbExtAcct3.TabIndex = 16
        Me.ToolTip1.SetToolTip(Me.qcbExtAcct3, "Check this box to exclude the accounts that match this selection.")
        Me.qcbExtAcct3.UseVisualStyleBackColor = True
        'qcbExtAcct2
        Me.qcbExtAcct2.AutoSize = True
        Me.qcbExtAcct2.Editable = True
        Me.qcbExtAcct2.Location = New System.Drawing.Point(303, 213)
        Me.qcbExtAcct2.Name = "qcbExtAcct2"
        Me.qcbExtAcct2.Size = New System.Drawing.Size(15, 14)
        Me.qcbExtAcct2.TabIndex = 13
        Me.ToolTip1.SetToolTip(Me.qcbExtAcct2, "Check this box to exclude the accounts that match this selection.")
        Me.qcbExtAcct2.UseVisualStyleBackColor = True
        'qcbExtAcct1
        Me.qcbExtAcct1.AutoSize = True
        Me.qcbExtAcct1.Editable = True
        Me.qcbExtAcct1.Location = New System.Drawing.Point(303, 185)
        Me.qcbExtAcct1.Name = "qcbExtAcct1"
        Me.qcbExtAcct1.Size = New System.Drawing.Size(15, 14)
        Me.qcbExtAcct1.TabIndex = 10
        Me.ToolTip1.SetToolTip(Me.qcbExtAcct1, "Check this box to exclude the accounts that match this selection.")
        Me.qcbExtAcct1.UseVisualStyleBackColor = True
        'GBQuick
        Me.GBQuick.Controls.Add(Me.qcbOneLocked)
        Me.GBQuick.Controls.Add(Me.TeltanorLabel24)
        Me.GBQuick.Controls.Add(Me.TeltanorLabel23)
        Me.GBQuick.Controls.Add(Me.qtbDetailDesc)
        Me.GBQuick.Controls.Add(Me.rbAmtsReplaced)
        Me.GBQuick.Controls.Add(Me.rbAmtsAdded)
        Me.GBQuick.Controls.Add(Me.TeltanorLabel1)
        Me.GBQuick.Controls.Add(Me.qcbMaxLines)
        Me.GBQuick.Location = New System.Drawing.Point(6, 5)
        Me.GBQuick.Name = "GBQuick"
        Me.GBQuick.Size = New System.Drawing.Size(363, 119)
        Me.GBQuick.TabIndex = 3
        Me.GBQuick.TabStop = False
        Me.GBQuick.Text = "Quick Entry Settings and Defaults"
        'qcbOneLocked
        Me.qcbOneLocked.AutoSize = True
        Me.qcbOneLocked.Editable = True
        Me.qcbOneLocked.Location = New System.Drawing.Point(8, 94)
        Me.qcbOneLocked.Name = "qcbOneLocked"
        Me.qcbOneLocked.Size = New System.Drawing.Size(284, 17)
        Me.qcbOneLocked.TabIndex = 16
        Me.qcbOneLocked.Text = "Only show accounts with at least one locked detail line"
        Me.ToolTip1.SetToolTip(Me.qcbOneLocked, "Only show account lines that have one or more locked detail lines.")
        Me.qcbOneLocked.UseVisualStyleBackColor = True
        'TeltanorLabel24
        Me.TeltanorLabel24.AutoSize = True
        Me.TeltanorLabel24.BorderColor = System.Drawing.Color.Blue
        Me.TeltanorLabel24.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.TeltanorLabel24.BorderWidth = 1.3!
        Me.TeltanorLabel24.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TeltanorLabel24.Location = New System.Drawing.Point(35, 40)
        Me.TeltanorLabel24.Name = "TeltanorLabel24"
        Me.TeltanorLabel24.OnFocusForeColor = System.Drawing.Color.Blue
        Me.TeltanorLabel24.Size = New System.Drawing.Size(91, 13)
        Me.TeltanorLabel24.TabIndex = 15
        Me.TeltanorLabel24.Text = "Detail description:"
        Me.TeltanorLabel24.WillDrawBorder = True
        'TeltanorLabel23
        Me.TeltanorLabel23.AutoSize = True
        Me.TeltanorLabel23.BorderColor = System.Drawing.Color.Blue
        Me.TeltanorLabel23.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.TeltanorLabel23.BorderWidth = 1.0!
        Me.TeltanorLabel23.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TeltanorLabel23.Location = New System.Drawing.Point(73, 63)
        Me.TeltanorLabel23.Name = "TeltanorLabel23"
        Me.TeltanorLabel23.OnFocusForeColor = System.Drawing.Color.Blue
        Me.TeltanorLabel23.Size = New System.Drawing.Size(285, 26)
        Me.TeltanorLabel23.TabIndex = 14
        Me.TeltanorLabel23.Text = "Max accts to return (Lower #=faster)  If a specific acct isn't" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "extracted, adjust thi" & _
    "s max # higher or enter field/acct filters."
        Me.ToolTip1.SetToolTip(Me.TeltanorLabel23, resources.GetString("TeltanorLabel23.ToolTip"))
        Me.TeltanorLabel23.WillDrawBorder = True
        'qtbDetailDesc
        Me.qtbDetailDesc.AllowNegativeNumbers = False
        Me.qtbDetailDesc.AssociateLabel = Nothing
        Me.qtbDetailDesc.AssociateLabelAutoSize = True
        Me.qtbDetailDesc.AssociateLabelHighlightOnFocus = True
        Me.qtbDetailDesc.AssociateLabelPadding = 5
        Me.qtbDetailDesc.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Left
        Me.qtbDetailDesc.AssociateLabelText = "Detail description:"
        Me.qtbDetailDesc.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtbDetailDesc.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtbDetailDesc.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.qtbDetailDesc.ChangeBackColorOnFocus = True
        Me.qtbDetailDesc.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.Any
        Me.qtbDetailDesc.Editable = True
        Me.qtbDetailDesc.EnforceLowerCase = False
        Me.qtbDetailDesc.EnforceNormalCase = False
        Me.qtbDetailDesc.EnforceUpperCase = False
        Me.qtbDetailDesc.HasAssociateLabel = False
        Me.qtbDetailDesc.Location = New System.Drawing.Point(132, 37)
        Me.qtbDetailDesc.MaxLength = 30
        Me.qtbDetailDesc.MoneyPrecision = 2
        Me.qtbDetailDesc.Name = "qtbDetailDesc"
        Me.qtbDetailDesc.Size = New System.Drawing.Size(218, 20)
        Me.qtbDetailDesc.StripTabsAndNewlinesFromClipboardText = False
        Me.qtbDetailDesc.StripTabsFromClipboardText = True
        Me.qtbDetailDesc.TabIndex = 2
        Me.ToolTip1.SetToolTip(Me.qtbDetailDesc, "Type the default description for the budget detail line that the system creates t" & _
        "o adjust the budget or FTE for a budget account.")
        'rbAmtsReplaced
        Me.rbAmtsReplaced.AutoSize = True
        Me.rbAmtsReplaced.Location = New System.Drawing.Point(194, 19)
        Me.rbAmtsReplaced.Name = "rbAmtsReplaced"
        Me.rbAmtsReplaced.Size = New System.Drawing.Size(71, 17)
        Me.rbAmtsReplaced.TabIndex = 1
        Me.rbAmtsReplaced.Text = "Replaced"
        Me.ToolTip1.SetToolTip(Me.rbAmtsReplaced, "Select if amounts should be replaced by default")
        Me.rbAmtsReplaced.UseVisualStyleBackColor = True
        'rbAmtsAdded
        Me.rbAmtsAdded.AutoSize = True
        Me.rbAmtsAdded.Checked = True
        Me.rbAmtsAdded.Location = New System.Drawing.Point(132, 19)
        Me.rbAmtsAdded.Name = "rbAmtsAdded"
        Me.rbAmtsAdded.Size = New System.Drawing.Size(56, 17)
        Me.rbAmtsAdded.TabIndex = 0
        Me.rbAmtsAdded.TabStop = True
        Me.rbAmtsAdded.Text = "Added"
        Me.ToolTip1.SetToolTip(Me.rbAmtsAdded, "Select if amounts should be added by default")
        Me.rbAmtsAdded.UseVisualStyleBackColor = True
        'TeltanorLabel1
        Me.TeltanorLabel1.AutoSize = True
        Me.TeltanorLabel1.BorderColor = System.Drawing.Color.Blue
        Me.TeltanorLabel1.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.TeltanorLabel1.BorderWidth = 1.3!
        Me.TeltanorLabel1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TeltanorLabel1.Location = New System.Drawing.Point(4, 19)
        Me.TeltanorLabel1.Name = "TeltanorLabel1"
        Me.TeltanorLabel1.OnFocusForeColor = System.Drawing.Color.Blue
        Me.TeltanorLabel1.Size = New System.Drawing.Size(122, 13)
        Me.TeltanorLabel1.TabIndex = 11
        Me.TeltanorLabel1.Text = "Amounts entered will be:"
        Me.TeltanorLabel1.WillDrawBorder = True
        'qcbMaxLines
        Me.qcbMaxLines.AssociateLabel = Nothing
        Me.qcbMaxLines.AssociateLabelAutoSize = True
        Me.qcbMaxLines.AssociateLabelHighlightOnFocus = True
        Me.qcbMaxLines.AssociateLabelPadding = 5
        Me.qcbMaxLines.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Left
        Me.qcbMaxLines.AssociateLabelText = "Entry lines per page:"
        Me.qcbMaxLines.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append
        Me.qcbMaxLines.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.qcbMaxLines.BackColor = System.Drawing.Color.White
        Me.qcbMaxLines.BackColorOnUnEditable = System.Drawing.Color.LemonChiffon
        Me.qcbMaxLines.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.qcbMaxLines.Editable = True
        Me.qcbMaxLines.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.qcbMaxLines.FormattingEnabled = True
        Me.qcbMaxLines.GrowOnGotFocus = False
        Me.qcbMaxLines.GrowToFit = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORControlGrowToFitSpecs.NoGrow
        Me.qcbMaxLines.HasAssociateLabel = False
        Me.qcbMaxLines.IsMasterFile = False
        Me.qcbMaxLines.Location = New System.Drawing.Point(3, 65)
        Me.qcbMaxLines.MaxLength = 4
        Me.qcbMaxLines.Name = "qcbMaxLines"
        Me.qcbMaxLines.Size = New System.Drawing.Size(69, 22)
        Me.qcbMaxLines.TabIndex = 3
        Me.ToolTip1.SetToolTip(Me.qcbMaxLines, resources.GetString("qcbMaxLines.ToolTip"))
        'gbAction
        Me.gbAction.Controls.Add(Me.qcbCreateBudgetAction)
        Me.gbAction.Controls.Add(Me.TeltanorLabel26)
        Me.gbAction.Controls.Add(Me.qtbQEBADesc)
        Me.gbAction.Controls.Add(Me.TeltanorLabel72)
        Me.gbAction.Controls.Add(Me.qdtpActionDate)
        Me.gbAction.Controls.Add(Me.TeltanorLabel25)
        Me.gbAction.Controls.Add(Me.qtbActionNumber)
        Me.gbAction.Enabled = False
        Me.gbAction.Location = New System.Drawing.Point(375, 5)
        Me.gbAction.Name = "gbAction"
        Me.gbAction.Size = New System.Drawing.Size(317, 119)
        Me.gbAction.TabIndex = 4
        Me.gbAction.TabStop = False
        Me.gbAction.Text = "Budget Action Settings"
        Me.ToolTip1.SetToolTip(Me.gbAction, "Enter the Budget Action date.")
        'qcbCreateBudgetAction
        Me.qcbCreateBudgetAction.AutoSize = True
        Me.qcbCreateBudgetAction.Editable = True
        Me.qcbCreateBudgetAction.Location = New System.Drawing.Point(6, 22)
        Me.qcbCreateBudgetAction.Name = "qcbCreateBudgetAction"
        Me.qcbCreateBudgetAction.Size = New System.Drawing.Size(200, 17)
        Me.qcbCreateBudgetAction.TabIndex = 0
        Me.qcbCreateBudgetAction.Text = "Automatically create a Budget Action"
        Me.ToolTip1.SetToolTip(Me.qcbCreateBudgetAction, "If selected, one or more budget actions will be created upon update.  100 account" & _
        "s per Budget Action.")
        Me.qcbCreateBudgetAction.UseVisualStyleBackColor = True
        'TeltanorLabel26
        Me.TeltanorLabel26.AutoSize = True
        Me.TeltanorLabel26.BorderColor = System.Drawing.Color.Blue
        Me.TeltanorLabel26.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.TeltanorLabel26.BorderWidth = 1.3!
        Me.TeltanorLabel26.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TeltanorLabel26.Location = New System.Drawing.Point(34, 51)
        Me.TeltanorLabel26.Name = "TeltanorLabel26"
        Me.TeltanorLabel26.OnFocusForeColor = System.Drawing.Color.Blue
        Me.TeltanorLabel26.Size = New System.Drawing.Size(33, 13)
        Me.TeltanorLabel26.TabIndex = 11
        Me.TeltanorLabel26.Text = "Date:"
        Me.TeltanorLabel26.WillDrawBorder = True
        'qtbQEBADesc
        Me.qtbQEBADesc.AllowNegativeNumbers = False
        Me.qtbQEBADesc.AssociateLabel = Nothing
        Me.qtbQEBADesc.AssociateLabelAutoSize = True
        Me.qtbQEBADesc.AssociateLabelHighlightOnFocus = True
        Me.qtbQEBADesc.AssociateLabelPadding = 5
        Me.qtbQEBADesc.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Left
        Me.qtbQEBADesc.AssociateLabelText = ""
        Me.qtbQEBADesc.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtbQEBADesc.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtbQEBADesc.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.qtbQEBADesc.ChangeBackColorOnFocus = True
        Me.qtbQEBADesc.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.Any
        Me.qtbQEBADesc.Editable = True
        Me.qtbQEBADesc.EnforceLowerCase = False
        Me.qtbQEBADesc.EnforceNormalCase = False
        Me.qtbQEBADesc.EnforceUpperCase = False
        Me.qtbQEBADesc.HasAssociateLabel = False
        Me.qtbQEBADesc.Location = New System.Drawing.Point(138, 73)
        Me.qtbQEBADesc.MaxLength = 30
        Me.qtbQEBADesc.MoneyPrecision = 2
        Me.qtbQEBADesc.Name = "qtbQEBADesc"
        Me.qtbQEBADesc.Size = New System.Drawing.Size(170, 20)
        Me.qtbQEBADesc.StripTabsAndNewlinesFromClipboardText = False
        Me.qtbQEBADesc.StripTabsFromClipboardText = True
        Me.qtbQEBADesc.TabIndex = 2
        Me.ToolTip1.SetToolTip(Me.qtbQEBADesc, "Type the description for entire Budget Action transaction")
        'TeltanorLabel72
        Me.TeltanorLabel72.AutoSize = True
        Me.TeltanorLabel72.BorderColor = System.Drawing.Color.Blue
        Me.TeltanorLabel72.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.TeltanorLabel72.BorderWidth = 1.3!
        Me.TeltanorLabel72.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TeltanorLabel72.Location = New System.Drawing.Point(4, 76)
        Me.TeltanorLabel72.Name = "TeltanorLabel72"
        Me.TeltanorLabel72.OnFocusForeColor = System.Drawing.Color.Blue
        Me.TeltanorLabel72.Size = New System.Drawing.Size(131, 13)
        Me.TeltanorLabel72.TabIndex = 17
        Me.TeltanorLabel72.Text = "Main Budget Action Desc:"
        Me.TeltanorLabel72.WillDrawBorder = True
        'qdtpActionDate
        Me.qdtpActionDate.AssociateLabel = Nothing
        Me.qdtpActionDate.AssociateLabelAutoSize = False
        Me.qdtpActionDate.AssociateLabelHighlightOnFocus = True
        Me.qdtpActionDate.AssociateLabelPadding = 5
        Me.qdtpActionDate.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Left
        Me.qdtpActionDate.AssociateLabelText = "Date:"
        Me.qdtpActionDate.BackColorOnUnEditable = System.Drawing.Color.LemonChiffon
        Me.qdtpActionDate.CustomFormat = "MM/dd/yyyy"
        Me.qdtpActionDate.DateOnError = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORDateOnErrorSpecs.DateOrAccountingWeekEnd
        Me.qdtpActionDate.DateOnScreen = New Date(2007, 3, 29, 0, 0, 0, 0)
        Me.qdtpActionDate.DateTimeFormat = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORDateTimeFormat.MDY
        Me.qdtpActionDate.Editable = True
        Me.qdtpActionDate.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.qdtpActionDate.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.qdtpActionDate.HasAssociateLabel = False
        Me.qdtpActionDate.Location = New System.Drawing.Point(73, 46)
        Me.qdtpActionDate.MinDate = New Date(1899, 12, 31, 0, 0, 0, 0)
        Me.qdtpActionDate.Name = "qdtpActionDate"
        Me.qdtpActionDate.Size = New System.Drawing.Size(106, 20)
        Me.qdtpActionDate.Style = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORDatePickerStyle.DateOnly
        Me.qdtpActionDate.TabIndex = 0
        Me.qdtpActionDate.TabStop = False
        Me.qdtpActionDate.Value = New Date(2007, 3, 29, 0, 0, 0, 0)
        'TeltanorLabel25
        Me.TeltanorLabel25.AutoSize = True
        Me.TeltanorLabel25.BorderColor = System.Drawing.Color.Blue
        Me.TeltanorLabel25.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.TeltanorLabel25.BorderWidth = 1.3!
        Me.TeltanorLabel25.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TeltanorLabel25.Location = New System.Drawing.Point(188, 49)
        Me.TeltanorLabel25.Name = "TeltanorLabel25"
        Me.TeltanorLabel25.OnFocusForeColor = System.Drawing.Color.Blue
        Me.TeltanorLabel25.Size = New System.Drawing.Size(47, 13)
        Me.TeltanorLabel25.TabIndex = 10
        Me.TeltanorLabel25.Text = "Number:"
        Me.TeltanorLabel25.WillDrawBorder = True
        'qtbActionNumber
        Me.qtbActionNumber.AllowNegativeNumbers = False
        Me.qtbActionNumber.AssociateLabel = Nothing
        Me.qtbActionNumber.AssociateLabelAutoSize = False
        Me.qtbActionNumber.AssociateLabelHighlightOnFocus = True
        Me.qtbActionNumber.AssociateLabelPadding = 5
        Me.qtbActionNumber.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Left
        Me.qtbActionNumber.AssociateLabelText = "Number:"
        Me.qtbActionNumber.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtbActionNumber.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtbActionNumber.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.qtbActionNumber.ChangeBackColorOnFocus = True
        Me.qtbActionNumber.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.NumbersOnly
        Me.qtbActionNumber.Editable = True
        Me.qtbActionNumber.EnforceLowerCase = False
        Me.qtbActionNumber.EnforceNormalCase = False
        Me.qtbActionNumber.EnforceUpperCase = False
        Me.qtbActionNumber.HasAssociateLabel = False
        Me.qtbActionNumber.Location = New System.Drawing.Point(243, 46)
        Me.qtbActionNumber.MaxLength = 6
        Me.qtbActionNumber.MoneyPrecision = 2
        Me.qtbActionNumber.Name = "qtbActionNumber"
        Me.qtbActionNumber.Size = New System.Drawing.Size(65, 20)
        Me.qtbActionNumber.StripTabsAndNewlinesFromClipboardText = False
        Me.qtbActionNumber.StripTabsFromClipboardText = True
        Me.qtbActionNumber.TabIndex = 1
        Me.ToolTip1.SetToolTip(Me.qtbActionNumber, "Enter the Budget Action number.")
        'TeltanorAccountClass9
        Me.TeltanorAccountClass9.AcctTitle = ""
        Me.TeltanorAccountClass9.AllowDropList = True
        Me.TeltanorAccountClass9.AllowLookUp = False
        Me.TeltanorAccountClass9.AllowPseudo = True
        Me.TeltanorAccountClass9.AllowQuestionMark = True
        Me.TeltanorAccountClass9.AllowQuestionMarksHistory = True
        Me.TeltanorAccountClass9.AssociateLabelAutoSize = False
        Me.TeltanorAccountClass9.AssociateLabelHighlightOnFocus = True
        Me.TeltanorAccountClass9.AssociateLabelPadding = 5
        Me.TeltanorAccountClass9.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.AboveLeft
        Me.TeltanorAccountClass9.AssociateLabelText = ""
        Me.TeltanorAccountClass9.BackColor = System.Drawing.Color.White
        Me.TeltanorAccountClass9.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TeltanorAccountClass9.BackColorOnUnEditable = System.Drawing.Color.LemonChiffon
        Me.TeltanorAccountClass9.ChangeBackColorOnFocus = True
        Me.TeltanorAccountClass9.ClipText = ""
        Me.TeltanorAccountClass9.DataName = "Account"
        Me.TeltanorAccountClass9.Editable = True
        Me.TeltanorAccountClass9.FldCount = 0
        Me.TeltanorAccountClass9.FldPresetAllFields = ""
        Me.TeltanorAccountClass9.Font = New System.Drawing.Font("Courier New", 8.25!)
        Me.TeltanorAccountClass9.FormattedText = ""
        Me.TeltanorAccountClass9.FormattingEnabled = True
        Me.TeltanorAccountClass9.GrowOnGotFocus = False
        Me.TeltanorAccountClass9.GrowToFit = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORControlGrowToFitSpecs.NoGrow
        Me.TeltanorAccountClass9.HasAssociateLabel = False
        Me.TeltanorAccountClass9.HeaderToolTip = "([Shift]+F1 for Help)"
        Me.TeltanorAccountClass9.IsMasterFile = False
        Me.TeltanorAccountClass9.Location = New System.Drawing.Point(324, 405)
        Me.TeltanorAccountClass9.Name = "TeltanorAccountClass9"
        Me.TeltanorAccountClass9.PromptChar = Global.Microsoft.VisualBasic.ChrW(95)
        Me.TeltanorAccountClass9.PseudoMode = False
        Me.TeltanorAccountClass9.SelLength = 0
        Me.TeltanorAccountClass9.SelStart = 0
        Me.TeltanorAccountClass9.Size = New System.Drawing.Size(400, 22)
        Me.TeltanorAccountClass9.TabIndex = 10
        Me.ToolTip1.SetToolTip(Me.TeltanorAccountClass9, "Enter masked account(s) used to seach for detail lines - [Shift+F1] for Help")
        'TeltanorLabel2
        Me.TeltanorLabel2.AutoSize = True
        Me.TeltanorLabel2.BorderColor = System.Drawing.Color.Blue
        Me.TeltanorLabel2.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.TeltanorLabel2.BorderWidth = 1.3!
        Me.TeltanorLabel2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.TeltanorLabel2.Location = New System.Drawing.Point(296, 138)
        Me.TeltanorLabel2.Name = "TeltanorLabel2"
        Me.TeltanorLabel2.OnFocusForeColor = System.Drawing.Color.Blue
        Me.TeltanorLabel2.Size = New System.Drawing.Size(31, 13)
        Me.TeltanorLabel2.TabIndex = 35
        Me.TeltanorLabel2.Text = "Exc?"
        Me.TeltanorLabel2.WillDrawBorder = True
        'tabpEntry
        Me.tabpEntry.Controls.Add(Me.qcbShowDif)
        Me.tabpEntry.Controls.Add(Me.rbExp)
        Me.tabpEntry.Controls.Add(Me.rbAmt)
        Me.tabpEntry.Controls.Add(Me.lblAmounts)
        Me.tabpEntry.Controls.Add(Me.TeltanorLabel36)
        Me.tabpEntry.Controls.Add(Me.qtbLines)
        Me.tabpEntry.Controls.Add(Me.qtbQuickFTENew)
        Me.tabpEntry.Controls.Add(Me.qtbQuickFTEChg)
        Me.tabpEntry.Controls.Add(Me.qtbQuickAmtNew)
        Me.tabpEntry.Controls.Add(Me.qtbQuickAmtChg)
        Me.tabpEntry.Controls.Add(Me.TeltanorLabel41)
        Me.tabpEntry.Controls.Add(Me.qtbQuickFTEOrg)
        Me.tabpEntry.Controls.Add(Me.qtbQuickAmtOrg)
        Me.tabpEntry.Controls.Add(Me.qgQuick)
        Me.tabpEntry.Controls.Add(Me.TeltanorLabel78)
        Me.tabpEntry.Controls.Add(Me.lblRev)
        Me.tabpEntry.Location = New System.Drawing.Point(4, 22)
        Me.tabpEntry.Name = "tabpEntry"
        Me.tabpEntry.Padding = New System.Windows.Forms.Padding(3)
        Me.tabpEntry.Size = New System.Drawing.Size(925, 549)
        Me.tabpEntry.TabIndex = 1
        Me.tabpEntry.Text = "Entry"
        Me.tabpEntry.UseVisualStyleBackColor = True
        'qcbShowDif
        Me.qcbShowDif.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.qcbShowDif.AutoSize = True
        Me.qcbShowDif.BackColor = System.Drawing.Color.Lime
        Me.qcbShowDif.Editable = True
        Me.qcbShowDif.Location = New System.Drawing.Point(214, 531)
        Me.qcbShowDif.Name = "qcbShowDif"
        Me.qcbShowDif.Size = New System.Drawing.Size(314, 17)
        Me.qcbShowDif.TabIndex = 178
        Me.qcbShowDif.Text = "Custom total shows difference between Income and Expense"
        Me.ToolTip1.SetToolTip(Me.qcbShowDif, "For the Custom total, show the difference between Income and Expense totals.")
        Me.qcbShowDif.UseVisualStyleBackColor = False
        'rbExp
        Me.rbExp.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.rbExp.AutoSize = True
        Me.rbExp.Location = New System.Drawing.Point(113, 527)
        Me.rbExp.Name = "rbExp"
        Me.rbExp.Size = New System.Drawing.Size(92, 17)
        Me.rbExp.TabIndex = 152
        Me.rbExp.Text = "Inc/Exp/Cust."
        Me.ToolTip1.SetToolTip(Me.rbExp, "Select to see totals for Object Ranges: Income, Expense, Custom")
        Me.rbExp.UseVisualStyleBackColor = True
        'rbAmt
        Me.rbAmt.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.rbAmt.AutoSize = True
        Me.rbAmt.Checked = True
        Me.rbAmt.Location = New System.Drawing.Point(112, 511)
        Me.rbAmt.Name = "rbAmt"
        Me.rbAmt.Size = New System.Drawing.Size(66, 17)
        Me.rbAmt.TabIndex = 151
        Me.rbAmt.TabStop = True
        Me.rbAmt.Text = "Amounts"
        Me.ToolTip1.SetToolTip(Me.rbAmt, "Click to see account totals: Original, Changed or New")
        Me.rbAmt.UseVisualStyleBackColor = True
    End Sub

End Class
