Partial Class frmMain
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart10()
        Dim DataGridViewCellStyle121 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle122 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle123 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle124 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle125 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle126 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle127 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle128 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle129 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle130 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle131 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle132 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle133 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle134 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle135 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle136 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle137 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle138 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle139 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle140 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle141 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle142 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle143 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle144 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle145 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle146 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        '
        'TeltanorGridNET1
        '
        Me.TeltanorGridNET1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn1, Me.DataGridViewCheckBoxColumn1, Me.DataGridViewTextBoxColumn9, Me.DataGridViewButtonColumn1, Me.DataGridViewTextBoxColumn10, Me.DataGridViewTextBoxColumn11, Me.DataGridViewCheckBoxColumn2, Me.DataGridViewTextBoxColumn12, Me.DataGridViewTextBoxColumn13, Me.DataGridViewTextBoxColumn14, Me.DataGridViewComboBoxColumn1, Me.DataGridViewTextBoxColumn15, Me.DataGridViewTextBoxColumn16, Me.DataGridViewTextBoxColumn17, Me.DataGridViewTextBoxColumn18, Me.DataGridViewTextBoxColumn19, Me.DataGridViewTextBoxColumn20, Me.DataGridViewTextBoxColumn21, Me.DataGridViewTextBoxColumn22})
        Me.TeltanorGridNET1.ColumnType = TELTANORSystem.GUI.Controls.TELTANORGridNET.GridColumnType.StandardColumns
        DataGridViewCellStyle121.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle121.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle121.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        DataGridViewCellStyle121.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle121.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle121.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle121.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.TeltanorGridNET1.DefaultCellStyle = DataGridViewCellStyle121
        Me.TeltanorGridNET1.Editable = True
        Me.TeltanorGridNET1.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnKeystroke
        Me.TeltanorGridNET1.FileSaveLocation = ""
        Me.TeltanorGridNET1.GlobalGLDSYSDistrict = Nothing
        Me.TeltanorGridNET1.GridBold = False
        Me.TeltanorGridNET1.GridFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.TeltanorGridNET1.GrowingCombo = True
        Me.TeltanorGridNET1.HeaderBold = False
        Me.TeltanorGridNET1.HeaderFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TeltanorGridNET1.ImportAllowFixedLengthFile = False
        Me.TeltanorGridNET1.ImportAppendData = True
        Me.TeltanorGridNET1.ImportBypassRowsWithDuplicateData = False
        Me.TeltanorGridNET1.ImportColumns = 0
        Me.TeltanorGridNET1.ImportFileLocation = Nothing
        Me.TeltanorGridNET1.ImportFixedLengthFileFilter = ""
        Me.TeltanorGridNET1.ImportFixedLengthFileFilterCol = -1
        Me.TeltanorGridNET1.ImportMaximumRows = 10000
        Me.TeltanorGridNET1.ImportProcessEveryAcctLine = False
        Me.TeltanorGridNET1.ImportRemoveHeader = True
        Me.TeltanorGridNET1.ImportReturnFixedLengthFileRow = False
        Me.TeltanorGridNET1.InterceptTabs = True
        Me.TeltanorGridNET1.JustCalculateNoOfPages = False
        Me.TeltanorGridNET1.Location = New System.Drawing.Point(3, 106)
        Me.TeltanorGridNET1.Name = "TeltanorGridNET1"
        Me.TeltanorGridNET1.Persistence = False
        Me.TeltanorGridNET1.PresetNewAccountClassColumnWithWildCards = False
        Me.TeltanorGridNET1.ProcessBackTabKeyPressed = False
        DataGridViewCellStyle122.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle122.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle122.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle122.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle122.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle122.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle122.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.TeltanorGridNET1.RowHeadersDefaultCellStyle = DataGridViewCellStyle122
        Me.TeltanorGridNET1.RowHeight = 22
        Me.TeltanorGridNET1.Size = New System.Drawing.Size(1002, 398)
        Me.TeltanorGridNET1.SmartCombo = False
        Me.TeltanorGridNET1.TabIndex = 0
        Me.TeltanorGridNET1.Visible = False
        Me.TeltanorGridNET1.WordWrap = True
        '
        'DataGridViewTextBoxColumn1
        '
        Me.DataGridViewTextBoxColumn1.DataPropertyName = "gACAmount"
        DataGridViewCellStyle123.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle123.Format = "C2"
        Me.DataGridViewTextBoxColumn1.DefaultCellStyle = DataGridViewCellStyle123
        Me.DataGridViewTextBoxColumn1.HeaderText = "Amount"
        Me.DataGridViewTextBoxColumn1.MaxInputLength = 21
        Me.DataGridViewTextBoxColumn1.MinimumWidth = 2
        Me.DataGridViewTextBoxColumn1.Name = "DataGridViewTextBoxColumn1"
        Me.DataGridViewTextBoxColumn1.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewTextBoxColumn1.ToolTipText = "Type a dollar amount for adding, subtracting(-), or replacing the budget amount"
        Me.DataGridViewTextBoxColumn1.Width = 68
        '
        'DataGridViewCheckBoxColumn1
        '
        Me.DataGridViewCheckBoxColumn1.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.DataGridViewCheckBoxColumn1.DataPropertyName = "gACAmountMode"
        Me.DataGridViewCheckBoxColumn1.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.DataGridViewCheckBoxColumn1.HeaderText = "Replace Amount"
        Me.DataGridViewCheckBoxColumn1.Name = "DataGridViewCheckBoxColumn1"
        Me.DataGridViewCheckBoxColumn1.ToolTipText = "Check this box to replace the Adjusted Amount with the figure in the Amount column"
        Me.DataGridViewCheckBoxColumn1.Width = 60
        '
        'DataGridViewTextBoxColumn9
        '
        Me.DataGridViewTextBoxColumn9.DataPropertyName = "gACAmountNew"
        DataGridViewCellStyle124.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle124.Format = "C2"
        Me.DataGridViewTextBoxColumn9.DefaultCellStyle = DataGridViewCellStyle124
        Me.DataGridViewTextBoxColumn9.HeaderText = "Adjusted Amount"
        Me.DataGridViewTextBoxColumn9.MaxInputLength = 21
        Me.DataGridViewTextBoxColumn9.MinimumWidth = 2
        Me.DataGridViewTextBoxColumn9.Name = "DataGridViewTextBoxColumn9"
        Me.DataGridViewTextBoxColumn9.ReadOnly = True
        Me.DataGridViewTextBoxColumn9.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewTextBoxColumn9.ToolTipText = "The updated budget after adding, subtracting, or replacing the figure in the Amou" &
    "nt column"
        Me.DataGridViewTextBoxColumn9.Width = 103
        '
        'DataGridViewButtonColumn1
        '
        DataGridViewCellStyle125.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle125.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle125.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle125.NullValue = "UC"
        DataGridViewCellStyle125.SelectionForeColor = System.Drawing.Color.Blue
        Me.DataGridViewButtonColumn1.DefaultCellStyle = DataGridViewCellStyle125
        Me.DataGridViewButtonColumn1.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.DataGridViewButtonColumn1.HeaderText = "Enter Unit Cost"
        Me.DataGridViewButtonColumn1.Name = "DataGridViewButtonColumn1"
        Me.DataGridViewButtonColumn1.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewButtonColumn1.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.DataGridViewButtonColumn1.Text = "UC"
        Me.DataGridViewButtonColumn1.ToolTipText = "Click this button to enter a unit cost for the line"
        Me.DataGridViewButtonColumn1.Width = 76
        '
        'DataGridViewTextBoxColumn10
        '
        Me.DataGridViewTextBoxColumn10.DataPropertyName = "gACAmountOriginal"
        Me.DataGridViewTextBoxColumn10.HeaderText = "gACAmountOriginal"
        Me.DataGridViewTextBoxColumn10.Name = "DataGridViewTextBoxColumn10"
        Me.DataGridViewTextBoxColumn10.Visible = False
        Me.DataGridViewTextBoxColumn10.Width = 123
        '
        'DataGridViewTextBoxColumn11
        '
        Me.DataGridViewTextBoxColumn11.DataPropertyName = "gACFTE"
        DataGridViewCellStyle126.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle126.Format = "N4"
        Me.DataGridViewTextBoxColumn11.DefaultCellStyle = DataGridViewCellStyle126
        Me.DataGridViewTextBoxColumn11.HeaderText = "FTE"
        Me.DataGridViewTextBoxColumn11.MaxInputLength = 9
        Me.DataGridViewTextBoxColumn11.MinimumWidth = 2
        Me.DataGridViewTextBoxColumn11.Name = "DataGridViewTextBoxColumn11"
        Me.DataGridViewTextBoxColumn11.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewTextBoxColumn11.ToolTipText = "Type the number of full time equivalents for adding, subtracting, or replacing fo" &
    "r this account"
        Me.DataGridViewTextBoxColumn11.Width = 52
        '
        'DataGridViewCheckBoxColumn2
        '
        Me.DataGridViewCheckBoxColumn2.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.DataGridViewCheckBoxColumn2.DataPropertyName = "gACFTEMode"
        Me.DataGridViewCheckBoxColumn2.HeaderText = "Replace       FTE"
        Me.DataGridViewCheckBoxColumn2.Name = "DataGridViewCheckBoxColumn2"
        Me.DataGridViewCheckBoxColumn2.ToolTipText = "Check this box to replace the Adjusted FTE with the figure in the FTE column"
        Me.DataGridViewCheckBoxColumn2.Width = 60
        '
        'DataGridViewTextBoxColumn12
        '
        Me.DataGridViewTextBoxColumn12.DataPropertyName = "gACFTENew"
        DataGridViewCellStyle127.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle127.Format = "N4"
        Me.DataGridViewTextBoxColumn12.DefaultCellStyle = DataGridViewCellStyle127
        Me.DataGridViewTextBoxColumn12.HeaderText = "Adjusted FTE"
        Me.DataGridViewTextBoxColumn12.Name = "DataGridViewTextBoxColumn12"
        Me.DataGridViewTextBoxColumn12.ReadOnly = True
        Me.DataGridViewTextBoxColumn12.ToolTipText = "The updated FTE after adding, subtracting, or replacing the figure in the FTE column"
        Me.DataGridViewTextBoxColumn12.Width = 88
        '
        'DataGridViewTextBoxColumn13
        '
        Me.DataGridViewTextBoxColumn13.DataPropertyName = "gACFTEOriginal"
        Me.DataGridViewTextBoxColumn13.HeaderText = "gACFTEOriginal"
        Me.DataGridViewTextBoxColumn13.Name = "DataGridViewTextBoxColumn13"
        Me.DataGridViewTextBoxColumn13.Visible = False
        Me.DataGridViewTextBoxColumn13.Width = 107
        '
        'DataGridViewTextBoxColumn14
        '
        Me.DataGridViewTextBoxColumn14.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.DataGridViewTextBoxColumn14.DataPropertyName = "gACDesc"
        DataGridViewCellStyle128.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.DataGridViewTextBoxColumn14.DefaultCellStyle = DataGridViewCellStyle128
        Me.DataGridViewTextBoxColumn14.HeaderText = "Detail Line Description"
        Me.DataGridViewTextBoxColumn14.MaxInputLength = 30
        Me.DataGridViewTextBoxColumn14.MinimumWidth = 2
        Me.DataGridViewTextBoxColumn14.Name = "DataGridViewTextBoxColumn14"
        Me.DataGridViewTextBoxColumn14.ToolTipText = "Type the description for the budget detail line that the system creates to adjust" &
    " the budget or FTE for this account"
        Me.DataGridViewTextBoxColumn14.Width = 200
        '
        'DataGridViewComboBoxColumn1
        '
        Me.DataGridViewComboBoxColumn1.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.DataGridViewComboBoxColumn1.DataPropertyName = "gACStatus"
        DataGridViewCellStyle129.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.DataGridViewComboBoxColumn1.DefaultCellStyle = DataGridViewCellStyle129
        Me.DataGridViewComboBoxColumn1.HeaderText = "Status"
        Me.DataGridViewComboBoxColumn1.Items.AddRange(New Object() {"Open", "Closed", "Locked"})
        Me.DataGridViewComboBoxColumn1.MinimumWidth = 2
        Me.DataGridViewComboBoxColumn1.Name = "DataGridViewComboBoxColumn1"
        Me.DataGridViewComboBoxColumn1.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewComboBoxColumn1.ToolTipText = "Set the status for this detail line as Open, Closed or Locked"
        Me.DataGridViewComboBoxColumn1.Width = 60
        '
        'DataGridViewTextBoxColumn15
        '
        Me.DataGridViewTextBoxColumn15.DataPropertyName = "gACAuditID"
        DataGridViewCellStyle130.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.DataGridViewTextBoxColumn15.DefaultCellStyle = DataGridViewCellStyle130
        Me.DataGridViewTextBoxColumn15.HeaderText = "Audit ID"
        Me.DataGridViewTextBoxColumn15.MinimumWidth = 2
        Me.DataGridViewTextBoxColumn15.Name = "DataGridViewTextBoxColumn15"
        Me.DataGridViewTextBoxColumn15.ReadOnly = True
        Me.DataGridViewTextBoxColumn15.ToolTipText = "Audit ID of last person to change this detail line"
        Me.DataGridViewTextBoxColumn15.Width = 65
        '
        'DataGridViewTextBoxColumn16
        '
        Me.DataGridViewTextBoxColumn16.DataPropertyName = "gACAuditDateandTime"
        DataGridViewCellStyle131.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.DataGridViewTextBoxColumn16.DefaultCellStyle = DataGridViewCellStyle131
        Me.DataGridViewTextBoxColumn16.HeaderText = "Audit Date"
        Me.DataGridViewTextBoxColumn16.MinimumWidth = 2
        Me.DataGridViewTextBoxColumn16.Name = "DataGridViewTextBoxColumn16"
        Me.DataGridViewTextBoxColumn16.ReadOnly = True
        Me.DataGridViewTextBoxColumn16.ToolTipText = "Date the last time this detail line changed"
        Me.DataGridViewTextBoxColumn16.Width = 76
        '
        'DataGridViewTextBoxColumn17
        '
        Me.DataGridViewTextBoxColumn17.DataPropertyName = "gACSourceID"
        DataGridViewCellStyle132.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.DataGridViewTextBoxColumn17.DefaultCellStyle = DataGridViewCellStyle132
        Me.DataGridViewTextBoxColumn17.HeaderText = "Source ID"
        Me.DataGridViewTextBoxColumn17.MinimumWidth = 2
        Me.DataGridViewTextBoxColumn17.Name = "DataGridViewTextBoxColumn17"
        Me.DataGridViewTextBoxColumn17.ReadOnly = True
        Me.DataGridViewTextBoxColumn17.ToolTipText = "Source program that last changed this detail line"
        Me.DataGridViewTextBoxColumn17.Width = 74
        '
        'DataGridViewTextBoxColumn18
        '
        Me.DataGridViewTextBoxColumn18.DataPropertyName = "gACLine"
        Me.DataGridViewTextBoxColumn18.HeaderText = "gACLine"
        Me.DataGridViewTextBoxColumn18.Name = "DataGridViewTextBoxColumn18"
        Me.DataGridViewTextBoxColumn18.Visible = False
        Me.DataGridViewTextBoxColumn18.Width = 72
        '
        'DataGridViewTextBoxColumn19
        '
        Me.DataGridViewTextBoxColumn19.DataPropertyName = "gACAuditDate"
        Me.DataGridViewTextBoxColumn19.HeaderText = "gACAuditDate"
        Me.DataGridViewTextBoxColumn19.Name = "DataGridViewTextBoxColumn19"
        Me.DataGridViewTextBoxColumn19.Visible = False
        Me.DataGridViewTextBoxColumn19.Width = 99
        '
        'DataGridViewTextBoxColumn20
        '
        Me.DataGridViewTextBoxColumn20.DataPropertyName = "gACAuditTime"
        Me.DataGridViewTextBoxColumn20.HeaderText = "gACAuditTime"
        Me.DataGridViewTextBoxColumn20.Name = "DataGridViewTextBoxColumn20"
        Me.DataGridViewTextBoxColumn20.Visible = False
        Me.DataGridViewTextBoxColumn20.Width = 99
        '
        'DataGridViewTextBoxColumn21
        '
        Me.DataGridViewTextBoxColumn21.DataPropertyName = "gACStatus2"
        Me.DataGridViewTextBoxColumn21.HeaderText = "gACStatus2"
        Me.DataGridViewTextBoxColumn21.Name = "DataGridViewTextBoxColumn21"
        Me.DataGridViewTextBoxColumn21.Visible = False
        Me.DataGridViewTextBoxColumn21.Width = 88
        '
        'DataGridViewTextBoxColumn22
        '
        Me.DataGridViewTextBoxColumn22.DataPropertyName = "gACOdometer"
        Me.DataGridViewTextBoxColumn22.HeaderText = "gACOdometer"
        Me.DataGridViewTextBoxColumn22.Name = "DataGridViewTextBoxColumn22"
        Me.DataGridViewTextBoxColumn22.Visible = False
        Me.DataGridViewTextBoxColumn22.Width = 98
        '
        'TeltanorLabel39
        '
        Me.TeltanorLabel39.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.TeltanorLabel39.AutoSize = True
        Me.TeltanorLabel39.BorderColor = System.Drawing.Color.Blue
        Me.TeltanorLabel39.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.TeltanorLabel39.BorderWidth = 1.3!
        Me.TeltanorLabel39.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TeltanorLabel39.Location = New System.Drawing.Point(703, 513)
        Me.TeltanorLabel39.Name = "TeltanorLabel39"
        Me.TeltanorLabel39.OnFocusForeColor = System.Drawing.Color.Blue
        Me.TeltanorLabel39.Size = New System.Drawing.Size(90, 13)
        Me.TeltanorLabel39.TabIndex = 137
        Me.TeltanorLabel39.Text = "Affect of Change:"
        Me.TeltanorLabel39.WillDrawBorder = True
        '
        'TeltanorLabel40
        '
        Me.TeltanorLabel40.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.TeltanorLabel40.AutoSize = True
        Me.TeltanorLabel40.BorderColor = System.Drawing.Color.Blue
        Me.TeltanorLabel40.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.TeltanorLabel40.BorderWidth = 1.3!
        Me.TeltanorLabel40.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TeltanorLabel40.Location = New System.Drawing.Point(507, 513)
        Me.TeltanorLabel40.Name = "TeltanorLabel40"
        Me.TeltanorLabel40.OnFocusForeColor = System.Drawing.Color.Blue
        Me.TeltanorLabel40.Size = New System.Drawing.Size(87, 13)
        Me.TeltanorLabel40.TabIndex = 135
        Me.TeltanorLabel40.Text = "Current Working:"
        Me.TeltanorLabel40.WillDrawBorder = True
        '
        'TeltanorLabel43
        '
        Me.TeltanorLabel43.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.TeltanorLabel43.AutoSize = True
        Me.TeltanorLabel43.BorderColor = System.Drawing.Color.Blue
        Me.TeltanorLabel43.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.TeltanorLabel43.BorderWidth = 1.3!
        Me.TeltanorLabel43.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TeltanorLabel43.Location = New System.Drawing.Point(327, 513)
        Me.TeltanorLabel43.Name = "TeltanorLabel43"
        Me.TeltanorLabel43.OnFocusForeColor = System.Drawing.Color.Blue
        Me.TeltanorLabel43.Size = New System.Drawing.Size(94, 13)
        Me.TeltanorLabel43.TabIndex = 133
        Me.TeltanorLabel43.Text = "Unit Cost per FTE:"
        Me.TeltanorLabel43.WillDrawBorder = True
        '
        'TeltanorLabel44
        '
        Me.TeltanorLabel44.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.TeltanorLabel44.AutoSize = True
        Me.TeltanorLabel44.BorderColor = System.Drawing.Color.Blue
        Me.TeltanorLabel44.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.TeltanorLabel44.BorderWidth = 1.3!
        Me.TeltanorLabel44.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TeltanorLabel44.Location = New System.Drawing.Point(190, 513)
        Me.TeltanorLabel44.Name = "TeltanorLabel44"
        Me.TeltanorLabel44.OnFocusForeColor = System.Drawing.Color.Blue
        Me.TeltanorLabel44.Size = New System.Drawing.Size(57, 13)
        Me.TeltanorLabel44.TabIndex = 131
        Me.TeltanorLabel44.Text = "Total FTE:"
        Me.TeltanorLabel44.WillDrawBorder = True
        '
        'TeltanorLabel51
        '
        Me.TeltanorLabel51.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.TeltanorLabel51.AutoSize = True
        Me.TeltanorLabel51.BorderColor = System.Drawing.Color.Blue
        Me.TeltanorLabel51.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.TeltanorLabel51.BorderWidth = 1.3!
        Me.TeltanorLabel51.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TeltanorLabel51.Location = New System.Drawing.Point(9, 513)
        Me.TeltanorLabel51.Name = "TeltanorLabel51"
        Me.TeltanorLabel51.OnFocusForeColor = System.Drawing.Color.Blue
        Me.TeltanorLabel51.Size = New System.Drawing.Size(73, 13)
        Me.TeltanorLabel51.TabIndex = 129
        Me.TeltanorLabel51.Text = "Total Amount:"
        Me.TeltanorLabel51.WillDrawBorder = True
        '
        'TeltanorGridNET2
        '
        Me.TeltanorGridNET2.AllowAddNew = True
        Me.TeltanorGridNET2.AllowUserToDeleteRows = False
        Me.TeltanorGridNET2.AllowUserToOrderColumns = True
        Me.TeltanorGridNET2.AllowUserToResizeRows = False
        DataGridViewCellStyle133.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.TeltanorGridNET2.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle133
        Me.TeltanorGridNET2.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TeltanorGridNET2.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
        Me.TeltanorGridNET2.AutoTabInReadOnlyCell = False
        Me.TeltanorGridNET2.ChangeCellOnRightClick = False
        DataGridViewCellStyle134.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle134.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle134.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle134.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle134.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle134.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle134.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.TeltanorGridNET2.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle134
        Me.TeltanorGridNET2.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.TeltanorGridNET2.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn23, Me.DataGridViewCheckBoxColumn3, Me.DataGridViewTextBoxColumn24, Me.DataGridViewButtonColumn2, Me.DataGridViewTextBoxColumn25, Me.DataGridViewTextBoxColumn26, Me.DataGridViewCheckBoxColumn4, Me.DataGridViewTextBoxColumn27, Me.DataGridViewTextBoxColumn28, Me.DataGridViewTextBoxColumn29, Me.DataGridViewComboBoxColumn2, Me.DataGridViewTextBoxColumn30, Me.DataGridViewTextBoxColumn31, Me.DataGridViewTextBoxColumn32, Me.DataGridViewTextBoxColumn33, Me.DataGridViewTextBoxColumn34, Me.DataGridViewTextBoxColumn35, Me.DataGridViewTextBoxColumn36, Me.DataGridViewTextBoxColumn37})
        Me.TeltanorGridNET2.ColumnType = TELTANORSystem.GUI.Controls.TELTANORGridNET.GridColumnType.StandardColumns
        DataGridViewCellStyle135.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle135.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle135.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        DataGridViewCellStyle135.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle135.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle135.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle135.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.TeltanorGridNET2.DefaultCellStyle = DataGridViewCellStyle135
        Me.TeltanorGridNET2.Editable = True
        Me.TeltanorGridNET2.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnKeystroke
        Me.TeltanorGridNET2.FileSaveLocation = ""
        Me.TeltanorGridNET2.GlobalGLDSYSDistrict = Nothing
        Me.TeltanorGridNET2.GridBold = False
        Me.TeltanorGridNET2.GridFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.TeltanorGridNET2.GrowingCombo = True
        Me.TeltanorGridNET2.HeaderBold = False
        Me.TeltanorGridNET2.HeaderFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TeltanorGridNET2.ImportAllowFixedLengthFile = False
        Me.TeltanorGridNET2.ImportAppendData = True
        Me.TeltanorGridNET2.ImportBypassRowsWithDuplicateData = False
        Me.TeltanorGridNET2.ImportColumns = 0
        Me.TeltanorGridNET2.ImportFileLocation = Nothing
        Me.TeltanorGridNET2.ImportFixedLengthFileFilter = ""
        Me.TeltanorGridNET2.ImportFixedLengthFileFilterCol = -1
        Me.TeltanorGridNET2.ImportMaximumRows = 10000
        Me.TeltanorGridNET2.ImportProcessEveryAcctLine = False
        Me.TeltanorGridNET2.ImportRemoveHeader = True
        Me.TeltanorGridNET2.ImportReturnFixedLengthFileRow = False
        Me.TeltanorGridNET2.InterceptTabs = True
        Me.TeltanorGridNET2.JustCalculateNoOfPages = False
        Me.TeltanorGridNET2.Location = New System.Drawing.Point(3, 106)
        Me.TeltanorGridNET2.Name = "TeltanorGridNET2"
        Me.TeltanorGridNET2.Persistence = False
        Me.TeltanorGridNET2.PresetNewAccountClassColumnWithWildCards = False
        Me.TeltanorGridNET2.ProcessBackTabKeyPressed = False
        DataGridViewCellStyle136.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle136.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle136.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle136.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle136.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle136.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle136.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.TeltanorGridNET2.RowHeadersDefaultCellStyle = DataGridViewCellStyle136
        Me.TeltanorGridNET2.RowHeight = 22
        Me.TeltanorGridNET2.Size = New System.Drawing.Size(1002, 398)
        Me.TeltanorGridNET2.SmartCombo = False
        Me.TeltanorGridNET2.TabIndex = 0
        Me.TeltanorGridNET2.Visible = False
        Me.TeltanorGridNET2.WordWrap = True
        '
        'DataGridViewTextBoxColumn23
        '
        Me.DataGridViewTextBoxColumn23.DataPropertyName = "gACAmount"
        DataGridViewCellStyle137.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle137.Format = "C2"
        Me.DataGridViewTextBoxColumn23.DefaultCellStyle = DataGridViewCellStyle137
        Me.DataGridViewTextBoxColumn23.HeaderText = "Amount"
        Me.DataGridViewTextBoxColumn23.MaxInputLength = 21
        Me.DataGridViewTextBoxColumn23.MinimumWidth = 2
        Me.DataGridViewTextBoxColumn23.Name = "DataGridViewTextBoxColumn23"
        Me.DataGridViewTextBoxColumn23.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewTextBoxColumn23.ToolTipText = "Type a dollar amount for adding, subtracting(-), or replacing the budget amount"
        Me.DataGridViewTextBoxColumn23.Width = 68
        '
        'DataGridViewCheckBoxColumn3
        '
        Me.DataGridViewCheckBoxColumn3.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.DataGridViewCheckBoxColumn3.DataPropertyName = "gACAmountMode"
        Me.DataGridViewCheckBoxColumn3.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.DataGridViewCheckBoxColumn3.HeaderText = "Replace Amount"
        Me.DataGridViewCheckBoxColumn3.Name = "DataGridViewCheckBoxColumn3"
        Me.DataGridViewCheckBoxColumn3.ToolTipText = "Check this box to replace the Adjusted Amount with the figure in the Amount colum" &
    "n"
        Me.DataGridViewCheckBoxColumn3.Width = 60
        '
        'DataGridViewTextBoxColumn24
        '
        Me.DataGridViewTextBoxColumn24.DataPropertyName = "gACAmountNew"
        DataGridViewCellStyle138.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle138.Format = "C2"
        Me.DataGridViewTextBoxColumn24.DefaultCellStyle = DataGridViewCellStyle138
        Me.DataGridViewTextBoxColumn24.HeaderText = "Adjusted Amount"
        Me.DataGridViewTextBoxColumn24.MaxInputLength = 21
        Me.DataGridViewTextBoxColumn24.MinimumWidth = 2
        Me.DataGridViewTextBoxColumn24.Name = "DataGridViewTextBoxColumn24"
        Me.DataGridViewTextBoxColumn24.ReadOnly = True
        Me.DataGridViewTextBoxColumn24.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewTextBoxColumn24.ToolTipText = "The updated budget after adding, subtracting, or replacing the figure in the Amou" &
    "nt column"
        Me.DataGridViewTextBoxColumn24.Width = 103
        '
        'DataGridViewButtonColumn2
        '
        DataGridViewCellStyle139.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle139.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle139.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle139.NullValue = "UC"
        DataGridViewCellStyle139.SelectionForeColor = System.Drawing.Color.Blue
        Me.DataGridViewButtonColumn2.DefaultCellStyle = DataGridViewCellStyle139
        Me.DataGridViewButtonColumn2.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.DataGridViewButtonColumn2.HeaderText = "Enter Unit Cost"
        Me.DataGridViewButtonColumn2.Name = "DataGridViewButtonColumn2"
        Me.DataGridViewButtonColumn2.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewButtonColumn2.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.DataGridViewButtonColumn2.Text = "UC"
        Me.DataGridViewButtonColumn2.ToolTipText = "Click this button to enter a unit cost for the line"
        Me.DataGridViewButtonColumn2.Width = 76
        '
        'DataGridViewTextBoxColumn25
        '
        Me.DataGridViewTextBoxColumn25.DataPropertyName = "gACAmountOriginal"
        Me.DataGridViewTextBoxColumn25.HeaderText = "gACAmountOriginal"
        Me.DataGridViewTextBoxColumn25.Name = "DataGridViewTextBoxColumn25"
        Me.DataGridViewTextBoxColumn25.Visible = False
        Me.DataGridViewTextBoxColumn25.Width = 123
        '
        'DataGridViewTextBoxColumn26
        '
        Me.DataGridViewTextBoxColumn26.DataPropertyName = "gACFTE"
        DataGridViewCellStyle140.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle140.Format = "N4"
        Me.DataGridViewTextBoxColumn26.DefaultCellStyle = DataGridViewCellStyle140
        Me.DataGridViewTextBoxColumn26.HeaderText = "FTE"
        Me.DataGridViewTextBoxColumn26.MaxInputLength = 9
        Me.DataGridViewTextBoxColumn26.MinimumWidth = 2
        Me.DataGridViewTextBoxColumn26.Name = "DataGridViewTextBoxColumn26"
        Me.DataGridViewTextBoxColumn26.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewTextBoxColumn26.ToolTipText = "Type the number of full time equivalents for adding, subtracting, or replacing fo" &
    "r this account"
        Me.DataGridViewTextBoxColumn26.Width = 52
        '
        'DataGridViewCheckBoxColumn4
        '
        Me.DataGridViewCheckBoxColumn4.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.DataGridViewCheckBoxColumn4.DataPropertyName = "gACFTEMode"
        Me.DataGridViewCheckBoxColumn4.HeaderText = "Replace       FTE"
        Me.DataGridViewCheckBoxColumn4.Name = "DataGridViewCheckBoxColumn4"
        Me.DataGridViewCheckBoxColumn4.ToolTipText = "Check this box to replace the Adjusted FTE with the figure in the FTE column"
        Me.DataGridViewCheckBoxColumn4.Width = 60
        '
        'DataGridViewTextBoxColumn27
        '
        Me.DataGridViewTextBoxColumn27.DataPropertyName = "gACFTENew"
        DataGridViewCellStyle141.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle141.Format = "N4"
        Me.DataGridViewTextBoxColumn27.DefaultCellStyle = DataGridViewCellStyle141
        Me.DataGridViewTextBoxColumn27.HeaderText = "Adjusted FTE"
        Me.DataGridViewTextBoxColumn27.Name = "DataGridViewTextBoxColumn27"
        Me.DataGridViewTextBoxColumn27.ReadOnly = True
        Me.DataGridViewTextBoxColumn27.ToolTipText = "The updated FTE after adding, subtracting, or replacing the figure in the FTE column"
        Me.DataGridViewTextBoxColumn27.Width = 88
        '
        'DataGridViewTextBoxColumn28
        '
        Me.DataGridViewTextBoxColumn28.DataPropertyName = "gACFTEOriginal"
        Me.DataGridViewTextBoxColumn28.HeaderText = "gACFTEOriginal"
        Me.DataGridViewTextBoxColumn28.Name = "DataGridViewTextBoxColumn28"
        Me.DataGridViewTextBoxColumn28.Visible = False
        Me.DataGridViewTextBoxColumn28.Width = 107
        '
        'DataGridViewTextBoxColumn29
        '
        Me.DataGridViewTextBoxColumn29.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.DataGridViewTextBoxColumn29.DataPropertyName = "gACDesc"
        DataGridViewCellStyle142.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.DataGridViewTextBoxColumn29.DefaultCellStyle = DataGridViewCellStyle142
        Me.DataGridViewTextBoxColumn29.HeaderText = "Detail Line Description"
        Me.DataGridViewTextBoxColumn29.MaxInputLength = 30
        Me.DataGridViewTextBoxColumn29.MinimumWidth = 2
        Me.DataGridViewTextBoxColumn29.Name = "DataGridViewTextBoxColumn29"
        Me.DataGridViewTextBoxColumn29.ToolTipText = "Type the description for the budget detail line that the system creates to adjust" &
    " the budget or FTE for this account"
        Me.DataGridViewTextBoxColumn29.Width = 200
        '
        'DataGridViewComboBoxColumn2
        '
        Me.DataGridViewComboBoxColumn2.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.DataGridViewComboBoxColumn2.DataPropertyName = "gACStatus"
        DataGridViewCellStyle143.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.DataGridViewComboBoxColumn2.DefaultCellStyle = DataGridViewCellStyle143
        Me.DataGridViewComboBoxColumn2.HeaderText = "Status"
        Me.DataGridViewComboBoxColumn2.Items.AddRange(New Object() {"Open", "Closed", "Locked"})
        Me.DataGridViewComboBoxColumn2.MinimumWidth = 2
        Me.DataGridViewComboBoxColumn2.Name = "DataGridViewComboBoxColumn2"
        Me.DataGridViewComboBoxColumn2.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewComboBoxColumn2.ToolTipText = "Set the status for this detail line as Open, Closed or Locked"
        Me.DataGridViewComboBoxColumn2.Width = 60
        '
        'DataGridViewTextBoxColumn30
        '
        Me.DataGridViewTextBoxColumn30.DataPropertyName = "gACAuditID"
        DataGridViewCellStyle144.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.DataGridViewTextBoxColumn30.DefaultCellStyle = DataGridViewCellStyle144
        Me.DataGridViewTextBoxColumn30.HeaderText = "Audit ID"
        Me.DataGridViewTextBoxColumn30.MinimumWidth = 2
        Me.DataGridViewTextBoxColumn30.Name = "DataGridViewTextBoxColumn30"
        Me.DataGridViewTextBoxColumn30.ReadOnly = True
        Me.DataGridViewTextBoxColumn30.ToolTipText = "Audit ID of last person to change this detail line"
        Me.DataGridViewTextBoxColumn30.Width = 65
        '
        'DataGridViewTextBoxColumn31
        '
        Me.DataGridViewTextBoxColumn31.DataPropertyName = "gACAuditDateandTime"
        DataGridViewCellStyle145.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.DataGridViewTextBoxColumn31.DefaultCellStyle = DataGridViewCellStyle145
        Me.DataGridViewTextBoxColumn31.HeaderText = "Audit Date"
        Me.DataGridViewTextBoxColumn31.MinimumWidth = 2
        Me.DataGridViewTextBoxColumn31.Name = "DataGridViewTextBoxColumn31"
        Me.DataGridViewTextBoxColumn31.ReadOnly = True
        Me.DataGridViewTextBoxColumn31.ToolTipText = "Date the last time this detail line changed"
        Me.DataGridViewTextBoxColumn31.Width = 76
        '
        'DataGridViewTextBoxColumn32
        '
        Me.DataGridViewTextBoxColumn32.DataPropertyName = "gACSourceID"
        DataGridViewCellStyle146.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.DataGridViewTextBoxColumn32.DefaultCellStyle = DataGridViewCellStyle146
        Me.DataGridViewTextBoxColumn32.HeaderText = "Source ID"
        Me.DataGridViewTextBoxColumn32.MinimumWidth = 2
        Me.DataGridViewTextBoxColumn32.Name = "DataGridViewTextBoxColumn32"
        Me.DataGridViewTextBoxColumn32.ReadOnly = True
        Me.DataGridViewTextBoxColumn32.ToolTipText = "Source program that last changed this detail line"
        Me.DataGridViewTextBoxColumn32.Width = 74
        '
        'DataGridViewTextBoxColumn33
        '
        Me.DataGridViewTextBoxColumn33.DataPropertyName = "gACLine"
        Me.DataGridViewTextBoxColumn33.HeaderText = "gACLine"
        Me.DataGridViewTextBoxColumn33.Name = "DataGridViewTextBoxColumn33"
        Me.DataGridViewTextBoxColumn33.Visible = False
        Me.DataGridViewTextBoxColumn33.Width = 72
        '
        'DataGridViewTextBoxColumn34
        '
        Me.DataGridViewTextBoxColumn34.DataPropertyName = "gACAuditDate"
        Me.DataGridViewTextBoxColumn34.HeaderText = "gACAuditDate"
        Me.DataGridViewTextBoxColumn34.Name = "DataGridViewTextBoxColumn34"
        Me.DataGridViewTextBoxColumn34.Visible = False
        Me.DataGridViewTextBoxColumn34.Width = 99
        '
        'DataGridViewTextBoxColumn35
        '
        Me.DataGridViewTextBoxColumn35.DataPropertyName = "gACAuditTime"
        Me.DataGridViewTextBoxColumn35.HeaderText = "gACAuditTime"
        Me.DataGridViewTextBoxColumn35.Name = "DataGridViewTextBoxColumn35"
        Me.DataGridViewTextBoxColumn35.Visible = False
        Me.DataGridViewTextBoxColumn35.Width = 99
        '
        'DataGridViewTextBoxColumn36
        '
        Me.DataGridViewTextBoxColumn36.DataPropertyName = "gACStatus2"
        Me.DataGridViewTextBoxColumn36.HeaderText = "gACStatus2"
        Me.DataGridViewTextBoxColumn36.Name = "DataGridViewTextBoxColumn36"
        Me.DataGridViewTextBoxColumn36.Visible = False
        Me.DataGridViewTextBoxColumn36.Width = 88
        '
        'DataGridViewTextBoxColumn37
        '
        Me.DataGridViewTextBoxColumn37.DataPropertyName = "gACOdometer"
        Me.DataGridViewTextBoxColumn37.HeaderText = "gACOdometer"
        Me.DataGridViewTextBoxColumn37.Name = "DataGridViewTextBoxColumn37"
        Me.DataGridViewTextBoxColumn37.Visible = False
        Me.DataGridViewTextBoxColumn37.Width = 98
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.TeltanorLabel53)
        Me.GroupBox1.Controls.Add(Me.TeltanorTextBox11)
        Me.GroupBox1.Controls.Add(Me.TeltanorLabel54)
        Me.GroupBox1.Controls.Add(Me.TeltanorTextBox12)
        Me.GroupBox1.Controls.Add(Me.TeltanorLabel55)
        Me.GroupBox1.Controls.Add(Me.TeltanorTextBox13)
        Me.GroupBox1.Controls.Add(Me.TeltanorLabel56)
        Me.GroupBox1.Controls.Add(Me.TeltanorTextBox14)
        Me.GroupBox1.Controls.Add(Me.TeltanorLabel57)
        Me.GroupBox1.Controls.Add(Me.TeltanorLabel58)
        Me.GroupBox1.Controls.Add(Me.TeltanorLabel59)
        Me.GroupBox1.Controls.Add(Me.TeltanorComboBox1)
        Me.GroupBox1.Controls.Add(Me.TeltanorTextBox15)
        Me.GroupBox1.Controls.Add(Me.TeltanorAccountClass10)
        Me.GroupBox1.Location = New System.Drawing.Point(8, 3)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(992, 97)
        Me.GroupBox1.TabIndex = 3
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Account Information"
        '
        'TeltanorLabel53
        '
        Me.TeltanorLabel53.AutoSize = True
        Me.TeltanorLabel53.BorderColor = System.Drawing.Color.Blue
        Me.TeltanorLabel53.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.TeltanorLabel53.BorderWidth = 1.3!
        Me.TeltanorLabel53.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TeltanorLabel53.Location = New System.Drawing.Point(460, 65)
        Me.TeltanorLabel53.Name = "TeltanorLabel53"
        Me.TeltanorLabel53.OnFocusForeColor = System.Drawing.Color.Blue
        Me.TeltanorLabel53.Size = New System.Drawing.Size(63, 13)
        Me.TeltanorLabel53.TabIndex = 127
        Me.TeltanorLabel53.Text = "State Code:"
        Me.TeltanorLabel53.WillDrawBorder = True
        '
        'TeltanorLabel54
        '
        Me.TeltanorLabel54.AutoSize = True
        Me.TeltanorLabel54.BorderColor = System.Drawing.Color.Blue
        Me.TeltanorLabel54.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.TeltanorLabel54.BorderWidth = 1.3!
        Me.TeltanorLabel54.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TeltanorLabel54.Location = New System.Drawing.Point(823, 68)
        Me.TeltanorLabel54.Name = "TeltanorLabel54"
        Me.TeltanorLabel54.OnFocusForeColor = System.Drawing.Color.Blue
        Me.TeltanorLabel54.Size = New System.Drawing.Size(45, 13)
        Me.TeltanorLabel54.TabIndex = 124
        Me.TeltanorLabel54.Text = "Actuals:"
        Me.TeltanorLabel54.Visible = False
        Me.TeltanorLabel54.WillDrawBorder = True
        '
        'TeltanorTextBox12
        '
        Me.TeltanorTextBox12.AllowNegativeNumbers = False
        Me.TeltanorTextBox12.AssociateLabel = Nothing
        Me.TeltanorTextBox12.AssociateLabelAutoSize = False
        Me.TeltanorTextBox12.AssociateLabelHighlightOnFocus = True
        Me.TeltanorTextBox12.AssociateLabelPadding = 5
        Me.TeltanorTextBox12.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.qpCapLabNone
        Me.TeltanorTextBox12.AssociateLabelText = "TeltanorTextBox4<label>"
        Me.TeltanorTextBox12.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TeltanorTextBox12.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TeltanorTextBox12.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.TeltanorTextBox12.ChangeBackColorOnFocus = True
        Me.TeltanorTextBox12.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.qpText
        Me.TeltanorTextBox12.Editable = True
        Me.TeltanorTextBox12.EnforceLowerCase = False
        Me.TeltanorTextBox12.EnforceNormalCase = False
        Me.TeltanorTextBox12.EnforceUpperCase = False
        Me.TeltanorTextBox12.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TeltanorTextBox12.HasAssociateLabel = False
        Me.TeltanorTextBox12.Location = New System.Drawing.Point(874, 63)
        Me.TeltanorTextBox12.MoneyPrecision = 2
        Me.TeltanorTextBox12.Name = "TeltanorTextBox12"
        Me.TeltanorTextBox12.Size = New System.Drawing.Size(95, 20)
        Me.TeltanorTextBox12.StripTabsAndNewlinesFromClipboardText = False
        Me.TeltanorTextBox12.StripTabsFromClipboardText = True
        Me.TeltanorTextBox12.TabIndex = 7
        Me.TeltanorTextBox12.Visible = False
        '
        'TeltanorLabel55
        '
        Me.TeltanorLabel55.AutoSize = True
        Me.TeltanorLabel55.BorderColor = System.Drawing.Color.Blue
        Me.TeltanorLabel55.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.TeltanorLabel55.BorderWidth = 1.3!
        Me.TeltanorLabel55.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TeltanorLabel55.Location = New System.Drawing.Point(254, 65)
        Me.TeltanorLabel55.Name = "TeltanorLabel55"
        Me.TeltanorLabel55.OnFocusForeColor = System.Drawing.Color.Blue
        Me.TeltanorLabel55.Size = New System.Drawing.Size(46, 13)
        Me.TeltanorLabel55.TabIndex = 121
        Me.TeltanorLabel55.Text = "Pseudo:"
        Me.TeltanorLabel55.WillDrawBorder = True
        '
        'TeltanorLabel56
        '
        Me.TeltanorLabel56.AutoSize = True
        Me.TeltanorLabel56.BorderColor = System.Drawing.Color.Blue
        Me.TeltanorLabel56.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.TeltanorLabel56.BorderWidth = 1.3!
        Me.TeltanorLabel56.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TeltanorLabel56.Location = New System.Drawing.Point(791, 42)
        Me.TeltanorLabel56.Name = "TeltanorLabel56"
        Me.TeltanorLabel56.OnFocusForeColor = System.Drawing.Color.Blue
        Me.TeltanorLabel56.Size = New System.Drawing.Size(77, 13)
        Me.TeltanorLabel56.TabIndex = 118
        Me.TeltanorLabel56.Text = "Actuals Model:"
        Me.TeltanorLabel56.Visible = False
        Me.TeltanorLabel56.WillDrawBorder = True
        '
        'TeltanorTextBox14
        '
        Me.TeltanorTextBox14.AllowNegativeNumbers = False
        Me.TeltanorTextBox14.AssociateLabel = Nothing
        Me.TeltanorTextBox14.AssociateLabelAutoSize = False
        Me.TeltanorTextBox14.AssociateLabelHighlightOnFocus = True
        Me.TeltanorTextBox14.AssociateLabelPadding = 5
        Me.TeltanorTextBox14.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.qpCapLabNone
        Me.TeltanorTextBox14.AssociateLabelText = "TeltanorTextBox2<label>"
        Me.TeltanorTextBox14.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TeltanorTextBox14.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TeltanorTextBox14.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.TeltanorTextBox14.ChangeBackColorOnFocus = True
        Me.TeltanorTextBox14.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.qpText
        Me.TeltanorTextBox14.Editable = True
        Me.TeltanorTextBox14.EnforceLowerCase = False
        Me.TeltanorTextBox14.EnforceNormalCase = False
        Me.TeltanorTextBox14.EnforceUpperCase = False
        Me.TeltanorTextBox14.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TeltanorTextBox14.HasAssociateLabel = False
        Me.TeltanorTextBox14.Location = New System.Drawing.Point(874, 39)
        Me.TeltanorTextBox14.MoneyPrecision = 2
        Me.TeltanorTextBox14.Name = "TeltanorTextBox14"
        Me.TeltanorTextBox14.Size = New System.Drawing.Size(34, 20)
        Me.TeltanorTextBox14.StripTabsAndNewlinesFromClipboardText = False
        Me.TeltanorTextBox14.StripTabsFromClipboardText = True
        Me.TeltanorTextBox14.TabIndex = 6
    End Sub

End Class
