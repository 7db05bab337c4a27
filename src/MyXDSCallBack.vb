Imports TELTANORSystem.TELTANORNetBase

''' <summary>The program's XDS callback: raises the events that end the start-up wait loops.</summary>
Public Class MyXDSCallBack
    Implements IXDSCallBack

    Public Event DoneGettingMF(ByVal sender As Object)
    Public Event DoneGettingSettings(ByVal sender As Object, ByVal settingsEntry() As QSSXDSProxy.SettingsEntryNET)

    Public Sub SettingsReceived(ByVal settingsEntry() As QSSXDSProxy.SettingsEntryNET) Implements IXDSCallBack.SettingsReceived
        RaiseEvent DoneGettingSettings(Me, settingsEntry)
    End Sub

    Public Sub MasterFilesReceived() Implements IXDSCallBack.MasterFilesReceived
        RaiseEvent DoneGettingMF(Me)
    End Sub

End Class
