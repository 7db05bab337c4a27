Imports TELTANORSystem.SharedModule
Imports TELTANORSystem.ShowMessages
Imports TELTANORSystem.Keyboard
Imports TELTANORSystem.Logging
Imports TELTANORSystem.QSSNETBase

Imports System.ComponentModel
Imports System.Data.SqlClient
Imports System.Math
Imports System.Runtime.InteropServices


Partial Public Class frmMain
    Inherits System.Windows.Forms.Form
    Implements ITerminator
#Region " Windows Form Designer generated code "


    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponentPart11()
        Dim dataGridViewCellStyle31 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim dataGridViewCellStyle32 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim dataGridViewCellStyle33 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim dataGridViewCellStyle34 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim dataGridViewCellStyle35 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim dataGridViewCellStyle36 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim dataGridViewCellStyle37 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim dataGridViewCellStyle38 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.TeltanorTextBox14.Visible = False

        '
        'TeltanorLabel57
        '
        Me.TeltanorLabel57.AutoSize = True
        Me.TeltanorLabel57.BorderColor = System.Drawing.Color.Blue
        Me.TeltanorLabel57.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.TeltanorLabel57.BorderWidth = 1.3!
        Me.TeltanorLabel57.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TeltanorLabel57.Location = New System.Drawing.Point(488, 42)
        Me.TeltanorLabel57.Name = "TeltanorLabel57"
        Me.TeltanorLabel57.OnFocusForeColor = System.Drawing.Color.Blue
        Me.TeltanorLabel57.Size = New System.Drawing.Size(35, 13)
        Me.TeltanorLabel57.TabIndex = 115
        Me.TeltanorLabel57.Text = "Desc:"
        Me.TeltanorLabel57.WillDrawBorder = True
        '
        'TeltanorLabel58
        '
        Me.TeltanorLabel58.AutoSize = True
        Me.TeltanorLabel58.BorderColor = System.Drawing.Color.Blue
        Me.TeltanorLabel58.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.TeltanorLabel58.BorderWidth = 1.3!
        Me.TeltanorLabel58.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TeltanorLabel58.Location = New System.Drawing.Point(3, 40)
        Me.TeltanorLabel58.Name = "TeltanorLabel58"
        Me.TeltanorLabel58.OnFocusForeColor = System.Drawing.Color.Blue
        Me.TeltanorLabel58.Size = New System.Drawing.Size(50, 13)
        Me.TeltanorLabel58.TabIndex = 114
        Me.TeltanorLabel58.Text = "Account:"
        Me.TeltanorLabel58.WillDrawBorder = True
        '
        'TeltanorLabel59
        '
        Me.TeltanorLabel59.AutoSize = True
        Me.TeltanorLabel59.BorderColor = System.Drawing.Color.Blue
        Me.TeltanorLabel59.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.TeltanorLabel59.BorderWidth = 1.3!
        Me.TeltanorLabel59.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TeltanorLabel59.Location = New System.Drawing.Point(13, 65)
        Me.TeltanorLabel59.Name = "TeltanorLabel59"
        Me.TeltanorLabel59.OnFocusForeColor = System.Drawing.Color.Blue
        Me.TeltanorLabel59.Size = New System.Drawing.Size(40, 13)
        Me.TeltanorLabel59.TabIndex = 113
        Me.TeltanorLabel59.Text = "Status:"
        Me.TeltanorLabel59.WillDrawBorder = True
        '
        'gImpImportAcctclass
        '
        Me.gImpImportAcctclass.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.gImpImportAcctclass.DataPropertyName = "gImpImportAcctclass"
        Me.gImpImportAcctclass.FalseValue = "false"
        Me.gImpImportAcctclass.HeaderText = "Import account"
        Me.gImpImportAcctclass.Name = "gImpImportAcctclass"
        Me.gImpImportAcctclass.ToolTipText = "This account will be imported if the box is checked."
        Me.gImpImportAcctclass.TrueValue = "true"
        Me.gImpImportAcctclass.Width = 65
        '
        'gImpStatusDescription
        '
        Me.gImpStatusDescription.DataPropertyName = "gImpStatusDescription"
        dataGridViewCellStyle31.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.gImpStatusDescription.DefaultCellStyle = dataGridViewCellStyle31
        Me.gImpStatusDescription.HeaderText = "Status Description"
        Me.gImpStatusDescription.Name = "gImpStatusDescription"
        Me.gImpStatusDescription.ReadOnly = True
        Me.gImpStatusDescription.Width = 108
        '
        'gImpAcctclass
        '
        Me.gImpAcctclass.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.gImpAcctclass.DataPropertyName = "gImpAcctclass"
        dataGridViewCellStyle32.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        dataGridViewCellStyle32.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        dataGridViewCellStyle32.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.gImpAcctclass.DefaultCellStyle = dataGridViewCellStyle32
        Me.gImpAcctclass.HeaderText = "Account"
        Me.gImpAcctclass.MaxInputLength = 64
        Me.gImpAcctclass.Name = "gImpAcctclass"
        Me.gImpAcctclass.ReadOnly = True
        Me.gImpAcctclass.ToolTipText = "Account class for this row"
        Me.gImpAcctclass.Width = 72
        '
        'gImpAmount
        '
        Me.gImpAmount.DataPropertyName = "gImpAmount"
        dataGridViewCellStyle33.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        dataGridViewCellStyle33.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        dataGridViewCellStyle33.Format = "C2"
        Me.gImpAmount.DefaultCellStyle = dataGridViewCellStyle33
        Me.gImpAmount.HeaderText = "Amount"
        Me.gImpAmount.MaxInputLength = 20
        Me.gImpAmount.Name = "gImpAmount"
        Me.gImpAmount.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.gImpAmount.ToolTipText = "Type a dollar amount for adding, subtracting(-), or replacing the budget amount"
        Me.gImpAmount.Width = 68
        '
        'gImpReplaceAmount
        '
        Me.gImpReplaceAmount.DataPropertyName = "gImpReplaceAmount"
        Me.gImpReplaceAmount.FalseValue = "false"
        Me.gImpReplaceAmount.HeaderText = "Replace Amount"
        Me.gImpReplaceAmount.Name = "gImpReplaceAmount"
        Me.gImpReplaceAmount.TrueValue = "true"
        Me.gImpReplaceAmount.Visible = False
        Me.gImpReplaceAmount.Width = 83
        '
        'gImpFTE
        '
        Me.gImpFTE.DataPropertyName = "gImpFTE"
        dataGridViewCellStyle34.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        dataGridViewCellStyle34.Format = "N4"
        Me.gImpFTE.DefaultCellStyle = dataGridViewCellStyle34
        Me.gImpFTE.HeaderText = "FTE"
        Me.gImpFTE.MaxInputLength = 9
        Me.gImpFTE.Name = "gImpFTE"
        Me.gImpFTE.ToolTipText = "Full time equivalents for account"
        Me.gImpFTE.Width = 52
        '
        'gImpReplaceFTE
        '
        Me.gImpReplaceFTE.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.gImpReplaceFTE.DataPropertyName = "gImpReplaceFTE"
        Me.gImpReplaceFTE.FalseValue = "false"
        Me.gImpReplaceFTE.HeaderText = "Replace FTE"
        Me.gImpReplaceFTE.Name = "gImpReplaceFTE"
        Me.gImpReplaceFTE.ToolTipText = "Check this box to replace the Adjusted FTE with the figure in the FTE column"
        Me.gImpReplaceFTE.TrueValue = "true"
        Me.gImpReplaceFTE.Visible = False
        Me.gImpReplaceFTE.Width = 60
        '
        'gImpAccountDesc
        '
        Me.gImpAccountDesc.DataPropertyName = "gImpAccountDesc"
        dataGridViewCellStyle35.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.gImpAccountDesc.DefaultCellStyle = dataGridViewCellStyle35
        Me.gImpAccountDesc.HeaderText = "Account Description"
        Me.gImpAccountDesc.MaxInputLength = 30
        Me.gImpAccountDesc.Name = "gImpAccountDesc"
        Me.gImpAccountDesc.ToolTipText = "Main Account Description"
        Me.gImpAccountDesc.Width = 117
        '
        'gImpDetailDesc
        '
        Me.gImpDetailDesc.DataPropertyName = "gImpDetailDesc"
        dataGridViewCellStyle36.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.gImpDetailDesc.DefaultCellStyle = dataGridViewCellStyle36
        Me.gImpDetailDesc.HeaderText = "Detail Line Description"
        Me.gImpDetailDesc.MaxInputLength = 30
        Me.gImpDetailDesc.Name = "gImpDetailDesc"
        Me.gImpDetailDesc.ToolTipText = "Enter the detail line description for this row"
        Me.gImpDetailDesc.Width = 126
        '
        'gImpDetailDesc2
        '
        Me.gImpDetailDesc2.DataPropertyName = "gImpDetailDesc2"
        dataGridViewCellStyle37.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.gImpDetailDesc2.DefaultCellStyle = dataGridViewCellStyle37
        Me.gImpDetailDesc2.HeaderText = "Additional Detail Description"
        Me.gImpDetailDesc2.MaxInputLength = 30
        Me.gImpDetailDesc2.Name = "gImpDetailDesc2"
        Me.gImpDetailDesc2.ToolTipText = "Enter the additional detail line description for this row"
        Me.gImpDetailDesc2.Width = 150
        '
        'gImpAccountLineStatus
        '
        Me.gImpAccountLineStatus.DataPropertyName = "gImpAccountLineStatus"
        dataGridViewCellStyle38.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.gImpAccountLineStatus.DefaultCellStyle = dataGridViewCellStyle38
        Me.gImpAccountLineStatus.HeaderText = "Account Detail Line Status (Blank/O or L)"
        Me.gImpAccountLineStatus.MaxInputLength = 1
        Me.gImpAccountLineStatus.Name = "gImpAccountLineStatus"
        Me.gImpAccountLineStatus.ToolTipText = "Account Detail Line Status (Blank/O or L)"
        Me.gImpAccountLineStatus.Width = 147
        '
        'gImpIdx
        '
        Me.gImpIdx.DataPropertyName = "gImpIdx"
        Me.gImpIdx.HeaderText = "gImpIdx"
        Me.gImpIdx.Name = "gImpIdx"
        Me.gImpIdx.Visible = False
        Me.gImpIdx.Width = 69
        '
        'frmMain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(947, 746)
        Me.Controls.Add(Me.tsMain)
        Me.Controls.Add(Me.mnuMain)
        Me.Controls.Add(Me.gbModel)
        Me.Controls.Add(Me.TabcApp)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.KeyPreview = True
        Me.MainMenuStrip = Me.mnuMain
        Me.Name = "frmMain"
        Me.Text = "Budget Development"
        Me.mnuMain.ResumeLayout(False)
        Me.mnuMain.PerformLayout()
        Me.tsMain.ResumeLayout(False)
        Me.tsMain.PerformLayout()
        Me.TabcApp.ResumeLayout(False)
        Me.tabpQuick.ResumeLayout(False)
        Me.tabcBudgets.ResumeLayout(False)
        Me.tabpFilter.ResumeLayout(False)
        Me.tabpFilter.PerformLayout()
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox6.PerformLayout()
        Me.GBQuick.ResumeLayout(False)
        Me.GBQuick.PerformLayout()
        Me.gbAction.ResumeLayout(False)
        Me.gbAction.PerformLayout()
        Me.tabpEntry.ResumeLayout(False)
        Me.tabpEntry.PerformLayout()
        CType(Me.qgQuick, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabpAcct.ResumeLayout(False)
        Me.tabpAcct.PerformLayout()
        CType(Me.qgAcct, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.tabpModel.ResumeLayout(False)
        CType(Me.qgModels, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabpBudgetAction.ResumeLayout(False)
        Me.TabcBudgetAction.ResumeLayout(False)
        Me.tabpBudgetActionSearch.ResumeLayout(False)
        CType(Me.qgBudgetActionSearchResults, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.tabpBudgetActionEntry.ResumeLayout(False)
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        CType(Me.qgBudgetAction, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbBudgetActionNewEntry.ResumeLayout(False)
        Me.gbBudgetActionNewEntry.PerformLayout()
        Me.tabpImport.ResumeLayout(False)
        Me.tabpImport.PerformLayout()
        CType(Me.qgImport, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbImportOptions.ResumeLayout(False)
        Me.gbImportOptions.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.tabpBenefitMapping.ResumeLayout(False)
        Me.tabcBenefitMapping.ResumeLayout(False)
        Me.tabpBenefitAcctclassToColumn.ResumeLayout(False)
        CType(Me.grdTestAcct, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.qgBenefitAcctclassToColumn, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabpBenefitObjectToRow.ResumeLayout(False)
        CType(Me.qgBenefitObjectToRow, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabpBenefitAmountToRow.ResumeLayout(False)
        CType(Me.qgBenefitAmountToRow, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbModel.ResumeLayout(False)
        Me.gbModel.PerformLayout()
        CType(Me._ModelMaintBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._QuickMaintBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._BudgetMaintBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._ImportBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BenefitAmountToRowSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BenefitObjectToRowSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BenefitAcctclassToColumnSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TeltanorGridNET1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TeltanorGridNET2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me._BudgetActionAllBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._BudgetActionOneBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

#End Region

End Class
