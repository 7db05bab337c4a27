' Starts the budget application and gates its tabs by user security. main installs exception
' handlers and reads connection values from the command line, or from string resources when there
' are none. It registers the main form and callback objects, then sets up communications. It
' requests settings and then masterfiles; before each request it clears the shared _InfoReturned
' flag, then pumps messages until the matching XDS callback sets it again. GetUserSecurity then
' fills _SecuritySettings and enables or marks the form's tabs before Application.Run shows the
' form, and the two Return functions search the masterfile dictionaries that DoneGettingMF stores.
Option Explicit On
Imports TELTANORSystem.ConstantsAndStructures
Imports TELTANORSystem.Databases.GLDSYS
Imports TELTANORSystem.GUI.GlobalDialogs
Imports TELTANORSystem.TELTANORNetBase
Imports TELTANORSystem.TELTANORNetBase.QSSXDSProxy
''' <summary>
''' Module-level fields hold the state shared between main, the callback handlers and
''' GetUserSecurity for the life of the process.
''' </summary>
Module EntryPoint

    '***************************************************
    'BDE USERSEC
    Friend Const USERSEC_CHGDIS0 As String = "CHGDIS0"
    Friend Const USERSEC_CHGDIS1 As String = "CHGDIS1"
    Friend Const USERSEC_CHGDI As String = "CHGDI"
    Friend Const USERSEC_CHGFY As String = "CHGFY"
    Friend Const USERSEC_BDE000 As String = "BDE000"
    Friend Const USERSEC_BDE001 As String = "BDE001"
    Friend Const USERSEC_BDE002 As String = "BDE002"
    Friend Const USERSEC_BDE003 As String = "BDE003"
    Friend Const USERSEC_BDE011 As String = "BDE011"

    ''' <summary>
    ''' This is the handshake between main's wait loops and the XDS callbacks. main sets it to False
    ''' before each request, and a handler sets it to True when the reply arrives.
    ''' </summary>
    Private _InfoReturned As Boolean = False

    Public MasterLists As New TELTANORDictionaryNET

    ''' <summary>
    ''' These colors are assigned once at the start of main, before any form is run.
    ''' </summary>
    Public Fixed_Column_Color As Color
    Public Editable_Column_Color_Odd As Color
    Public Editable_Column_Color_Even As Color
    Public UnitCost_UC As Decimal
    Public UnitCost_FTE As Decimal
    Public UnitCost_Total As Decimal

    ''' <summary>
    ''' The form is created when the module initialises, so GetUserSecurity can change its tab pages
    ''' and status strip before Application.Run displays it.
    ''' </summary>
    Friend _QStartup As New TELTANORStartup
    Friend _mainForm As New frmMain

    ''' <summary>
    ''' main fills this with app, module and task codes, then passes it to SetupComms and to the
    ''' socket proxy.
    ''' </summary>
    Friend _TaskInformation As TELTANORSystem.ConstantsAndStructures.TELTANORDataStructures.ServerTaskInfo

    Friend _MySocketProxy As TELTANORSocketProxy

    ''' <summary>
    ''' This dictionary is filled only by GetUserSecurity through Dictionary.Add, which throws on a
    ''' duplicate key. Running that method a second time would fail at its first Add.
    ''' </summary>
    Friend _SecuritySettings As New Dictionary(Of String, String)


    ''' <summary>
    ''' These fields are declared WithEvents so the Handles clauses in the region below bind to
    ''' them. main registers the same instances with TELTANORGlobal.
    ''' </summary>
    Friend WithEvents _SocketCallBack As MySocketCallBack = New MySocketCallBack
    Friend WithEvents _XDSCallBack As MyXDSCallBack = New MyXDSCallBack
    Friend WithEvents _ServerTimerCallBack As MyServerTimerCallBack = New MyServerTimerCallBack
    Friend WithEvents _ServerStatusCallBack As MyServerStatusCallBack = New MyServerStatusCallBack

    ''' <summary>
    ''' The handler logs the exception, lets the user choose to email it and view its detail, and
    ''' then offers to end the process at once with End. The empty Catch swallows any error raised
    ''' while reporting, so reporting cannot itself escalate.
    ''' </summary>
    Private Sub ThreadExceptionHandler(ByVal sender As Object, ByVal e As System.Threading.ThreadExceptionEventArgs)
        Try
            Dim th As Exception = e.Exception

            Dim errStr As String = TELTANORExceptionManager.GetExceptionDetail(th)
            Dim msg As String = "An exception has occurred in the program. " + vbCrLf + vbCrLf + "Would you like to let TELTANOR know about this?" + vbCrLf + vbCrLf
            TELTANORExceptionManager.LogException(th, False)
            Dim res As MsgBoxResult = MsgBox(msg, MsgBoxStyle.Critical Or MsgBoxStyle.YesNo)
            If res = MsgBoxResult.Yes Then
                TELTANORExceptionManager.EmailException(th)
                res = MsgBox("Would you like to see the exception information?", MsgBoxStyle.Information Or MsgBoxStyle.YesNo)
                If res = MsgBoxResult.Yes Then
                    MsgBox("Exception Information:" + vbCrLf + vbCrLf + errStr + vbCrLf, MsgBoxStyle.Information Or MsgBoxStyle.OkOnly)
                End If
            End If
            res = MsgBox("Would you like to close the program? (Recommended)", MsgBoxStyle.Information Or MsgBoxStyle.YesNo)
            If res = MsgBoxResult.Yes Then
                End
            End If
        Catch ex As Exception
        End Try
    End Sub

    Friend Sub ShowAbout()

        TELTANORAbout.LaunchAbout()

    End Sub

    ''' <summary>
    ''' Windows Forms and the clipboard and COM dialogs it uses need a single-threaded apartment on
    ''' the UI thread.
    ''' </summary>
    <System.STAThread()>
    Public Sub main(ByVal cmdArgs() As String)

        ' The handlers are attached before anything else runs, so failures during startup and the
        ' wait loops are still reported.
        AddHandler System.AppDomain.CurrentDomain.UnhandledException, AddressOf TELTANORSystem.TELTANORNetBase.TELTANORExceptionManager.TELTANORUnhandledApplicationExceptionHandler
        AddHandler Application.ThreadException, AddressOf TELTANORSystem.TELTANORNetBase.TELTANORExceptionManager.TELTANORThreadExceptionHandler

        myStopWatch.Start()

        Fixed_Column_Color = Color.Gainsboro
        Editable_Column_Color_Odd = SystemColors.Info
        Editable_Column_Color_Even = SystemColors.Window

        ' Arguments are joined with spaces and reparsed as one string. If parsing fails,
        ' CmdLineDictionary is left as it was. With no arguments, PORT and SID come from string
        ' resources through Add, which would throw if either key were already present.
        If cmdArgs.Length > 0 Then
            If TELTANORCommandLineParser.ParseCmdLineString(Join(cmdArgs, " ")) = True Then
                TELTANORGlobal.CmdLineDictionary = TELTANORCommandLineParser.GetCmdLineKeyPairs
            End If
        Else
            TELTANORGlobal.CmdLineDictionary.Add("PORT", TELTANORGlobal.GetTELTANORStringRes("PORT"))
            TELTANORGlobal.CmdLineDictionary.Add("SID", TELTANORGlobal.GetTELTANORStringRes("SID"))
        End If
        ' The form, terminator and callbacks are all registered before any request below is sent,
        ' so replies have their handlers in place.
        TELTANORClass.RegisterMainForm(_mainForm)
        TELTANORGlobal.RegisterTerminator(_mainForm)
        TELTANORGlobal.RegisterSocketCallBack(_SocketCallBack)
        TELTANORGlobal.RegisterXDSCallBack(_XDSCallBack)
        TELTANORGlobal.RegisterServerTimerCallBack(_ServerTimerCallBack)
        TELTANORGlobal.RegisterClientServerStatusCallBack(_ServerStatusCallBack)
        TELTANORGlobal.ApplicationFriendlyName = "Budget Development"
        TELTANORStartup.TELTANORStartUp(False, 9, -1)
        TELTANORStartup.SetupQCC()
        ' A status line is added only when some form is already open.
        If Application.OpenForms.Count > 0 Then
            TELTANORGlobal.AddStatus(1, "Setup communication to TELTANORControlCenter" & ShowStopWatch(myStopWatch, 4))
        End If

        With _TaskInformation
            .Task_App = "GLD"
            .Task_Module = "BDE"
            .Task_Task = "GENERAL"
        End With
        _QStartup.SetupComms(_TaskInformation, "QFINANCE", "BDE")
        Application.DoEvents()
        TELTANORGlobal.ShowProgress(TELTANORGlobal.ApplicationFriendlyName, "Requesting settings from XDS.." & ShowStopWatch(myStopWatch, 4), 66, True, False, 0)

        ' The flag must be cleared before GetSettings, because DoneGettingSettings sets it. This
        ' loop has no exit other than that handler, and DoEvents keeps messages flowing so the
        ' reply can be delivered.
        _InfoReturned = False

        TELTANORStartup.GetSettings(TELTANORClass.UserName, "GLD", "BDE", "GENERAL", "", False, False)

        TELTANORGlobal.ShowProgress(TELTANORGlobal.ApplicationFriendlyName, "Waiting for settings.." & ShowStopWatch(myStopWatch, 4), 70, True, False, 0)

        While _InfoReturned = False
            Application.DoEvents()
        End While

        ' The proxy is taken only after settings arrive. DoneGettingMF reads its ServerDataType,
        ' so this assignment must come before LoadMasterFiles.
        _MySocketProxy = TELTANORStartup.ClientSocket


        _MySocketProxy.TaskInfo = _TaskInformation

        Application.DoEvents()
        TELTANORGlobal.ShowProgress(TELTANORGlobal.ApplicationFriendlyName, "Requesting Masterfiles from XDS.." & ShowStopWatch(myStopWatch, 4), 70, True, False, 0)

        ' The flag is cleared again before masterfiles are requested; DoneGettingMF sets it once
        ' both dictionaries are stored.
        _InfoReturned = False
        LoadMasterFiles()

        Application.DoEvents()
        TELTANORGlobal.ShowProgress(TELTANORGlobal.ApplicationFriendlyName, "Waiting for Masterfiles.." & ShowStopWatch(myStopWatch, 4), 75, True, False, 0)
        While _InfoReturned = False
            Application.DoEvents()
        End While

        Application.DoEvents()
        TELTANORGlobal.ShowProgress(TELTANORGlobal.ApplicationFriendlyName, "Received Settings..  Requesting UserSec from XDS.." & ShowStopWatch(myStopWatch, 4), 96, True, False, 0)

        ' Security is applied after masterfiles load and before Application.Run, so tab states are
        ' final when the form first appears.
        GetUserSecurity()
        Application.DoEvents()

        TELTANORGlobal.ShowProgress(TELTANORGlobal.ApplicationFriendlyName, "Received User Security. Setting up main form.." & ShowStopWatch(myStopWatch, 4), 92, True, False, 0)
        TELTANORGlobal.AddStatus(1, "Done loading show main form" & ShowStopWatch(myStopWatch, 4))

        Application.Run(_mainForm)

    End Sub


    ''' <summary>
    ''' The method requests each security string, pads them into fixed-width strings, stores them in
    ''' _SecuritySettings, and then tests single character positions to enable tabs. A position
    ''' counts as allowed unless it holds "N". A reply padded with spaces therefore passes every
    ''' test at that position.
    ''' </summary>
    Friend Sub GetUserSecurity()

        Dim strUserSec As String = Nothing
        ' The CHGDIS0 reply is padded or cut to exactly 50 characters. The CHGDIS1 reply follows
        ' it, then 60 spaces.
        Dim BDE000UserSecs As New System.Text.StringBuilder(TELTANORClass.ProcessRequestForUSERSEC(USERSEC_CHGDIS0, 1, 70).PadRight(50).Substring(0, 50))
        BDE000UserSecs.Append(TELTANORClass.ProcessRequestForUSERSEC(USERSEC_CHGDIS1, 1, 70).ToString & Space(60))

        ' Every reply is padded to at least 60 characters without being cut. This keeps the later
        ' Substring calls at positions up to 18, and the 30 or 36 character slices, in range.
        Dim BDE000OptionUserSecs As New System.Text.StringBuilder(TELTANORClass.ProcessRequestForUSERSEC(USERSEC_CHGFY, 1, 70).PadRight(60))

        Dim BDE000AccountingOptionUserSecs As New System.Text.StringBuilder(TELTANORClass.ProcessRequestForUSERSEC(USERSEC_BDE000, 1, 70).PadRight(60))
        Dim BDE001AccountingOptionUserSecs As New System.Text.StringBuilder(TELTANORClass.ProcessRequestForUSERSEC(USERSEC_BDE001, 1, 70).PadRight(60))
        Dim BDE002AccountingOptionUserSecs As New System.Text.StringBuilder(TELTANORClass.ProcessRequestForUSERSEC(USERSEC_BDE002, 1, 70).PadRight(60))
        Dim BDE003AccountingOptionUserSecs As New System.Text.StringBuilder(TELTANORClass.ProcessRequestForUSERSEC(USERSEC_BDE003, 1, 70).PadRight(60))
        Dim BDE011AccountingOptionUserSecs As New System.Text.StringBuilder(TELTANORClass.ProcessRequestForUSERSEC(USERSEC_BDE011, 1, 70).PadRight(60))

        ' Index UserDiNo - 1 is set to "Y"; for example, UserDiNo 3 marks the third character,
        ' index 2. A number of 0 or less, or one past the string's length, makes the indexer
        ' throw.
        BDE000UserSecs(CInt(TELTANORClass.UserDiNo) - 1) = "Y"

        ' The CHGFY entry is rebuilt here from a fresh request without padding, which replaces the
        ' padded value built above.
        strUserSec = TELTANORClass.ProcessRequestForUSERSEC(USERSEC_CHGFY, 1, 70)
        BDE000OptionUserSecs = New System.Text.StringBuilder(strUserSec)

        With _SecuritySettings
            .Add(USERSEC_CHGDI, BDE000UserSecs.ToString)
            .Add(USERSEC_CHGFY, BDE000OptionUserSecs.ToString)
            .Add(USERSEC_BDE000, BDE000AccountingOptionUserSecs.ToString)
            .Add(USERSEC_BDE001, BDE001AccountingOptionUserSecs.ToString)
            .Add(USERSEC_BDE002, BDE002AccountingOptionUserSecs.ToString)
            .Add(USERSEC_BDE003, BDE003AccountingOptionUserSecs.ToString)
            .Add(USERSEC_BDE011, BDE011AccountingOptionUserSecs.ToString)
        End With

        'now check if they have some secs.. for the different tabs..

        _mainForm.TabcApp.TabPages("tabpAcct").Enabled = False
        ' Together with tabpAcct on the line above, every tab starts disabled. The checks below
        ' enable only the tabs the user holds and append " - N/A" to the captions of the rest.
        _mainForm.TabcApp.TabPages("tabpQuick").Enabled = False
        _mainForm.TabcApp.TabPages("tabpImport").Enabled = False
        _mainForm.TabcApp.TabPages("tabpModel").Enabled = False
        _mainForm.TabcApp.TabPages("tabpbenefitMapping").Enabled = False
        _mainForm.TabcApp.TabPages("tabpBudgetAction").Enabled = False

        ' Position 0 of BDE000 gates every tab. When it is "N", the Else branch marks all tabs
        ' N/A.
        If _SecuritySettings(USERSEC_BDE000).Substring(0, 1).ToString <> "N" Then '* FF
            ' Acct and Quick need both position 4 of BDE000 and position 0 of BDE001. For example,
            ' BDE000 "YYYYNY…" fails at position 4.
            If _SecuritySettings(USERSEC_BDE000).Substring(4, 1).ToString <> "N" And _SecuritySettings(USERSEC_BDE001).Substring(0, 1).ToString <> "N" Then '* DI
                _mainForm.TabcApp.TabPages("tabpAcct").Enabled = True
                _mainForm.TabcApp.TabPages("tabpQuick").Enabled = True

            Else
                _mainForm.TabcApp.TabPages("tabpAcct").Text = _mainForm.TabcApp.TabPages("tabpAcct").Text & " - N/A"
                _mainForm.TabcApp.TabPages("tabpQuick").Text = _mainForm.TabcApp.TabPages("tabpQuick").Text & " - N/A"
            End If

            ' The Model tab needs position 6 of BDE000 and position 0 of BDE003.
            If _SecuritySettings(USERSEC_BDE000).Substring(6, 1).ToString <> "N" And _SecuritySettings(USERSEC_BDE003).Substring(0, 1).ToString <> "N" Then '* MODEL BUILD SECS
                _mainForm.TabcApp.TabPages("tabpModel").Enabled = True
            Else
                _mainForm.TabcApp.TabPages("tabpModel").Text = _mainForm.TabcApp.TabPages("tabpModel").Text & " - N/A"
            End If

            ' The Import tab depends on position 18 of BDE000 alone.
            If _SecuritySettings(USERSEC_BDE000).Substring(18, 1).ToString <> "N" Then  '* ModelMainTenance secs
                _mainForm.TabcApp.TabPages("tabpImport").Enabled = True
            Else
                _mainForm.TabcApp.TabPages("tabpImport").Text = _mainForm.TabcApp.TabPages("tabpImport").Text & " - N/A"
            End If

            ' Benefit mapping needs position 16 of BDE000 and position 0 of BDE011. It enables
            ' both the inner tabcBenefitMapping control and its tab page.
            If _SecuritySettings(USERSEC_BDE000).Substring(16, 1).ToString <> "N" And _SecuritySettings(USERSEC_BDE011).Substring(0, 1).ToString <> "N" Then  '* ADD BeneFitMapping secs
                _mainForm.tabcBenefitMapping.Enabled = True
                _mainForm.TabcApp.TabPages("tabpbenefitMapping").Enabled = True
            Else
                _mainForm.TabcApp.TabPages("tabpbenefitMapping").Text = _mainForm.TabcApp.TabPages("tabpbenefitMapping").Text & " - N/A"
            End If

            ' The action group starts disabled and is enabled only together with the Budget Action
            ' tab. That requires position 5 of BDE000 and position 0 of BDE002.
            _mainForm.gbAction.Enabled = False

            If _SecuritySettings(USERSEC_BDE000).Substring(5, 1).ToString <> "N" And _SecuritySettings(USERSEC_BDE002).Substring(0, 1).ToString <> "N" Then
                _mainForm.gbAction.Enabled = True
                _mainForm.TabcApp.TabPages("tabpBudgetAction").Enabled = True
            Else
                _mainForm.TabcApp.TabPages("tabpBudgetAction").Text = _mainForm.TabcApp.TabPages("tabpBudgetAction").Text & " - N/A"
            End If

        Else
            ' When position 0 of BDE000 is "N", all six tabs stay disabled and each caption gets
            ' the N/A suffix.
            _mainForm.TabcApp.TabPages("tabpAcct").Text = _mainForm.TabcApp.TabPages("tabpAcct").Text & " - N/A"
            _mainForm.TabcApp.TabPages("tabpQuick").Text = _mainForm.TabcApp.TabPages("tabpQuick").Text & " - N/A"
            _mainForm.TabcApp.TabPages("tabpModel").Text = _mainForm.TabcApp.TabPages("tabpModel").Text & " - N/A"
            _mainForm.TabcApp.TabPages("tabpImport").Text = _mainForm.TabcApp.TabPages("tabpImport").Text & " - N/A"
            _mainForm.TabcApp.TabPages("tabpbenefitMapping").Text = _mainForm.TabcApp.TabPages("tabpbenefitMapping").Text & " - N/A"
            _mainForm.gbAction.Enabled = False
            _mainForm.TabcApp.TabPages("tabpBudgetAction").Text = _mainForm.TabcApp.TabPages("tabpBudgetAction").Text & " - N/A"

        End If


        ' Any failure while building the status strip is swallowed, so startup continues without
        ' it. The usersec text takes the first 30 characters of each string (36 for BDE001), trims
        ' them, and wraps them as "BDE000>…<BDE001>…<".
        Try
            _mainForm._SSManager = New TELTANORStatusStripManager(_mainForm)
            _mainForm._SSManager.SetUpStatusStrips(True, True, True, True, True, True, True, True, True, _
                                                   TELTANOREnumerations.TELTANORStatusStripMode.ShowStatusStrip, _
                                                    TELTANOREnumerations.DATA_FORM_MODE.ADDFormMode)
            _mainForm._SSManager.DataAccessModePanel.Visible = True
            _mainForm._SSManager.ProgressbarPanel.Visible = False
            _mainForm._SSManager.MessagePanel.Visible = True
            _mainForm._SSManager.setUsersecString("BDE000>" & _SecuritySettings(USERSEC_BDE000).Substring(0, 30).Trim & _
                                          "<BDE001>" & _SecuritySettings(USERSEC_BDE001).Substring(0, 36).Trim & _
                                          "<BDE002>" & _SecuritySettings(USERSEC_BDE002).Substring(0, 30).Trim & _
                                          "<BDE003>" & _SecuritySettings(USERSEC_BDE003).Substring(0, 30).Trim & _
                                          "<BDE011>" & _SecuritySettings(USERSEC_BDE011).Substring(0, 30).Trim & "<")
        Catch ex As Exception

        End Try


    End Sub

    ''' <summary>
    ''' Two masterfiles are queued with ADDMF and then requested together by GetRequestedMF. main
    ''' waits for DoneGettingMF to set _InfoReturned after this call.
    ''' </summary>
    Public Sub LoadMasterFiles()

        ADDMF("GLDSYS.DISTRICT", " ")
        ADDMF("GLDSYS.CSSF_OPTION", " ")

        GetRequestedMF()

    End Sub

    ''' <summary>
    ''' The function scans the DISTRICT1 dictionary stored by DoneGettingMF. It returns the first
    ''' row whose number and year match and whose AcctclassLen and AcNoFields are both positive.
    ''' With no match, or any exception such as a failed cast, it returns the type's default value.
    ''' The initial dictionary and row objects are replaced before use.
    ''' </summary>
    Friend Function ReturnGLDSYSDistrictMF(ByVal district As String, ByVal year As String) As TELTANORSystem.Databases.GLDSYS.DISTRICT
        Try
            Dim DistDict As New Dictionary(Of String, IMasterfileRetriever)
            Dim distMFRow As New TELTANORSystem.Databases.GLDSYS.DISTRICT(Nothing)
            DistDict = QSSXDSProxy.GetMasterfileObjectsDictionary("DISTRICT1")

            For Each DistMF As IMasterfileRetriever In DistDict.Values
                distMFRow = CType(DistMF, TELTANORSystem.Databases.GLDSYS.DISTRICT)

                If distMFRow.No = district And distMFRow.YrNo = year And
                    distMFRow.AcctclassLen > 0 And distMFRow.AcNoFields > 0 Then
                    Return distMFRow

                End If
            Next
        Catch ex As Exception

        End Try

    End Function

    ''' <summary>
    ''' The function returns the first CSSF_OPTION1 row whose Key reads as 0 through Val. Val reads
    ''' only leading digits, so a key such as "0" or one starting with a letter both match. With no
    ''' match or on an exception, it returns the default value.
    ''' </summary>
    Friend Function ReturnCSSFOptionMF(ByVal district As String) As TELTANORSystem.Databases.GLDSYS.CSSF_OPTION
        Try
            Dim DistDict As New Dictionary(Of String, IMasterfileRetriever)
            Dim distMFRow As New TELTANORSystem.Databases.GLDSYS.CSSF_OPTION(Nothing)
            DistDict = QSSXDSProxy.GetMasterfileObjectsDictionary("CSSF_OPTION1")

            For Each DistMF As IMasterfileRetriever In DistDict.Values
                distMFRow = CType(DistMF, TELTANORSystem.Databases.GLDSYS.CSSF_OPTION)

                If Val(distMFRow.Key) = 0 Then
                    Return distMFRow
                End If
            Next

        Catch ex As Exception

        End Try
    End Function


#Region "QSSXDSProxy"


    ''' <summary>
    ''' Each masterfile is built from ServerDict, which is cleared between them so rows do not mix.
    ''' The result is stored under the DISTRICT1 or CSSF_OPTION1 name that the Return functions look
    ''' up. On Error with Resume Next skips any failing statement and carries on, so _InfoReturned
    ''' still becomes True and main's wait ends even if a masterfile fails to load.
    ''' </summary>
    Private Sub _XDSCallBack_DoneGettingMF(ByVal sender As Object) Handles _XDSCallBack.DoneGettingMF

        Dim ServerDict As New Dictionary(Of String, Object)

        On Error GoTo cleanup
        ServerDict.Clear()

        SetupMF("GLDSYS.DISTRICT", "DISTRICT1", ServerDict, "No", "No", "Yes", _
                "NO VALUE!", "Yes", "Yes", "NO VALUE!", "Yes", "Yes", "NO VALUE!", "")

        AddToMasterFileDictionary("DISTRICT1", _
            ReturnMFAsObjectDictionary(ServerDict, New TELTANORSystem.Databases.GLDSYS.DISTRICT(Nothing), _MySocketProxy.ServerDataType))
        ServerDict.Clear()

        SetupMF("GLDSYS.CSSF_OPTION", "CSSF_OPTION1", ServerDict, "Key", "No", "Yes", _
        "NO VALUE!", "Yes", "Yes", "NO VALUE!", "Yes", "Yes", "NO VALUE!", "")

        AddToMasterFileDictionary("CSSF_OPTION1", _
            ReturnMFAsObjectDictionary(ServerDict, New TELTANORSystem.Databases.GLDSYS.CSSF_OPTION(Nothing), _MySocketProxy.ServerDataType))
        _InfoReturned = True
        Exit Sub
cleanup:
        Resume Next
    End Sub

    ''' <summary>
    ''' The settings entries are not read here; the handler only releases main's first wait loop.
    ''' </summary>
    Private Sub _XDSCallBack_DoneGettingSettings(sender As Object, settingsEntry() As QSSXDSProxy.SettingsEntryNET) Handles _XDSCallBack.DoneGettingSettings

        _InfoReturned = True

    End Sub

    ''' <summary>
    ''' Every socket command is passed on to ProcessGenericServerCmd. MH is passed ByRef, so any
    ''' changes made there reach the caller.
    ''' </summary>
    Private Sub _SocketCallBack_NotifyProcessCommand(ByVal sender As Object, ByRef MH As TELTANORSocketProxy.MessageHeaderNET, ByVal strInfo As String, ByVal ServerReqStatus As TELTANORSocketProxy.ServerRequestStatus) Handles _SocketCallBack.NotifyProcessCommand
        ProcessGenericServerCmd(sender, MH, strInfo, ServerReqStatus)
    End Sub

#End Region

End Module
