Partial Class frmMain
    Inherits System.Windows.Forms.Form
    Implements TELTANORSystem.TELTANORNetBase.ITerminator

    Friend WithEvents TeltanorAccountClass4 As TELTANORSystem.GUI.Controls.TELTANORAccountClass
    Friend WithEvents qcbExtAcct3 As TELTANORSystem.GUI.Controls.TELTANORCheckBox
    Friend WithEvents TeltanorAccountClass3 As TELTANORSystem.GUI.Controls.TELTANORAccountClass
    Friend WithEvents qcbExtAcct2 As TELTANORSystem.GUI.Controls.TELTANORCheckBox
    Friend WithEvents TeltanorAccountClass2 As TELTANORSystem.GUI.Controls.TELTANORAccountClass
    Friend WithEvents qcbField11 As TELTANORSystem.GUI.Controls.TELTANORComboBox
    Friend WithEvents qcbField10 As TELTANORSystem.GUI.Controls.TELTANORComboBox
    Friend WithEvents qcbField9 As TELTANORSystem.GUI.Controls.TELTANORComboBox
    Friend WithEvents qcbField8 As TELTANORSystem.GUI.Controls.TELTANORComboBox
    Friend WithEvents qcbField7 As TELTANORSystem.GUI.Controls.TELTANORComboBox
    Friend WithEvents qcbField6 As TELTANORSystem.GUI.Controls.TELTANORComboBox
    Friend WithEvents qcbField5 As TELTANORSystem.GUI.Controls.TELTANORComboBox
    Friend WithEvents qcbField4 As TELTANORSystem.GUI.Controls.TELTANORComboBox
    Friend WithEvents qcbField3 As TELTANORSystem.GUI.Controls.TELTANORComboBox
    Friend WithEvents qcbField2 As TELTANORSystem.GUI.Controls.TELTANORComboBox
    Friend WithEvents qcbField1 As TELTANORSystem.GUI.Controls.TELTANORComboBox
    Friend WithEvents qcbField0 As TELTANORSystem.GUI.Controls.TELTANORComboBox
    Friend WithEvents TeltanorLabel2 As TELTANORSystem.GUI.Controls.TELTANORLabel
    Friend WithEvents TeltanorLabel6 As TELTANORSystem.GUI.Controls.TELTANORLabel
    Friend WithEvents TeltanorLabel5 As TELTANORSystem.GUI.Controls.TELTANORLabel
    Friend WithEvents TeltanorLabel4 As TELTANORSystem.GUI.Controls.TELTANORLabel
    Friend WithEvents TeltanorLabel3 As TELTANORSystem.GUI.Controls.TELTANORLabel
    Friend WithEvents qtbTo11 As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents qtbTo10 As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents qtbTo9 As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents qtbTo8 As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents qtbTo7 As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents qtbTo6 As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents qtbTo5 As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents qtbTo4 As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents qtbTo3 As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents qtbTo1 As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents qtbTo0 As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents qtbFrom11 As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents qtbFrom10 As TELTANORSystem.GUI.Controls.TELTANORTextBox
End Class
