<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmUnitCost
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.TeltanorLabel12 = New TELTANORSystem.GUI.Controls.TELTANORLabel()
        Me.qtbUnitCost = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.TeltanorLabel1 = New TELTANORSystem.GUI.Controls.TELTANORLabel()
        Me.qtbFTE = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.qcbCancel = New TELTANORSystem.GUI.Controls.TELTANORCommandButton()
        Me.qtbSave = New TELTANORSystem.GUI.Controls.TELTANORCommandButton()
        Me.TeltanorLabel2 = New TELTANORSystem.GUI.Controls.TELTANORLabel()
        Me.qtbTotal = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.SuspendLayout()
        '
        'TeltanorLabel12
        '
        Me.TeltanorLabel12.AutoSize = True
        Me.TeltanorLabel12.BorderColor = System.Drawing.Color.Blue
        Me.TeltanorLabel12.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.TeltanorLabel12.BorderWidth = 1.3!
        Me.TeltanorLabel12.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TeltanorLabel12.Location = New System.Drawing.Point(48, 36)
        Me.TeltanorLabel12.Name = "TeltanorLabel12"
        Me.TeltanorLabel12.OnFocusForeColor = System.Drawing.Color.Blue
        Me.TeltanorLabel12.Size = New System.Drawing.Size(53, 13)
        Me.TeltanorLabel12.TabIndex = 126
        Me.TeltanorLabel12.Text = "Unit Cost:"
        Me.TeltanorLabel12.WillDrawBorder = True
        '
        'qtbUnitCost
        '
        Me.qtbUnitCost.AllowNegativeNumbers = False
        Me.qtbUnitCost.AssociateLabel = Nothing
        Me.qtbUnitCost.AssociateLabelAutoSize = False
        Me.qtbUnitCost.AssociateLabelHighlightOnFocus = True
        Me.qtbUnitCost.AssociateLabelPadding = 5
        Me.qtbUnitCost.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.TELTANORTopLeft
        Me.qtbUnitCost.AssociateLabelText = "TeltanorTextBox4<label>"
        Me.qtbUnitCost.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtbUnitCost.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtbUnitCost.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.qtbUnitCost.ChangeBackColorOnFocus = True
        Me.qtbUnitCost.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.TELTANORTextMoney
        Me.qtbUnitCost.Editable = True
        Me.qtbUnitCost.EnforceLowerCase = False
        Me.qtbUnitCost.EnforceNormalCase = False
        Me.qtbUnitCost.EnforceUpperCase = False
        Me.qtbUnitCost.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.qtbUnitCost.HasAssociateLabel = False
        Me.qtbUnitCost.Location = New System.Drawing.Point(107, 33)
        Me.qtbUnitCost.MoneyPrecision = 2
        Me.qtbUnitCost.Name = "qtbUnitCost"
        Me.qtbUnitCost.Size = New System.Drawing.Size(95, 20)
        Me.qtbUnitCost.TabIndex = 125
        '
        'TeltanorLabel1
        '
        Me.TeltanorLabel1.AutoSize = True
        Me.TeltanorLabel1.BorderColor = System.Drawing.Color.Blue
        Me.TeltanorLabel1.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.TeltanorLabel1.BorderWidth = 1.3!
        Me.TeltanorLabel1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TeltanorLabel1.Location = New System.Drawing.Point(71, 62)
        Me.TeltanorLabel1.Name = "TeltanorLabel1"
        Me.TeltanorLabel1.OnFocusForeColor = System.Drawing.Color.Blue
        Me.TeltanorLabel1.Size = New System.Drawing.Size(30, 13)
        Me.TeltanorLabel1.TabIndex = 128
        Me.TeltanorLabel1.Text = "FTE:"
        Me.TeltanorLabel1.WillDrawBorder = True
        '
        'qtbFTE
        '
        Me.qtbFTE.AllowNegativeNumbers = False
        Me.qtbFTE.AssociateLabel = Nothing
        Me.qtbFTE.AssociateLabelAutoSize = False
        Me.qtbFTE.AssociateLabelHighlightOnFocus = True
        Me.qtbFTE.AssociateLabelPadding = 5
        Me.qtbFTE.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.TELTANORTopLeft
        Me.qtbFTE.AssociateLabelText = "TeltanorTextBox4<label>"
        Me.qtbFTE.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtbFTE.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtbFTE.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.qtbFTE.ChangeBackColorOnFocus = True
        Me.qtbFTE.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.TELTANORTextMoney
        Me.qtbFTE.Editable = True
        Me.qtbFTE.EnforceLowerCase = False
        Me.qtbFTE.EnforceNormalCase = False
        Me.qtbFTE.EnforceUpperCase = False
        Me.qtbFTE.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.qtbFTE.HasAssociateLabel = False
        Me.qtbFTE.Location = New System.Drawing.Point(107, 59)
        Me.qtbFTE.MoneyPrecision = 2
        Me.qtbFTE.Name = "qtbFTE"
        Me.qtbFTE.Size = New System.Drawing.Size(95, 20)
        Me.qtbFTE.TabIndex = 127
        '
        'qcbCancel
        '
        Me.qcbCancel.DisabledImage = Nothing
        Me.qcbCancel.DisabledImageFileName = Nothing
        Me.qcbCancel.EnabledImage = Nothing
        Me.qcbCancel.EnabledImageFileName = Nothing
        Me.qcbCancel.HighlightColor = System.Drawing.Color.Blue
        Me.qcbCancel.HighlightOnMouseHover = True
        Me.qcbCancel.HighlightPattern = System.Drawing.Drawing2D.DashStyle.DashDotDot
        Me.qcbCancel.HighlightRectOffset = 5
        Me.qcbCancel.HighlightWidth = 1.0!
        Me.qcbCancel.Location = New System.Drawing.Point(163, 131)
        Me.qcbCancel.Name = "qcbCancel"
        Me.qcbCancel.Size = New System.Drawing.Size(65, 30)
        Me.qcbCancel.TabIndex = 129
        Me.qcbCancel.Text = "&Cancel"
        Me.qcbCancel.UseVisualStyleBackColor = True
        '
        'qtbSave
        '
        Me.qtbSave.DisabledImage = Nothing
        Me.qtbSave.DisabledImageFileName = Nothing
        Me.qtbSave.EnabledImage = Nothing
        Me.qtbSave.EnabledImageFileName = Nothing
        Me.qtbSave.HighlightColor = System.Drawing.Color.Blue
        Me.qtbSave.HighlightOnMouseHover = True
        Me.qtbSave.HighlightPattern = System.Drawing.Drawing2D.DashStyle.DashDotDot
        Me.qtbSave.HighlightRectOffset = 5
        Me.qtbSave.HighlightWidth = 1.0!
        Me.qtbSave.Location = New System.Drawing.Point(69, 131)
        Me.qtbSave.Name = "qtbSave"
        Me.qtbSave.Size = New System.Drawing.Size(65, 30)
        Me.qtbSave.TabIndex = 130
        Me.qtbSave.Text = "&Save"
        Me.qtbSave.UseVisualStyleBackColor = True
        '
        'TeltanorLabel2
        '
        Me.TeltanorLabel2.AutoSize = True
        Me.TeltanorLabel2.BorderColor = System.Drawing.Color.Blue
        Me.TeltanorLabel2.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.TeltanorLabel2.BorderWidth = 1.3!
        Me.TeltanorLabel2.Enabled = False
        Me.TeltanorLabel2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TeltanorLabel2.Location = New System.Drawing.Point(66, 88)
        Me.TeltanorLabel2.Name = "TeltanorLabel2"
        Me.TeltanorLabel2.OnFocusForeColor = System.Drawing.Color.Blue
        Me.TeltanorLabel2.Size = New System.Drawing.Size(34, 13)
        Me.TeltanorLabel2.TabIndex = 132
        Me.TeltanorLabel2.Text = "Total:"
        Me.TeltanorLabel2.WillDrawBorder = True
        '
        'qtbTotal
        '
        Me.qtbTotal.AllowNegativeNumbers = False
        Me.qtbTotal.AssociateLabel = Nothing
        Me.qtbTotal.AssociateLabelAutoSize = False
        Me.qtbTotal.AssociateLabelHighlightOnFocus = True
        Me.qtbTotal.AssociateLabelPadding = 5
        Me.qtbTotal.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.TELTANORTopLeft
        Me.qtbTotal.AssociateLabelText = "TeltanorTextBox4<label>"
        Me.qtbTotal.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.qtbTotal.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtbTotal.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.qtbTotal.ChangeBackColorOnFocus = True
        Me.qtbTotal.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.TELTANORTextMoney
        Me.qtbTotal.Editable = False
        Me.qtbTotal.Enabled = False
        Me.qtbTotal.EnforceLowerCase = False
        Me.qtbTotal.EnforceNormalCase = False
        Me.qtbTotal.EnforceUpperCase = False
        Me.qtbTotal.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.qtbTotal.HasAssociateLabel = False
        Me.qtbTotal.Location = New System.Drawing.Point(107, 85)
        Me.qtbTotal.MoneyPrecision = 2
        Me.qtbTotal.Name = "qtbTotal"
        Me.qtbTotal.ReadOnly = True
        Me.qtbTotal.Size = New System.Drawing.Size(95, 20)
        Me.qtbTotal.TabIndex = 131
        '
        'frmUnitCost
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(292, 173)
        Me.Controls.Add(Me.TeltanorLabel2)
        Me.Controls.Add(Me.qtbTotal)
        Me.Controls.Add(Me.qtbSave)
        Me.Controls.Add(Me.qcbCancel)
        Me.Controls.Add(Me.TeltanorLabel1)
        Me.Controls.Add(Me.qtbFTE)
        Me.Controls.Add(Me.TeltanorLabel12)
        Me.Controls.Add(Me.qtbUnitCost)
        Me.Name = "frmUnitCost"
        Me.Text = "Enter Unit Cost"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TeltanorLabel12 As TELTANORSystem.GUI.Controls.TELTANORLabel
    Friend WithEvents qtbUnitCost As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents TeltanorLabel1 As TELTANORSystem.GUI.Controls.TELTANORLabel
    Friend WithEvents qtbFTE As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents qcbCancel As TELTANORSystem.GUI.Controls.TELTANORCommandButton
    Friend WithEvents qtbSave As TELTANORSystem.GUI.Controls.TELTANORCommandButton
    Friend WithEvents TeltanorLabel2 As TELTANORSystem.GUI.Controls.TELTANORLabel
    Friend WithEvents qtbTotal As TELTANORSystem.GUI.Controls.TELTANORTextBox

End Class
