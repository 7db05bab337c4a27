Imports System.Threading
Imports TELTANORSystem.TELTANORNetBase
Imports DALRANO

''' <summary>
''' Starts the program as EntryPoint.main does, on a temporary copy of stubs/data, shows the main
''' window and drives it on the test's thread. Message boxes are answered from a queue and their
''' texts recorded.
''' </summary>
Public NotInheritable Class ProgramHarness
    Implements IDisposable

    Public ReadOnly DataFolder As String
    Public ReadOnly Messages As New List(Of String)
    Public ReadOnly Answers As New Queue(Of DialogResult)
    Private ReadOnly _timer As New System.Windows.Forms.Timer With {.Interval = 50}
    Private ReadOnly _culture As Globalization.CultureInfo = Thread.CurrentThread.CurrentCulture

    Public ReadOnly Property Form As frmMain
        Get
            Return EntryPoint._mainForm
        End Get
    End Property

    ''' <param name="culture">The machine's culture for this run, e.g. "en-GB", whose dates read day first.</param>
    Public Sub New(Optional ByVal user As String = "BUDGET", Optional ByVal prepare As Action(Of String) = Nothing, Optional ByVal culture As String = Nothing)
        If culture IsNot Nothing Then Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo(culture)
        DataFolder = Path.Combine(Path.GetTempPath, "dalrano-test-" & Guid.NewGuid.ToString("N"))
        Directory.CreateDirectory(DataFolder)
        For Each f In Directory.GetFiles(Path.Combine(Path.GetDirectoryName(GetType(ProgramHarness).Assembly.Location), "seed"))
            File.Copy(f, Path.Combine(DataFolder, Path.GetFileName(f)))
        Next
        If prepare IsNot Nothing Then prepare(DataFolder)
        SynchronizationContext.SetSynchronizationContext(New WindowsFormsSynchronizationContext)
        AddHandler _timer.Tick, AddressOf AnswerDialogs
        _timer.Start()

        EntryPoint._SecuritySettings.Clear()
        EntryPoint._mainForm = New frmMain
        Start({"DATA=" & DataFolder, "USER=" & user})
        Form.Show()
        Pump()
    End Sub

    ''' <summary>The calls of EntryPoint.main up to Application.Run.</summary>
    Private Shared Sub Start(ByVal cmdArgs() As String)
        If TELTANORCommandLineParser.ParseCmdLineString(Join(cmdArgs, " ")) Then TELTANORGlobal.CmdLineDictionary = TELTANORCommandLineParser.GetCmdLineKeyPairs
        TELTANORClass.RegisterMainForm(EntryPoint._mainForm)
        TELTANORGlobal.RegisterTerminator(EntryPoint._mainForm)
        TELTANORGlobal.RegisterSocketCallBack(EntryPoint._SocketCallBack)
        TELTANORGlobal.RegisterXDSCallBack(EntryPoint._XDSCallBack)
        TELTANORGlobal.ApplicationFriendlyName = "Budget Development"
        TELTANORStartup.TELTANORStartUp(False, 9, -1)
        TELTANORStartup.SetupQCC()
        Dim task As New TELTANORSystem.ConstantsAndStructures.TELTANORDataStructures.ServerTaskInfo With {.Task_App = "GLD", .Task_Module = "BDE", .Task_Task = "GENERAL"}
        EntryPoint._TaskInformation = task
        EntryPoint._QStartup.SetupComms(task, "QFINANCE", "BDE")
        Dim settingsDone As Boolean = False, mfDone As Boolean = False
        Dim onSettings = Sub(s As Object, e() As QSSXDSProxy.SettingsEntryNET) settingsDone = True
        Dim onMF = Sub(s As Object) mfDone = True
        AddHandler EntryPoint._XDSCallBack.DoneGettingSettings, onSettings
        AddHandler EntryPoint._XDSCallBack.DoneGettingMF, onMF
        TELTANORStartup.GetSettings(TELTANORClass.UserName, "GLD", "BDE", "GENERAL", "", False, False)
        WaitFor(Function() settingsDone)
        EntryPoint._MySocketProxy = TELTANORStartup.ClientSocket
        EntryPoint._MySocketProxy.TaskInfo = task
        EntryPoint.LoadMasterFiles()
        WaitFor(Function() mfDone)
        RemoveHandler EntryPoint._XDSCallBack.DoneGettingSettings, onSettings
        RemoveHandler EntryPoint._XDSCallBack.DoneGettingMF, onMF
        EntryPoint.GetUserSecurity()
    End Sub

    Public Shared Sub WaitFor(ByVal done As Func(Of Boolean), Optional ByVal seconds As Integer = 20)
        Dim until = Now.AddSeconds(seconds)
        Do Until done()
            If Now > until Then Throw New TimeoutException("The program did not answer in time")
            Application.DoEvents()
            Thread.Sleep(5)
        Loop
    End Sub

    ''' <summary>Lets posted replies and paint messages run.</summary>
    Public Shared Sub Pump()
        For i As Integer = 1 To 20
            Application.DoEvents()
            Thread.Sleep(2)
        Next
    End Sub

    ''' <summary>Any dialog showing other than the main window (a hidden one waits for nothing): its text is recorded and it is answered from the queue (OK/Yes when empty).</summary>
    Private Sub AnswerDialogs(ByVal sender As Object, ByVal e As EventArgs)
        For Each f As Form In Application.OpenForms.Cast(Of Form).ToList
            If f Is Form OrElse Not f.Modal OrElse Not f.Visible Then Continue For
            ' Mono's message box draws its text itself and keeps it in a private field.
            Dim text = f.GetType.GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
            Messages.Add(If(text IsNot Nothing, CStr(text.GetValue(f)) & " ", "") & String.Join(" ", f.Controls.Cast(Of Control).Select(Function(c) c.Text)) & " " & f.Text)
            f.DialogResult = If(Answers.Count > 0, Answers.Dequeue, If(f.Controls.Cast(Of Control).Any(Function(c) c.Text.Replace("&", "") = "Yes"), DialogResult.Yes, DialogResult.OK))
        Next
    End Sub

    ''' <summary>A user's double-click on a cell: the window messages of two clicks, as Mono's grid gets them.</summary>
    Public Shared Sub DoubleClickCell(ByVal g As DataGridView, ByVal row As Integer, ByVal col As String)
        Dim r = g.GetCellDisplayRectangle(g.Columns(col).Index, row, False)
        Dim at As New IntPtr((r.Y + r.Height \ 2) << 16 Or (r.X + r.Width \ 2))
        Dim wndProc = GetType(Control).GetMethod("WndProc", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
        For Each msg In {&H201, &H202, &H203, &H202} ' button down, up, double-click, up
            wndProc.Invoke(g, {Message.Create(g.Handle, msg, New IntPtr(1), at)})
        Next
        Pump()
    End Sub

    Public Sub Click(ByVal item As ToolStripItem)
        item.PerformClick()
        Pump()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        _timer.Stop()
        Form.Hide()
        Thread.CurrentThread.CurrentCulture = _culture
        Try
            Directory.Delete(DataFolder, True)
        Catch ex As IOException
        End Try
    End Sub

End Class
