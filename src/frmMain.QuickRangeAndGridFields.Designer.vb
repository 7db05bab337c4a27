Partial Class frmMain
    Inherits System.Windows.Forms.Form

    Friend WithEvents qtbFrom9 As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents qtbFrom8 As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents qtbFrom7 As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents qtbFrom6 As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents qtbFrom5 As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents qtbFrom4 As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents qtbFrom3 As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents qtbFrom2 As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents qtbFrom1 As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents qtbFrom0 As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents qgQuick As TELTANORSystem.GUI.Controls.TELTANORGridNET
    Friend WithEvents qgModels As TELTANORSystem.GUI.Controls.TELTANORGridNET
    Friend WithEvents TeltanorLabel16 As TELTANORSystem.GUI.Controls.TELTANORLabel
    Friend WithEvents TeltanorLabel17 As TELTANORSystem.GUI.Controls.TELTANORLabel
    Friend WithEvents TeltanorLabel18 As TELTANORSystem.GUI.Controls.TELTANORLabel
    Friend WithEvents qtbDollarTo As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents qtbDollarFrom As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents qcbFieldExc11 As TELTANORSystem.GUI.Controls.TELTANORCheckBox
    Friend WithEvents qcbFieldExc10 As TELTANORSystem.GUI.Controls.TELTANORCheckBox
    Friend WithEvents qcbFieldExc0 As TELTANORSystem.GUI.Controls.TELTANORCheckBox
    Friend WithEvents qcbFieldExc9 As TELTANORSystem.GUI.Controls.TELTANORCheckBox
    Friend WithEvents qcbFieldExc8 As TELTANORSystem.GUI.Controls.TELTANORCheckBox
    Friend WithEvents qcbFieldExc7 As TELTANORSystem.GUI.Controls.TELTANORCheckBox
    Friend WithEvents qcbFieldExc6 As TELTANORSystem.GUI.Controls.TELTANORCheckBox
    Friend WithEvents qcbFieldExc5 As TELTANORSystem.GUI.Controls.TELTANORCheckBox
    Friend WithEvents qcbFieldExc4 As TELTANORSystem.GUI.Controls.TELTANORCheckBox
    Friend WithEvents qcbFieldExc3 As TELTANORSystem.GUI.Controls.TELTANORCheckBox
    Friend WithEvents qcbFieldExc2 As TELTANORSystem.GUI.Controls.TELTANORCheckBox
    Friend WithEvents qcbFieldExc1 As TELTANORSystem.GUI.Controls.TELTANORCheckBox
    Friend WithEvents TeltanorLabel19 As TELTANORSystem.GUI.Controls.TELTANORLabel
    Friend WithEvents TeltanorLabel24 As TELTANORSystem.GUI.Controls.TELTANORLabel
    Friend WithEvents TeltanorLabel23 As TELTANORSystem.GUI.Controls.TELTANORLabel
    Friend WithEvents TeltanorLabel26 As TELTANORSystem.GUI.Controls.TELTANORLabel
    Friend WithEvents TeltanorLabel25 As TELTANORSystem.GUI.Controls.TELTANORLabel
    Friend WithEvents qtbTo2 As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents tsbInspect As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsbSave As System.Windows.Forms.ToolStripButton
    Friend WithEvents _ModelMaintBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents _QuickMaintBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents tabpAcct As System.Windows.Forms.TabPage
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents TeltanorLabel13 As TELTANORSystem.GUI.Controls.TELTANORLabel
End Class
