' Stand-in for the maker's framework: the XDS proxy (user settings and master files). Settings live in
' settings.txt of the stand-in server's data folder, master files in districts.txt and cssf_option.txt.
Imports System.Threading
Imports TELTANORSystem.StandIn

Namespace TELTANORSystem.TELTANORNetBase

    Public NotInheritable Class QSSXDSProxy

        Public Structure SettingsEntryNET
            Public Section As String
            Public Key As String
            Public Value As String
            Public Description As String
        End Structure

        Private Shared _settings As New List(Of SettingsEntryNET)
        Private Shared _updates As New List(Of SettingsEntryNET)
        Private Shared _clearSections As New List(Of String)
        Private Shared _user As String = ""
        Private Shared _requested As New List(Of String)
        Private Shared _masterFiles As New Dictionary(Of String, Dictionary(Of String, IMasterfileRetriever))(StringComparer.OrdinalIgnoreCase)

        ''' <summary>Table file of each master file the program may request.</summary>
        Private Shared Function MasterFileTable(ByVal mfName As String) As String
            Select Case mfName.ToUpperInvariant
                Case "GLDSYS.DISTRICT" : Return "districts"
                Case "GLDSYS.CSSF_OPTION" : Return "cssf_option"
            End Select
            Return mfName
        End Function

        Private Shared Sub Post(ByVal action As Action)
            Dim ctx = SynchronizationContext.Current
            If ctx Is Nothing Then action() Else ctx.Post(Sub(o) action(), Nothing)
        End Sub

        ' ---- settings: settings.txt holds USER(12) SECTION(20) KEY(30) VALUE, one entry a line ----

        Public Shared ReadOnly Property SettingsUserID As String
            Get
                Return _user
            End Get
        End Property

        Friend Shared Sub LoadSettings(ByVal user As String)
            _user = If(user, "")
            _settings.Clear()
            For Each l In DataStore.ReadTable("settings")
                Dim line = l.PadRight(62)
                If line.Substring(0, 12).Trim = _user Then
                    _settings.Add(New SettingsEntryNET With {.Section = line.Substring(12, 20).Trim, .Key = line.Substring(32, 30).Trim, .Value = line.Substring(62)})
                End If
            Next
            Dim entries = _settings.ToArray
            Post(Sub() TELTANORGlobal.XDSCallBack.SettingsReceived(entries))
        End Sub

        Public Shared Function SettingValue(ByVal section As String, ByVal key As String, ByVal defaultValue As String) As String
            For Each e In _settings
                If String.Equals(e.Section, section, StringComparison.OrdinalIgnoreCase) AndAlso String.Equals(e.Key, key, StringComparison.OrdinalIgnoreCase) Then Return e.Value
            Next
            Return defaultValue
        End Function

        ''' <summary>Queues a change; a blank key with clear = True empties the section (all sections when it is blank too).</summary>
        Public Shared Sub AddSettingsUpdate(ByVal section As String, ByVal key As String, ByVal value As String, ByVal description As String, ByVal clear As Boolean)
            If clear AndAlso key = "" Then
                _clearSections.Add(section)
            ElseIf key <> "" Then
                _updates.Add(New SettingsEntryNET With {.Section = section, .Key = key, .Value = If(value, ""), .Description = description})
            End If
        End Sub

        Public Shared Sub UpdateSettings()
            For Each section In _clearSections
                _settings.RemoveAll(Function(e) section = "" OrElse String.Equals(e.Section, section, StringComparison.OrdinalIgnoreCase))
            Next
            For Each u In _updates
                _settings.RemoveAll(Function(e) String.Equals(e.Section, u.Section, StringComparison.OrdinalIgnoreCase) AndAlso String.Equals(e.Key, u.Key, StringComparison.OrdinalIgnoreCase))
                _settings.Add(u)
            Next
            _clearSections.Clear()
            _updates.Clear()
            Dim lines = DataStore.ReadTable("settings").Where(Function(l) l.PadRight(12).Substring(0, 12).Trim <> _user).ToList
            For Each e In _settings
                lines.Add(_user.PadRight(12) & e.Section.PadRight(20) & e.Key.PadRight(30) & e.Value)
            Next
            DataStore.WriteTable("settings", lines)
        End Sub

        ' ---- master files ----

        Public Shared Sub ADDMF(ByVal mfName As String, ByVal filter As String)
            _requested.Add(mfName)
        End Sub

        Public Shared Sub GetRequestedMF()
            Post(Sub() TELTANORGlobal.XDSCallBack.MasterFilesReceived())
        End Sub

        ''' <summary>Fills dict with the raw records of a requested master file, keyed by line number.</summary>
        Public Shared Sub SetupMF(ByVal mfName As String, ByVal [alias] As String, ByVal dict As Dictionary(Of String, Object), ByVal keyField As String,
                                  ParamArray options() As String)
            If Not _requested.Contains(mfName) Then Exit Sub
            Dim i As Integer = 0
            For Each line In DataStore.ReadTable(MasterFileTable(mfName))
                i += 1
                dict(i.ToString("000000")) = line
            Next
        End Sub

        ''' <summary>Turns raw records into records of the prototype's type, keyed by the record's own key.</summary>
        Public Shared Function ReturnMFAsObjectDictionary(ByVal dict As Dictionary(Of String, Object), ByVal prototype As Object, ByVal sdt As Integer) As Dictionary(Of String, IMasterfileRetriever)
            Dim result As New Dictionary(Of String, IMasterfileRetriever)
            For Each raw In dict.Values
                Dim rec As IMasterfileRetriever = prototype.FromString(CStr(raw), sdt)
                result(rec.MasterfileKey) = rec
            Next
            Return result
        End Function

        Public Shared Sub AddToMasterFileDictionary(ByVal [alias] As String, ByVal records As Dictionary(Of String, IMasterfileRetriever))
            _masterFiles([alias]) = records
        End Sub

        Public Shared Function GetMasterfileObjectsDictionary(ByVal [alias] As String) As Dictionary(Of String, IMasterfileRetriever)
            Dim d As Dictionary(Of String, IMasterfileRetriever) = Nothing
            If _masterFiles.TryGetValue([alias], d) Then Return d
            Return New Dictionary(Of String, IMasterfileRetriever)
        End Function

        ''' <summary>Commands the server sends unasked: "99" asks the program to close, others are logged.</summary>
        Public Shared Sub ProcessGenericServerCmd(ByVal sender As Object, ByRef MH As TELTANORSocketProxy.MessageHeaderNET, ByVal strInfo As String, ByVal ServerReqStatus As TELTANORSocketProxy.ServerRequestStatus)
            If MH.strCmd = "99" AndAlso TELTANORGlobal.Terminator IsNot Nothing Then
                TELTANORGlobal.Terminator.TerminateApplication(sender, strInfo)
            Else
                TELTANORGlobal.AddStatus(1, "Server: " & strInfo)
            End If
        End Sub
    End Class

    ''' <summary>The window's status strip: data-access mode, progress bar, message and user-security panels.</summary>
    Public Class TELTANORStatusStripManager
        Private ReadOnly _owner As Form
        Private ReadOnly _strip As New StatusStrip With {.Name = "ssTELTANOR"}
        Public ReadOnly Property DataAccessModePanel As New ToolStripStatusLabel With {.Name = "sslMode", .BorderSides = ToolStripStatusLabelBorderSides.Right}
        Public ReadOnly Property ProgressbarPanel As New ToolStripProgressBar With {.Name = "sspProgress"}
        Public ReadOnly Property MessagePanel As New ToolStripStatusLabel With {.Name = "sslMessage", .Spring = True, .TextAlign = ContentAlignment.MiddleLeft}
        Private ReadOnly _usersecPanel As New ToolStripStatusLabel With {.Name = "sslUsersec"}

        Public Sub New(ByVal owner As Form)
            _owner = owner
        End Sub

        Public Sub SetUpStatusStrips(ByVal b1 As Boolean, ByVal b2 As Boolean, ByVal b3 As Boolean, ByVal b4 As Boolean, ByVal b5 As Boolean,
                                     ByVal b6 As Boolean, ByVal b7 As Boolean, ByVal b8 As Boolean, ByVal b9 As Boolean,
                                     ByVal mode As ConstantsAndStructures.TELTANOREnumerations.TELTANORStatusStripMode,
                                     ByVal formMode As ConstantsAndStructures.TELTANOREnumerations.DATA_FORM_MODE)
            _strip.Items.AddRange(New ToolStripItem() {DataAccessModePanel, ProgressbarPanel, MessagePanel, _usersecPanel})
            DataAccessModePanel.Text = formMode.ToString
            _strip.Visible = (mode = ConstantsAndStructures.TELTANOREnumerations.TELTANORStatusStripMode.ShowStatusStrip)
            _owner.Controls.Add(_strip)
        End Sub

        Public Sub setUsersecString(ByVal text As String)
            _usersecPanel.ToolTipText = text
        End Sub

        Public Function getStatusMessage() As String
            Return MessagePanel.Text
        End Function
    End Class

End Namespace
