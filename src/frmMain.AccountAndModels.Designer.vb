Imports System.Windows.Forms
Imports TELTANORSystem.ConstantsAndStructures
Imports TELTANORSystem.GUI.Controls
Imports TELTANORSystem.TELTANORNetBase
Imports TELTANORSystem.Utility.Utility
Imports UserFunctions = TELTANORSystem.Utility.UserFunctions
Imports TELTANORSystem.TELTANORNetBase.StandardFieldTable
Imports System.Runtime.InteropServices
Imports System.ComponentModel
Imports System.Threading.Thread
Imports System.Security.Permissions

Partial Class frmMain
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart6()
        Dim DataGridViewCellStyle31 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle32 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle33 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle34 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle35 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle36 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle37 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle38 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle39 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle40 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle41 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle42 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle43 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle44 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle45 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle46 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle47 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle48 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle49 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle50 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle51 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle52 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle53 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle54 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle55 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle56 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle57 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle58 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle59 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle60 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.gACAmountMode.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.gACAmountMode.DataPropertyName = "gACAmountMode"
        Me.gACAmountMode.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.gACAmountMode.HeaderText = "Replace Amount"
        Me.gACAmountMode.Name = "gACAmountMode"
        Me.gACAmountMode.ToolTipText = "Check this box to replace the Adjusted Amount with the figure in the Amount colum" &
    "n"
        Me.gACAmountMode.Width = 60
        'gACAmountNew
        Me.gACAmountNew.DataPropertyName = "gACAmountNew"
        DataGridViewCellStyle31.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle31.Format = "C2"
        Me.gACAmountNew.DefaultCellStyle = DataGridViewCellStyle31
        Me.gACAmountNew.HeaderText = "Adjusted Amount"
        Me.gACAmountNew.MaxInputLength = 21
        Me.gACAmountNew.MinimumWidth = 2
        Me.gACAmountNew.Name = "gACAmountNew"
        Me.gACAmountNew.ReadOnly = True
        Me.gACAmountNew.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.gACAmountNew.ToolTipText = "The updated budget after adding, subtracting, or replacing the figure in the Amo" &
    "unt column"
        Me.gACAmountNew.Width = 103
        'gACUCButton
        DataGridViewCellStyle32.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle32.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle32.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle32.NullValue = "UC"
        DataGridViewCellStyle32.SelectionForeColor = System.Drawing.Color.Blue
        Me.gACUCButton.DefaultCellStyle = DataGridViewCellStyle32
        Me.gACUCButton.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.gACUCButton.HeaderText = "Enter Unit Cost"
        Me.gACUCButton.Name = "gACUCButton"
        Me.gACUCButton.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.gACUCButton.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.gACUCButton.Text = "UC"
        Me.gACUCButton.ToolTipText = "Click this button to enter a unit cost for the line"
        Me.gACUCButton.Width = 76
        'gACAmountOriginal
        Me.gACAmountOriginal.DataPropertyName = "gACAmountOriginal"
        Me.gACAmountOriginal.HeaderText = "gACAmountOriginal"
        Me.gACAmountOriginal.Name = "gACAmountOriginal"
        Me.gACAmountOriginal.Visible = False
        Me.gACAmountOriginal.Width = 156
        'gACFTE
        Me.gACFTE.DataPropertyName = "gACFTE"
        DataGridViewCellStyle33.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle33.Format = "N4"
        Me.gACFTE.DefaultCellStyle = DataGridViewCellStyle33
        Me.gACFTE.HeaderText = "FTE"
        Me.gACFTE.MaxInputLength = 9
        Me.gACFTE.MinimumWidth = 2
        Me.gACFTE.Name = "gACFTE"
        Me.gACFTE.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.gACFTE.ToolTipText = "Type the number of full time equivalents for adding, subtracting, or replacing fo" &
    "r this account"
        Me.gACFTE.Width = 52
        'gACFTEMode
        Me.gACFTEMode.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.gACFTEMode.DataPropertyName = "gACFTEMode"
        Me.gACFTEMode.HeaderText = "Replace       FTE"
        Me.gACFTEMode.Name = "gACFTEMode"
        Me.gACFTEMode.ToolTipText = "Check this box to replace the Adjusted FTE with the figure in the FTE column"
        Me.gACFTEMode.Width = 60
        'gACFTENew
        Me.gACFTENew.DataPropertyName = "gACFTENew"
        DataGridViewCellStyle34.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle34.Format = "N4"
        Me.gACFTENew.DefaultCellStyle = DataGridViewCellStyle34
        Me.gACFTENew.HeaderText = "Adjusted FTE"
        Me.gACFTENew.Name = "gACFTENew"
        Me.gACFTENew.ReadOnly = True
        Me.gACFTENew.ToolTipText = "The updated FTE after adding, subtracting, or replacing the figure in the FTE col" &
    "umn"
        Me.gACFTENew.Width = 88
        'gACFTEOriginal
        Me.gACFTEOriginal.DataPropertyName = "gACFTEOriginal"
        Me.gACFTEOriginal.HeaderText = "gACFTEOriginal"
        Me.gACFTEOriginal.Name = "gACFTEOriginal"
        Me.gACFTEOriginal.Visible = False
        Me.gACFTEOriginal.Width = 134
        'gACStatus
        Me.gACStatus.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.gACStatus.DataPropertyName = "gACStatus"
        DataGridViewCellStyle35.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.gACStatus.DefaultCellStyle = DataGridViewCellStyle35
        Me.gACStatus.HeaderText = "Status"
        Me.gACStatus.Items.AddRange(New Object() {"Open", "Closed", "Locked"})
        Me.gACStatus.MinimumWidth = 2
        Me.gACStatus.Name = "gACStatus"
        Me.gACStatus.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.gACStatus.ToolTipText = "Set the status for this detail line as Open, Closed or Locked"
        Me.gACStatus.Width = 60
        'gACDesc
        Me.gACDesc.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.gACDesc.DataPropertyName = "gACDesc"
        DataGridViewCellStyle36.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.gACDesc.DefaultCellStyle = DataGridViewCellStyle36
        Me.gACDesc.HeaderText = "Detail Line Description"
        Me.gACDesc.MaxInputLength = 30
        Me.gACDesc.MinimumWidth = 2
        Me.gACDesc.Name = "gACDesc"
        Me.gACDesc.ToolTipText = "Type the description for the budget detail line that the system creates to adjust" &
    " the budget or FTE for this account"
        Me.gACDesc.Width = 200
        'gACDesc2
        Me.gACDesc2.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.gACDesc2.DataPropertyName = "gACDesc2"
        DataGridViewCellStyle37.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.gACDesc2.DefaultCellStyle = DataGridViewCellStyle37
        Me.gACDesc2.HeaderText = "Additional Description"
        Me.gACDesc2.MaxInputLength = 30
        Me.gACDesc2.MinimumWidth = 2
        Me.gACDesc2.Name = "gACDesc2"
        Me.gACDesc2.ToolTipText = "Type the additional description for the budget detail line that the system create" &
    "s to adjust the budget or FTE for this account"
        Me.gACDesc2.Width = 200
        'gACAuditID
        Me.gACAuditID.DataPropertyName = "gACAuditID"
        DataGridViewCellStyle38.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.gACAuditID.DefaultCellStyle = DataGridViewCellStyle38
        Me.gACAuditID.HeaderText = "Audit ID"
        Me.gACAuditID.MinimumWidth = 2
        Me.gACAuditID.Name = "gACAuditID"
        Me.gACAuditID.ReadOnly = True
        Me.gACAuditID.ToolTipText = "Audit ID of last person to change this detail line"
        Me.gACAuditID.Width = 65
        'gACAuditDateandTime
        Me.gACAuditDateandTime.DataPropertyName = "gACAuditDateandTime"
        DataGridViewCellStyle39.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle39.Format = "G"
        DataGridViewCellStyle39.NullValue = Nothing
        Me.gACAuditDateandTime.DefaultCellStyle = DataGridViewCellStyle39
        Me.gACAuditDateandTime.HeaderText = "Audit Date"
        Me.gACAuditDateandTime.MinimumWidth = 2
        Me.gACAuditDateandTime.Name = "gACAuditDateandTime"
        Me.gACAuditDateandTime.ReadOnly = True
        Me.gACAuditDateandTime.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.gACAuditDateandTime.ToolTipText = "Date the last time this detail line changed"
        Me.gACAuditDateandTime.Width = 76
        'gACSourceID
        Me.gACSourceID.DataPropertyName = "gACSourceID"
        DataGridViewCellStyle40.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.gACSourceID.DefaultCellStyle = DataGridViewCellStyle40
        Me.gACSourceID.HeaderText = "Source ID"
        Me.gACSourceID.MinimumWidth = 2
        Me.gACSourceID.Name = "gACSourceID"
        Me.gACSourceID.ReadOnly = True
        Me.gACSourceID.ToolTipText = "Source program that last changed this detail line"
        Me.gACSourceID.Width = 74
        'gACLine
        Me.gACLine.DataPropertyName = "gACLine"
        Me.gACLine.HeaderText = "gACLine"
        Me.gACLine.Name = "gACLine"
        Me.gACLine.Visible = False
        Me.gACLine.Width = 86
        'gACAuditDate
        Me.gACAuditDate.DataPropertyName = "gACAuditDate"
        Me.gACAuditDate.HeaderText = "gACAuditDate"
        Me.gACAuditDate.Name = "gACAuditDate"
        Me.gACAuditDate.Visible = False
        Me.gACAuditDate.Width = 121
        'gACAuditTime
        Me.gACAuditTime.DataPropertyName = "gACAuditTime"
        Me.gACAuditTime.HeaderText = "gACAuditTime"
        Me.gACAuditTime.Name = "gACAuditTime"
        Me.gACAuditTime.Visible = False
        Me.gACAuditTime.Width = 122
        'gACStatus2
        Me.gACStatus2.DataPropertyName = "gACStatus2"
        Me.gACStatus2.HeaderText = "gACStatus2"
        Me.gACStatus2.Name = "gACStatus2"
        Me.gACStatus2.Visible = False
        Me.gACStatus2.Width = 107
        'gACOdometer
        Me.gACOdometer.DataPropertyName = "gACOdometer"
        Me.gACOdometer.HeaderText = "gACOdometer"
        Me.gACOdometer.Name = "gACOdometer"
        Me.gACOdometer.Visible = False
        Me.gACOdometer.Width = 122
        'GroupBox2
        Me.GroupBox2.Controls.Add(Me.TeltanorLabel13)
        Me.GroupBox2.Controls.Add(Me.qtbAcctStateCode)
        Me.GroupBox2.Controls.Add(Me.TeltanorLabel12)
        Me.GroupBox2.Controls.Add(Me.qtbAcctActuals)
        Me.GroupBox2.Controls.Add(Me.TeltanorLabel11)
        Me.GroupBox2.Controls.Add(Me.qtbAcctPseudo)
        Me.GroupBox2.Controls.Add(Me.TeltanorLabel10)
        Me.GroupBox2.Controls.Add(Me.qtbAcctActualsModel)
        Me.GroupBox2.Controls.Add(Me.TeltanorLabel9)
        Me.GroupBox2.Controls.Add(Me.TeltanorLabel8)
        Me.GroupBox2.Controls.Add(Me.TeltanorLabel7)
        Me.GroupBox2.Controls.Add(Me.qcbAcctStatus)
        Me.GroupBox2.Controls.Add(Me.qtbAcctDesc)
        Me.GroupBox2.Controls.Add(Me.qacAccount)
        Me.GroupBox2.Location = New System.Drawing.Point(8, 3)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(931, 97)
        Me.GroupBox2.TabIndex = 3
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Account Information"
        'TeltanorLabel13
        Me.TeltanorLabel13.AutoSize = True
        Me.TeltanorLabel13.BorderColor = System.Drawing.Color.Blue
        Me.TeltanorLabel13.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.TeltanorLabel13.BorderWidth = 1.3!
        Me.TeltanorLabel13.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TeltanorLabel13.Location = New System.Drawing.Point(467, 64)
        Me.TeltanorLabel13.Name = "TeltanorLabel13"
        Me.TeltanorLabel13.OnFocusForeColor = System.Drawing.Color.Blue
        Me.TeltanorLabel13.Size = New System.Drawing.Size(63, 13)
        Me.TeltanorLabel13.TabIndex = 127
        Me.TeltanorLabel13.Text = "State Code:"
        Me.TeltanorLabel13.WillDrawBorder = True
        'qtbAcctStateCode
        Me.qtbAcctStateCode.AllowNegativeNumbers = False
        Me.qtbAcctStateCode.AssociateLabel = Nothing
        Me.qtbAcctStateCode.AssociateLabelAutoSize = False
        Me.qtbAcctStateCode.AssociateLabelHighlightOnFocus = True
        Me.qtbAcctStateCode.AssociateLabelPadding = 5
        Me.qtbAcctStateCode.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Above
        Me.qtbAcctStateCode.AssociateLabelText = "TeltanorTextBox5<label>"
        Me.qtbAcctStateCode.BackColor = System.Drawing.Color.White
        Me.qtbAcctStateCode.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtbAcctStateCode.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.qtbAcctStateCode.ChangeBackColorOnFocus = True
        Me.qtbAcctStateCode.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.None
        Me.qtbAcctStateCode.Editable = True
        Me.qtbAcctStateCode.EnforceLowerCase = False
        Me.qtbAcctStateCode.EnforceNormalCase = False
        Me.qtbAcctStateCode.EnforceUpperCase = False
        Me.qtbAcctStateCode.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.qtbAcctStateCode.HasAssociateLabel = False
        Me.qtbAcctStateCode.Location = New System.Drawing.Point(532, 62)
        Me.qtbAcctStateCode.MaxLength = 50
        Me.qtbAcctStateCode.MoneyPrecision = 2
        Me.qtbAcctStateCode.Name = "qtbAcctStateCode"
        Me.qtbAcctStateCode.Size = New System.Drawing.Size(230, 20)
        Me.qtbAcctStateCode.StripTabsAndNewlinesFromClipboardText = False
        Me.qtbAcctStateCode.StripTabsFromClipboardText = True
        Me.qtbAcctStateCode.TabIndex = 9
        Me.ToolTip1.SetToolTip(Me.qtbAcctStateCode, "State Code")
        'TeltanorLabel12
        Me.TeltanorLabel12.AutoSize = True
        Me.TeltanorLabel12.BorderColor = System.Drawing.Color.Blue
        Me.TeltanorLabel12.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.TeltanorLabel12.BorderWidth = 1.3!
        Me.TeltanorLabel12.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TeltanorLabel12.Location = New System.Drawing.Point(797, 66)
        Me.TeltanorLabel12.Name = "TeltanorLabel12"
        Me.TeltanorLabel12.OnFocusForeColor = System.Drawing.Color.Blue
        Me.TeltanorLabel12.Size = New System.Drawing.Size(45, 13)
        Me.TeltanorLabel12.TabIndex = 124
        Me.TeltanorLabel12.Text = "Actuals:"
        Me.TeltanorLabel12.Visible = False
        Me.TeltanorLabel12.WillDrawBorder = True
        'qtbAcctActuals
        Me.qtbAcctActuals.AllowNegativeNumbers = False
        Me.qtbAcctActuals.AssociateLabel = Nothing
        Me.qtbAcctActuals.AssociateLabelAutoSize = False
        Me.qtbAcctActuals.AssociateLabelHighlightOnFocus = True
        Me.qtbAcctActuals.AssociateLabelPadding = 5
        Me.qtbAcctActuals.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Above
        Me.qtbAcctActuals.AssociateLabelText = "TeltanorTextBox4<label>"
        Me.qtbAcctActuals.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtbAcctActuals.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtbAcctActuals.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.qtbAcctActuals.ChangeBackColorOnFocus = True
        Me.qtbAcctActuals.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.None
        Me.qtbAcctActuals.Editable = True
        Me.qtbAcctActuals.EnforceLowerCase = False
        Me.qtbAcctActuals.EnforceNormalCase = False
        Me.qtbAcctActuals.EnforceUpperCase = False
        Me.qtbAcctActuals.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.qtbAcctActuals.HasAssociateLabel = False
        Me.qtbAcctActuals.Location = New System.Drawing.Point(843, 62)
        Me.qtbAcctActuals.MoneyPrecision = 2
        Me.qtbAcctActuals.Name = "qtbAcctActuals"
        Me.qtbAcctActuals.Size = New System.Drawing.Size(85, 20)
        Me.qtbAcctActuals.StripTabsAndNewlinesFromClipboardText = False
        Me.qtbAcctActuals.StripTabsFromClipboardText = True
        Me.qtbAcctActuals.TabIndex = 7
        Me.qtbAcctActuals.Visible = False
        'TeltanorLabel11
        Me.TeltanorLabel11.AutoSize = True
        Me.TeltanorLabel11.BorderColor = System.Drawing.Color.Blue
        Me.TeltanorLabel11.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.TeltanorLabel11.BorderWidth = 1.3!
        Me.TeltanorLabel11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TeltanorLabel11.Location = New System.Drawing.Point(245, 64)
        Me.TeltanorLabel11.Name = "TeltanorLabel11"
        Me.TeltanorLabel11.OnFocusForeColor = System.Drawing.Color.Blue
        Me.TeltanorLabel11.Size = New System.Drawing.Size(46, 13)
        Me.TeltanorLabel11.TabIndex = 121
        Me.TeltanorLabel11.Text = "Pseudo:"
        Me.TeltanorLabel11.WillDrawBorder = True
        'qtbAcctPseudo
        Me.qtbAcctPseudo.AllowNegativeNumbers = False
        Me.qtbAcctPseudo.AssociateLabel = Nothing
        Me.qtbAcctPseudo.AssociateLabelAutoSize = False
        Me.qtbAcctPseudo.AssociateLabelHighlightOnFocus = True
        Me.qtbAcctPseudo.AssociateLabelPadding = 5
        Me.qtbAcctPseudo.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Above
        Me.qtbAcctPseudo.AssociateLabelText = "TeltanorTextBox3<label>"
        Me.qtbAcctPseudo.BackColor = System.Drawing.Color.White
        Me.qtbAcctPseudo.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtbAcctPseudo.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.qtbAcctPseudo.ChangeBackColorOnFocus = True
        Me.qtbAcctPseudo.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.None
        Me.qtbAcctPseudo.Editable = True
        Me.qtbAcctPseudo.EnforceLowerCase = False
        Me.qtbAcctPseudo.EnforceNormalCase = False
        Me.qtbAcctPseudo.EnforceUpperCase = False
        Me.qtbAcctPseudo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.qtbAcctPseudo.HasAssociateLabel = False
        Me.qtbAcctPseudo.Location = New System.Drawing.Point(297, 62)
        Me.qtbAcctPseudo.MaxLength = 12
        Me.qtbAcctPseudo.MoneyPrecision = 2
        Me.qtbAcctPseudo.Name = "qtbAcctPseudo"
        Me.qtbAcctPseudo.Size = New System.Drawing.Size(135, 20)
        Me.qtbAcctPseudo.StripTabsAndNewlinesFromClipboardText = False
        Me.qtbAcctPseudo.StripTabsFromClipboardText = True
        Me.qtbAcctPseudo.TabIndex = 8
        Me.ToolTip1.SetToolTip(Me.qtbAcctPseudo, "Short code to represent account number" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "for lookups.  1 to 12 characters.")
        'TeltanorLabel10
        Me.TeltanorLabel10.AutoSize = True
        Me.TeltanorLabel10.BorderColor = System.Drawing.Color.Blue
        Me.TeltanorLabel10.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.TeltanorLabel10.BorderWidth = 1.3!
        Me.TeltanorLabel10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TeltanorLabel10.Location = New System.Drawing.Point(764, 41)
        Me.TeltanorLabel10.Name = "TeltanorLabel10"
        Me.TeltanorLabel10.OnFocusForeColor = System.Drawing.Color.Blue
        Me.TeltanorLabel10.Size = New System.Drawing.Size(77, 13)
        Me.TeltanorLabel10.TabIndex = 118
        Me.TeltanorLabel10.Text = "Actuals Model:"
        Me.TeltanorLabel10.Visible = False
        Me.TeltanorLabel10.WillDrawBorder = True
        'qtbAcctActualsModel
        Me.qtbAcctActualsModel.AllowNegativeNumbers = False
        Me.qtbAcctActualsModel.AssociateLabel = Nothing
        Me.qtbAcctActualsModel.AssociateLabelAutoSize = False
        Me.qtbAcctActualsModel.AssociateLabelHighlightOnFocus = True
        Me.qtbAcctActualsModel.AssociateLabelPadding = 5
        Me.qtbAcctActualsModel.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Above
        Me.qtbAcctActualsModel.AssociateLabelText = "TeltanorTextBox2<label>"
        Me.qtbAcctActualsModel.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtbAcctActualsModel.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtbAcctActualsModel.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.qtbAcctActualsModel.ChangeBackColorOnFocus = True
        Me.qtbAcctActualsModel.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.None
        Me.qtbAcctActualsModel.Editable = True
        Me.qtbAcctActualsModel.EnforceLowerCase = False
        Me.qtbAcctActualsModel.EnforceNormalCase = False
        Me.qtbAcctActualsModel.EnforceUpperCase = False
        Me.qtbAcctActualsModel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.qtbAcctActualsModel.HasAssociateLabel = False
        Me.qtbAcctActualsModel.Location = New System.Drawing.Point(843, 38)
        Me.qtbAcctActualsModel.MoneyPrecision = 2
        Me.qtbAcctActualsModel.Name = "qtbAcctActualsModel"
        Me.qtbAcctActualsModel.Size = New System.Drawing.Size(34, 20)
        Me.qtbAcctActualsModel.StripTabsAndNewlinesFromClipboardText = False
        Me.qtbAcctActualsModel.StripTabsFromClipboardText = True
        Me.qtbAcctActualsModel.TabIndex = 6
        Me.qtbAcctActualsModel.Visible = False
        'TeltanorLabel9
        Me.TeltanorLabel9.AutoSize = True
        Me.TeltanorLabel9.BorderColor = System.Drawing.Color.Blue
        Me.TeltanorLabel9.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.TeltanorLabel9.BorderWidth = 1.3!
        Me.TeltanorLabel9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TeltanorLabel9.Location = New System.Drawing.Point(495, 41)
        Me.TeltanorLabel9.Name = "TeltanorLabel9"
        Me.TeltanorLabel9.OnFocusForeColor = System.Drawing.Color.Blue
        Me.TeltanorLabel9.Size = New System.Drawing.Size(35, 13)
        Me.TeltanorLabel9.TabIndex = 115
        Me.TeltanorLabel9.Text = "Desc:"
        Me.TeltanorLabel9.WillDrawBorder = True
        'TeltanorLabel8
        Me.TeltanorLabel8.AutoSize = True
        Me.TeltanorLabel8.BorderColor = System.Drawing.Color.Blue
        Me.TeltanorLabel8.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.TeltanorLabel8.BorderWidth = 1.3!
        Me.TeltanorLabel8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TeltanorLabel8.Location = New System.Drawing.Point(12, 39)
        Me.TeltanorLabel8.Name = "TeltanorLabel8"
        Me.TeltanorLabel8.OnFocusForeColor = System.Drawing.Color.Blue
        Me.TeltanorLabel8.Size = New System.Drawing.Size(32, 13)
        Me.TeltanorLabel8.TabIndex = 114
        Me.TeltanorLabel8.Text = "Acct:"
        Me.TeltanorLabel8.WillDrawBorder = True
        'TeltanorLabel7
        Me.TeltanorLabel7.AutoSize = True
        Me.TeltanorLabel7.BorderColor = System.Drawing.Color.Blue
        Me.TeltanorLabel7.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.TeltanorLabel7.BorderWidth = 1.3!
        Me.TeltanorLabel7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TeltanorLabel7.Location = New System.Drawing.Point(4, 64)
        Me.TeltanorLabel7.Name = "TeltanorLabel7"
        Me.TeltanorLabel7.OnFocusForeColor = System.Drawing.Color.Blue
        Me.TeltanorLabel7.Size = New System.Drawing.Size(40, 13)
        Me.TeltanorLabel7.TabIndex = 113
        Me.TeltanorLabel7.Text = "Status:"
        Me.TeltanorLabel7.WillDrawBorder = True
        'qcbAcctStatus
        Me.qcbAcctStatus.AssociateLabel = Nothing
        Me.qcbAcctStatus.AssociateLabelAutoSize = True
        Me.qcbAcctStatus.AssociateLabelHighlightOnFocus = True
        Me.qcbAcctStatus.AssociateLabelPadding = 5
        Me.qcbAcctStatus.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Above
        Me.qcbAcctStatus.AssociateLabelText = ""
        Me.qcbAcctStatus.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append
        Me.qcbAcctStatus.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.qcbAcctStatus.BackColor = System.Drawing.Color.White
        Me.qcbAcctStatus.BackColorOnUnEditable = System.Drawing.Color.LemonChiffon
        Me.qcbAcctStatus.Editable = True
        Me.qcbAcctStatus.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.qcbAcctStatus.FormattingEnabled = True
        Me.qcbAcctStatus.GrowOnGotFocus = False
        Me.qcbAcctStatus.GrowToFit = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORControlGrowToFitSpecs.None
        Me.qcbAcctStatus.HasAssociateLabel = False
        Me.qcbAcctStatus.IsMasterFile = False
        Me.qcbAcctStatus.Items.AddRange(New Object() {"Open", "Closed", "Locked"})
        Me.qcbAcctStatus.Location = New System.Drawing.Point(50, 62)
        Me.qcbAcctStatus.Name = "qcbAcctStatus"
        Me.qcbAcctStatus.Size = New System.Drawing.Size(189, 21)
        Me.qcbAcctStatus.TabIndex = 4
        Me.ToolTip1.SetToolTip(Me.qcbAcctStatus, "Account status - Open, Closed, Locked, Delete.  " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "If 'Delete' is selected, " &
        "both the account and detail will be deleted.")
        'qtbAcctDesc
        Me.qtbAcctDesc.AllowNegativeNumbers = False
        Me.qtbAcctDesc.AssociateLabel = Nothing
        Me.qtbAcctDesc.AssociateLabelAutoSize = False
        Me.qtbAcctDesc.AssociateLabelHighlightOnFocus = True
        Me.qtbAcctDesc.AssociateLabelPadding = 5
        Me.qtbAcctDesc.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Above
        Me.qtbAcctDesc.AssociateLabelText = "TeltanorTextBox1<label>"
        Me.qtbAcctDesc.BackColor = System.Drawing.Color.White
        Me.qtbAcctDesc.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtbAcctDesc.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.qtbAcctDesc.ChangeBackColorOnFocus = True
        Me.qtbAcctDesc.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.None
        Me.qtbAcctDesc.Editable = True
        Me.qtbAcctDesc.EnforceLowerCase = False
        Me.qtbAcctDesc.EnforceNormalCase = False
        Me.qtbAcctDesc.EnforceUpperCase = False
        Me.qtbAcctDesc.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.qtbAcctDesc.HasAssociateLabel = False
        Me.qtbAcctDesc.Location = New System.Drawing.Point(532, 38)
        Me.qtbAcctDesc.MaxLength = 30
        Me.qtbAcctDesc.MoneyPrecision = 2
        Me.qtbAcctDesc.Name = "qtbAcctDesc"
        Me.qtbAcctDesc.Size = New System.Drawing.Size(230, 20)
        Me.qtbAcctDesc.StripTabsAndNewlinesFromClipboardText = False
        Me.qtbAcctDesc.StripTabsFromClipboardText = True
        Me.qtbAcctDesc.TabIndex = 5
        Me.ToolTip1.SetToolTip(Me.qtbAcctDesc, "Account Description")
        'qacAccount
        Me.qacAccount.AcctTitle = "Fd Res Dis Desc Y Objt Func Goal Locn St1 St02"
        Me.qacAccount.AllowDrop = True
        Me.qacAccount.AllowDropList = True
        Me.qacAccount.AllowLookUp = False
        Me.qacAccount.AllowPseudo = True
        Me.qacAccount.AllowQuestionMark = False
        Me.qacAccount.AllowQuestionMarksHistory = False
        CType(Me.qacAccount, TELTANORSystem.GUI.Controls.TELTANORComboBox).AssociateLabelAutoSize = False
        CType(Me.qacAccount, TELTANORSystem.GUI.Controls.TELTANORComboBox).AssociateLabelHighlightOnFocus = True
        CType(Me.qacAccount, TELTANORSystem.GUI.Controls.TELTANORComboBox).AssociateLabelPadding = 5
        CType(Me.qacAccount, TELTANORSystem.GUI.Controls.TELTANORComboBox).AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Left
        CType(Me.qacAccount, TELTANORSystem.GUI.Controls.TELTANORComboBox).AssociateLabelText = "Fd Res Dis Desc Y Objt Func Goal Locn St1 St02"
        Me.qacAccount.BackColor = System.Drawing.Color.White
        Me.qacAccount.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        CType(Me.qacAccount, TELTANORSystem.GUI.Controls.TELTANORComboBox).BackColorOnUnEditable = System.Drawing.Color.LemonChiffon
        Me.qacAccount.ChangeBackColorOnFocus = True
        Me.qacAccount.ClipText = "121231231234112341234123412341231234"
        Me.qacAccount.DataName = "Account"
        Me.qacAccount.Editable = True
        Me.qacAccount.FldCount = 0
        Me.qacAccount.FldPresetAllFields = ""
        Me.qacAccount.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.qacAccount.FormattedText = "12-123-123-1234-1-1234-1234-1234-1234-123-1234"
        Me.qacAccount.FormattingEnabled = True
        CType(Me.qacAccount, TELTANORSystem.GUI.Controls.TELTANORComboBox).GrowOnGotFocus = False
        CType(Me.qacAccount, TELTANORSystem.GUI.Controls.TELTANORComboBox).GrowToFit = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORControlGrowToFitSpecs.None
        CType(Me.qacAccount, TELTANORSystem.GUI.Controls.TELTANORComboBox).HasAssociateLabel = True
        Me.qacAccount.HeaderToolTip = "([Shift]+F1 for Help)"
        CType(Me.qacAccount, TELTANORSystem.GUI.Controls.TELTANORComboBox).IsMasterFile = False
        Me.qacAccount.Location = New System.Drawing.Point(50, 36)
        Me.qacAccount.Name = "qacAccount"
        Me.qacAccount.PromptChar = Global.Microsoft.VisualBasic.ChrW(95)
        Me.qacAccount.PseudoMode = False
        Me.qacAccount.SelLength = 0
        Me.qacAccount.SelStart = 0
        Me.qacAccount.Size = New System.Drawing.Size(439, 22)
        Me.qacAccount.Sorted = True
        Me.qacAccount.TabIndex = 3
        Me.qacAccount.Text = "12-123-123-1234-1-1234-1234-1234-1234-123-1234"
        Me.ToolTip1.SetToolTip(Me.qacAccount, "Enter Acctclass - [Shift+F1] for Help")
        'tabpModel
        Me.tabpModel.Controls.Add(Me.qgModels)
        Me.tabpModel.Location = New System.Drawing.Point(4, 22)
        Me.tabpModel.Name = "tabpModel"
        Me.tabpModel.Padding = New System.Windows.Forms.Padding(3)
        Me.tabpModel.Size = New System.Drawing.Size(939, 575)
        Me.tabpModel.TabIndex = 1
        Me.tabpModel.Text = "Models"
        Me.tabpModel.UseVisualStyleBackColor = True
        'qgModels
        Me.qgModels.AllowAddNew = False
        Me.qgModels.AllowUserToAddRows = False
        Me.qgModels.AllowUserToDeleteRows = False
        Me.qgModels.AllowUserToOrderColumns = True
        Me.qgModels.AllowUserToResizeRows = False
        DataGridViewCellStyle41.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.qgModels.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle41
        Me.qgModels.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.qgModels.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
        Me.qgModels.AutoTabInReadOnlyCell = False
        Me.qgModels.ChangeCellOnRightClick = False
        Me.qgModels.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.qgModels.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Model, Me.Desc, Me.Status, Me.AuditID, Me.AuditDate, Me.Revenue, Me.Expense, Me.FTEModel, Me.UpdateCount, Me.AccountCount})
        Me.qgModels.ColumnType = TELTANORSystem.GUI.Controls.TELTANORGridNET.GridColumnType.NotSpecified
        DataGridViewCellStyle42.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle42.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle42.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        DataGridViewCellStyle42.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle42.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle42.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle42.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.qgModels.DefaultCellStyle = DataGridViewCellStyle42
        Me.qgModels.Editable = True
        Me.qgModels.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnKeystroke
        Me.qgModels.FileSaveLocation = ""
        Me.qgModels.GlobalGLDSYSDistrict = Nothing
        Me.qgModels.GridBold = False
        Me.qgModels.GridFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.qgModels.GrowingCombo = True
        Me.qgModels.HeaderBold = False
        Me.qgModels.HeaderFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.qgModels.ImportAllowFixedLengthFile = False
        Me.qgModels.ImportAppendData = True
        Me.qgModels.ImportBypassRowsWithDuplicateData = False
        Me.qgModels.ImportColumns = 0
        Me.qgModels.ImportFileLocation = Nothing
        Me.qgModels.ImportFixedLengthFileFilter = ""
        Me.qgModels.ImportFixedLengthFileFilterCol = -1
        Me.qgModels.ImportMaximumRows = 10000
        Me.qgModels.ImportProcessEveryAcctLine = False
        Me.qgModels.ImportRemoveHeader = True
        Me.qgModels.ImportReturnFixedLengthFileRow = False
        Me.qgModels.InterceptTabs = True
        Me.qgModels.JustCalculateNoOfPages = False
        Me.qgModels.Location = New System.Drawing.Point(3, 3)
        Me.qgModels.Name = "qgModels"
        Me.qgModels.Persistence = False
        Me.qgModels.PresetNewAccountClassColumnWithWildCards = False
        Me.qgModels.ProcessBackTabKeyPressed = False
        Me.qgModels.RowHeight = 22
        Me.qgModels.Size = New System.Drawing.Size(945, 544)
        Me.qgModels.SmartCombo = False
        Me.qgModels.TabIndex = 0
        Me.qgModels.WordWrap = True
        'Model
        Me.Model.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.Model.DataPropertyName = "Model"
        DataGridViewCellStyle43.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle43.Format = "G"
        Me.Model.DefaultCellStyle = DataGridViewCellStyle43
        Me.Model.HeaderText = "Model#"
        Me.Model.MinimumWidth = 2
        Me.Model.Name = "Model"
        Me.Model.ReadOnly = True
        Me.Model.ToolTipText = "Model number for this row"
        Me.Model.Width = 50
        'Desc
        Me.Desc.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.Desc.DataPropertyName = "Desc"
        DataGridViewCellStyle44.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.Desc.DefaultCellStyle = DataGridViewCellStyle44
        Me.Desc.HeaderText = "Description"
        Me.Desc.MaxInputLength = 30
        Me.Desc.MinimumWidth = 2
        Me.Desc.Name = "Desc"
        Me.Desc.ToolTipText = "Enter description of model"
        Me.Desc.Width = 250
        'Status
        Me.Status.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.Status.DataPropertyName = "Status"
        DataGridViewCellStyle45.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Status.DefaultCellStyle = DataGridViewCellStyle45
        Me.Status.HeaderText = "Status"
        Me.Status.Items.AddRange(New Object() {"Open", "Closed", "Locked"})
        Me.Status.MinimumWidth = 2
        Me.Status.Name = "Status"
        Me.Status.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Status.ToolTipText = "Select model status Open, Closed or Locked"
        Me.Status.Width = 70
        'AuditID
        Me.AuditID.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.AuditID.DataPropertyName = "AuditID"
        DataGridViewCellStyle46.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.AuditID.DefaultCellStyle = DataGridViewCellStyle46
        Me.AuditID.HeaderText = "Audit ID"
        Me.AuditID.MinimumWidth = 2
        Me.AuditID.Name = "AuditID"
        Me.AuditID.ReadOnly = True
        Me.AuditID.ToolTipText = "Audit ID of last user to change this model"
        Me.AuditID.Width = 70
        'AuditDate
        Me.AuditDate.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.AuditDate.DataPropertyName = "AuditDateandTime"
        DataGridViewCellStyle47.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle47.Format = "G"
        Me.AuditDate.DefaultCellStyle = DataGridViewCellStyle47
        Me.AuditDate.HeaderText = "Audit Date"
        Me.AuditDate.MinimumWidth = 2
        Me.AuditDate.Name = "AuditDate"
        Me.AuditDate.ReadOnly = True
        Me.AuditDate.ToolTipText = "Date of last change to this model"
        Me.AuditDate.Width = 115
        'Revenue
        Me.Revenue.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.Revenue.DataPropertyName = "Revenue"
        DataGridViewCellStyle48.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle48.Format = "C2"
        Me.Revenue.DefaultCellStyle = DataGridViewCellStyle48
        Me.Revenue.HeaderText = "Revenue"
        Me.Revenue.MinimumWidth = 2
        Me.Revenue.Name = "Revenue"
        Me.Revenue.ReadOnly = True
        Me.Revenue.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Revenue.Visible = False
        Me.Revenue.Width = 90
        'Expense
        Me.Expense.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.Expense.DataPropertyName = "Expense"
        DataGridViewCellStyle49.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle49.Format = "C2"
        Me.Expense.DefaultCellStyle = DataGridViewCellStyle49
        Me.Expense.HeaderText = "Expense"
        Me.Expense.MinimumWidth = 2
        Me.Expense.Name = "Expense"
        Me.Expense.ReadOnly = True
        Me.Expense.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Expense.Visible = False
        Me.Expense.Width = 90
        'FTEModel
        Me.FTEModel.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.FTEModel.DataPropertyName = "FTE"
        DataGridViewCellStyle50.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle50.Format = "N4"
        Me.FTEModel.DefaultCellStyle = DataGridViewCellStyle50
        Me.FTEModel.HeaderText = "FTE"
        Me.FTEModel.MinimumWidth = 2
        Me.FTEModel.Name = "FTEModel"
        Me.FTEModel.ReadOnly = True
        Me.FTEModel.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.FTEModel.Visible = False
        Me.FTEModel.Width = 52
        'UpdateCount
        Me.UpdateCount.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.UpdateCount.DataPropertyName = "UpdateCount"
        DataGridViewCellStyle51.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.UpdateCount.DefaultCellStyle = DataGridViewCellStyle51
        Me.UpdateCount.HeaderText = "Update Count"
        Me.UpdateCount.MinimumWidth = 2
        Me.UpdateCount.Name = "UpdateCount"
        Me.UpdateCount.ReadOnly = True
        Me.UpdateCount.Visible = False
        Me.UpdateCount.Width = 80
        'AccountCount
        Me.AccountCount.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.AccountCount.DataPropertyName = "AccountCount"
        DataGridViewCellStyle52.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.AccountCount.DefaultCellStyle = DataGridViewCellStyle52
        Me.AccountCount.HeaderText = "Total Accounts"
        Me.AccountCount.MinimumWidth = 2
        Me.AccountCount.Name = "AccountCount"
        Me.AccountCount.ReadOnly = True
        Me.AccountCount.Visible = False
        Me.AccountCount.Width = 80
        'tabpBudgetAction
        Me.tabpBudgetAction.Controls.Add(Me.TabcBudgetAction)
        Me.tabpBudgetAction.Location = New System.Drawing.Point(4, 22)
        Me.tabpBudgetAction.Name = "tabpBudgetAction"
        Me.tabpBudgetAction.Padding = New System.Windows.Forms.Padding(3)
        Me.tabpBudgetAction.Size = New System.Drawing.Size(939, 575)
        Me.tabpBudgetAction.TabIndex = 6
        Me.tabpBudgetAction.Text = "Budget Action"
        Me.tabpBudgetAction.UseVisualStyleBackColor = True
        'TabcBudgetAction
        Me.TabcBudgetAction.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.TabcBudgetAction.Controls.Add(Me.tabpBudgetActionSearch)
        Me.TabcBudgetAction.Controls.Add(Me.tabpBudgetActionEntry)
        Me.TabcBudgetAction.Location = New System.Drawing.Point(3, 6)
        Me.TabcBudgetAction.Margin = New System.Windows.Forms.Padding(3, 6, 3, 3)
        Me.TabcBudgetAction.Name = "TabcBudgetAction"
        Me.TabcBudgetAction.SelectedIndex = 0
        Me.TabcBudgetAction.Size = New System.Drawing.Size(938, 550)
        Me.TabcBudgetAction.TabIndex = 150
        'tabpBudgetActionSearch
        Me.tabpBudgetActionSearch.Controls.Add(Me.qgBudgetActionSearchResults)
        Me.tabpBudgetActionSearch.Controls.Add(Me.GroupBox4)
        Me.tabpBudgetActionSearch.Location = New System.Drawing.Point(4, 22)
        Me.tabpBudgetActionSearch.Name = "tabpBudgetActionSearch"
        Me.tabpBudgetActionSearch.Padding = New System.Windows.Forms.Padding(3)
        Me.tabpBudgetActionSearch.Size = New System.Drawing.Size(930, 524)
        Me.tabpBudgetActionSearch.TabIndex = 0
        Me.tabpBudgetActionSearch.Text = "Search"
        Me.tabpBudgetActionSearch.UseVisualStyleBackColor = True
        'qgBudgetActionSearchResults
        Me.qgBudgetActionSearchResults.AllowAddNew = False
        Me.qgBudgetActionSearchResults.AllowUserToAddRows = False
        Me.qgBudgetActionSearchResults.AllowUserToDeleteRows = False
        Me.qgBudgetActionSearchResults.AllowUserToOrderColumns = True
        Me.qgBudgetActionSearchResults.AllowUserToResizeRows = False
        DataGridViewCellStyle53.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.qgBudgetActionSearchResults.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle53
        Me.qgBudgetActionSearchResults.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.qgBudgetActionSearchResults.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
        Me.qgBudgetActionSearchResults.AutoTabInReadOnlyCell = False
        Me.qgBudgetActionSearchResults.ChangeCellOnRightClick = False
        Me.qgBudgetActionSearchResults.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.qgBudgetActionSearchResults.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.gBASearchNumber, Me.gBASearchDate, Me.gBASearchAuditID, Me.gBASearchMainDesc, Me.gBASearchAcct, Me.gBASearchAmount, Me.gBASearchDesc})
        Me.qgBudgetActionSearchResults.ColumnType = TELTANORSystem.GUI.Controls.TELTANORGridNET.GridColumnType.NotSpecified
        DataGridViewCellStyle54.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle54.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle54.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        DataGridViewCellStyle54.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle54.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle54.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle54.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.qgBudgetActionSearchResults.DefaultCellStyle = DataGridViewCellStyle54
        Me.qgBudgetActionSearchResults.Editable = True
        Me.qgBudgetActionSearchResults.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnKeystroke
        Me.qgBudgetActionSearchResults.FileSaveLocation = ""
        Me.qgBudgetActionSearchResults.GlobalGLDSYSDistrict = Nothing
        Me.qgBudgetActionSearchResults.GridBold = False
        Me.qgBudgetActionSearchResults.GridFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.qgBudgetActionSearchResults.GrowingCombo = True
        Me.qgBudgetActionSearchResults.HeaderBold = False
        Me.qgBudgetActionSearchResults.HeaderFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.qgBudgetActionSearchResults.ImportAllowFixedLengthFile = False
        Me.qgBudgetActionSearchResults.ImportAppendData = True
        Me.qgBudgetActionSearchResults.ImportBypassRowsWithDuplicateData = False
        Me.qgBudgetActionSearchResults.ImportColumns = 0
        Me.qgBudgetActionSearchResults.ImportFileLocation = Nothing
        Me.qgBudgetActionSearchResults.ImportFixedLengthFileFilter = ""
        Me.qgBudgetActionSearchResults.ImportFixedLengthFileFilterCol = -1
        Me.qgBudgetActionSearchResults.ImportMaximumRows = 10000
        Me.qgBudgetActionSearchResults.ImportProcessEveryAcctLine = False
        Me.qgBudgetActionSearchResults.ImportRemoveHeader = True
        Me.qgBudgetActionSearchResults.ImportReturnFixedLengthFileRow = False
        Me.qgBudgetActionSearchResults.InterceptTabs = True
        Me.qgBudgetActionSearchResults.JustCalculateNoOfPages = False
        Me.qgBudgetActionSearchResults.Location = New System.Drawing.Point(6, 65)
        Me.qgBudgetActionSearchResults.Name = "qgBudgetActionSearchResults"
        Me.qgBudgetActionSearchResults.Persistence = False
        Me.qgBudgetActionSearchResults.PresetNewAccountClassColumnWithWildCards = False
        Me.qgBudgetActionSearchResults.ProcessBackTabKeyPressed = False
        Me.qgBudgetActionSearchResults.ReadOnly = True
        Me.qgBudgetActionSearchResults.RowHeight = 22
        Me.qgBudgetActionSearchResults.Size = New System.Drawing.Size(985, 454)
        Me.qgBudgetActionSearchResults.SmartCombo = False
        Me.qgBudgetActionSearchResults.TabIndex = 159
        Me.qgBudgetActionSearchResults.Visible = False
        Me.qgBudgetActionSearchResults.WordWrap = True
        'gBASearchNumber
        Me.gBASearchNumber.DataPropertyName = "gBASearchNumber"
        DataGridViewCellStyle55.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.gBASearchNumber.DefaultCellStyle = DataGridViewCellStyle55
        Me.gBASearchNumber.HeaderText = "Number"
        Me.gBASearchNumber.Name = "gBASearchNumber"
        Me.gBASearchNumber.ReadOnly = True
        Me.gBASearchNumber.ToolTipText = "Budget Action number"
        Me.gBASearchNumber.Width = 69
        'gBASearchDate
        Me.gBASearchDate.DataPropertyName = "gBASearchDate"
        DataGridViewCellStyle56.Format = "G"
        Me.gBASearchDate.DefaultCellStyle = DataGridViewCellStyle56
        Me.gBASearchDate.HeaderText = "Date entered"
        Me.gBASearchDate.Name = "gBASearchDate"
        Me.gBASearchDate.ReadOnly = True
        Me.gBASearchDate.ToolTipText = "Date Budget Action was entered"
        Me.gBASearchDate.Width = 87
        'gBASearchAuditID
        Me.gBASearchAuditID.DataPropertyName = "gBASearchAuditID"
        Me.gBASearchAuditID.HeaderText = "Audit ID"
        Me.gBASearchAuditID.Name = "gBASearchAuditID"
        Me.gBASearchAuditID.ReadOnly = True
        Me.gBASearchAuditID.ToolTipText = "Budget Action was entered by the user with this ID"
        Me.gBASearchAuditID.Width = 65
        'gBASearchMainDesc
        Me.gBASearchMainDesc.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.gBASearchMainDesc.DataPropertyName = "gBASearchMainDesc"
        DataGridViewCellStyle57.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.gBASearchMainDesc.DefaultCellStyle = DataGridViewCellStyle57
        Me.gBASearchMainDesc.HeaderText = "Budget Action Description"
        Me.gBASearchMainDesc.MaxInputLength = 30
        Me.gBASearchMainDesc.MinimumWidth = 2
        Me.gBASearchMainDesc.Name = "gBASearchMainDesc"
        Me.gBASearchMainDesc.ReadOnly = True
        Me.gBASearchMainDesc.ToolTipText = "Main Budget Action Description"
        Me.gBASearchMainDesc.Width = 200
        'gBASearchAcct
        Me.gBASearchAcct.DataPropertyName = "gBASearchAcct"
        DataGridViewCellStyle58.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle58.Format = "C2"
        Me.gBASearchAcct.DefaultCellStyle = DataGridViewCellStyle58
        Me.gBASearchAcct.HeaderText = "Acctclass from first line of B/A"
        Me.gBASearchAcct.MaxInputLength = 21
        Me.gBASearchAcct.MinimumWidth = 2
        Me.gBASearchAcct.Name = "gBASearchAcct"
        Me.gBASearchAcct.ReadOnly = True
        Me.gBASearchAcct.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.gBASearchAcct.ToolTipText = "This is the Acctclass of the first line in the Budget Action"
        Me.gBASearchAcct.Width = 113
        'gBASearchAmount
        Me.gBASearchAmount.DataPropertyName = "gBASearchAmount"
        DataGridViewCellStyle59.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle59.Format = "C2"
        Me.gBASearchAmount.DefaultCellStyle = DataGridViewCellStyle59
        Me.gBASearchAmount.HeaderText = "Amount from first line of B/A"
        Me.gBASearchAmount.MaxInputLength = 21
        Me.gBASearchAmount.MinimumWidth = 2
        Me.gBASearchAmount.Name = "gBASearchAmount"
        Me.gBASearchAmount.ReadOnly = True
        Me.gBASearchAmount.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.gBASearchAmount.ToolTipText = "This is the Amount of the first line in the Budget Action"
        Me.gBASearchAmount.Width = 104
        'gBASearchDesc
        Me.gBASearchDesc.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.gBASearchDesc.DataPropertyName = "gBASearchDesc"
        DataGridViewCellStyle60.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.gBASearchDesc.DefaultCellStyle = DataGridViewCellStyle60
        Me.gBASearchDesc.HeaderText = "Description from first line of B/A"
        Me.gBASearchDesc.MaxInputLength = 30
        Me.gBASearchDesc.MinimumWidth = 2
        Me.gBASearchDesc.Name = "gBASearchDesc"
        Me.gBASearchDesc.ReadOnly = True
        Me.gBASearchDesc.ToolTipText = "This is the Description of the first line in the Budget Action"
        Me.gBASearchDesc.Width = 200
        'GroupBox4
        Me.GroupBox4.Controls.Add(Me.qdtpBADateTo)
        Me.GroupBox4.Controls.Add(Me.TeltanorLabel71)
        Me.GroupBox4.Controls.Add(Me.TeltanorLabel61)
        Me.GroupBox4.Controls.Add(Me.qtbBANumberFrom)
        Me.GroupBox4.Controls.Add(Me.qcbBAMax)
        Me.GroupBox4.Controls.Add(Me.TeltanorLabel63)
        Me.GroupBox4.Controls.Add(Me.TeltanorLabel67)
        Me.GroupBox4.Controls.Add(Me.qdtpBADateFrom)
        Me.GroupBox4.Controls.Add(Me.TeltanorLabel62)
        Me.GroupBox4.Controls.Add(Me.qtbBANumberTo)
        Me.GroupBox4.Location = New System.Drawing.Point(6, 6)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(801, 53)
        Me.GroupBox4.TabIndex = 3
        Me.GroupBox4.TabStop = False
    End Sub

End Class
