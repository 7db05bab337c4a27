Imports TELTANORSystem.GUI
Imports Microsoft.office.interop
Imports TELTANORSystem.TELTANORNetBase
Imports TELTANORSystem.QSSNETDB.QDBApplication
Imports TELTANORSystem.TELTANORNetDatabases.clsParameters
Imports TELTANORSystem.GUI.Controls

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form
    Implements ITerminator

End Class
