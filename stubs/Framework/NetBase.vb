' Stand-in for the maker's framework (TELTANORSystem.TELTANORNetBase): the session, user, start-up,
' settings and master-file services the program calls. The data come from the stand-in server's
' data folder (stubs/data, copied), never from a real server.
Imports System.Threading
Imports TELTANORSystem.ConstantsAndStructures.TELTANORDataStructures
Imports TELTANORSystem.StandIn

Namespace TELTANORSystem.TELTANORNetBase

    Public Interface ITerminator
        Sub PrintForm()
        Sub TerminateApplication(ByVal sender As Object, ByVal reason As String)
    End Interface

    Public NotInheritable Class TELTANORGlobal
        Private Shared _statusLog As New List(Of String)
        Private Shared _progress As Form
        Private Shared _terminator As ITerminator

        Public Shared Property CmdLineDictionary As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)
        Public Shared Property ApplicationFriendlyName As String = ""

        Friend Shared XDSCallBack As IXDSCallBack

        ''' <summary>Values of the framework's string table that the program asks for.</summary>
        Public Shared Function GetTELTANORStringRes(ByVal key As String) As String
            Select Case key.ToUpperInvariant
                Case "PORT" : Return "2928"
                Case "SID" : Return Process.GetCurrentProcess.Id.ToString
            End Select
            Return ""
        End Function

        Public Shared Sub RegisterTerminator(ByVal terminator As ITerminator)
            _terminator = terminator
        End Sub

        Friend Shared ReadOnly Property Terminator As ITerminator
            Get
                Return _terminator
            End Get
        End Property

        Public Shared Sub RegisterSocketCallBack(ByVal callBack As ISocketCallBack)
            StandInServer.SocketCallBack = callBack
        End Sub

        Public Shared Sub RegisterXDSCallBack(ByVal callBack As IXDSCallBack)
            XDSCallBack = callBack
        End Sub

        Public Shared Sub RegisterServerTimerCallBack(ByVal callBack As Object)
        End Sub

        Public Shared Sub RegisterClientServerStatusCallBack(ByVal callBack As Object)
        End Sub

        Public Shared Sub AddStatus(ByVal level As Integer, ByVal message As String)
            _statusLog.Add(Now.ToString("HH:mm:ss") & "  " & message)
        End Sub

        Public Shared ReadOnly Property StatusLog As List(Of String)
            Get
                Return _statusLog
            End Get
        End Property

        ''' <summary>Shows the status messages logged since the start.</summary>
        Public Shared Sub ShowStatus()
            Using frm As New Form, box As New TextBox
                frm.Text = ApplicationFriendlyName & " - Status"
                frm.Size = New Size(600, 400)
                box.Multiline = True : box.ReadOnly = True : box.ScrollBars = ScrollBars.Both
                box.Dock = DockStyle.Fill
                box.Lines = _statusLog.ToArray
                frm.Controls.Add(box)
                frm.ShowDialog()
            End Using
        End Sub

        Public Shared Sub ShowProgress(ByVal title As String, ByVal message As String, ByVal percent As Integer,
                                       ByVal topMost As Boolean, ByVal showCancel As Boolean, ByVal delay As Integer)
            If _progress Is Nothing OrElse _progress.IsDisposed Then
                ' Disabled, it never takes the focus: keys such as F3 (cancel a search) stay with the window at work.
                _progress = New Form With {.FormBorderStyle = FormBorderStyle.FixedToolWindow, .Size = New Size(420, 90),
                                           .StartPosition = FormStartPosition.CenterScreen, .ShowInTaskbar = False, .Enabled = False}
                _progress.Controls.Add(New Label With {.Dock = DockStyle.Fill, .Name = "msg"})
                _progress.Show()
            End If
            _progress.Text = title
            _progress.Controls("msg").Text = message & If(percent >= 0, " (" & percent & "%)", "")
            _progress.Refresh()
        End Sub

        Public Shared Sub CloseProgress()
            If _progress IsNot Nothing Then
                _progress.Dispose() ' Mono closes no disabled form
                _progress = Nothing
            End If
        End Sub

        Public Shared Function GetTELTANORIcon(ByVal name As String) As Icon
            Return If(name.ToUpperInvariant.Contains("CANCEL"), SystemIcons.Hand, SystemIcons.Information)
        End Function

        ''' <summary>The user may change data: the "W" access flag of the user record.</summary>
        Public Shared ReadOnly Property GlobalWriteAccess As Boolean
            Get
                Return TELTANORClass.WriteAccess
            End Get
        End Property

        ''' <summary>The program's folder: that of its main form's assembly, also when another program hosts it.</summary>
        Public Shared ReadOnly Property TELTANORPathEXE As String
            Get
                If _terminator IsNot Nothing Then Return Path.GetDirectoryName(_terminator.GetType.Assembly.Location)
                Return AppDomain.CurrentDomain.BaseDirectory.TrimEnd("/"c, "\"c)
            End Get
        End Property
    End Class

    ''' <summary>The signed-on user, read from users.txt and usersec.txt of the data folder.</summary>
    Public NotInheritable Class TELTANORClass
        Private Shared _user As String()

        Public Shared Sub RegisterMainForm(ByVal frm As Form)
            GUI.Controls.HiddenControlLayout.Follow(frm)
            GUI.Controls.ToolStripOverflowLayout.Follow(frm)
        End Sub

        ''' <summary>A new start signs the user on again from the data folder.</summary>
        Friend Shared Sub SignOn()
            _user = Nothing
        End Sub

        Public Shared ReadOnly Property UserName As String
            Get
                Dim name As String = Nothing
                If Not TELTANORGlobal.CmdLineDictionary.TryGetValue("USER", name) OrElse name = "" Then name = Environment.UserName
                Return name.ToUpperInvariant
            End Get
        End Property

        ''' <summary>users.txt: USER(12) DI(2) YR(2) W(1) DISTRICT NAME; the first line is the default user.</summary>
        Private Shared ReadOnly Property User As String()
            Get
                If _user Is Nothing Then
                    Dim lines = DataStore.ReadTable("users")
                    Dim line = lines.FirstOrDefault(Function(l) l.PadRight(12).Substring(0, 12).Trim = UserName)
                    If line Is Nothing Then line = lines.First
                    line = line.PadRight(18)
                    _user = {line.Substring(0, 12).Trim, line.Substring(12, 2), line.Substring(14, 2), line.Substring(16, 1), line.Substring(17).Trim}
                End If
                Return _user
            End Get
        End Property

        Public Shared ReadOnly Property UserDiNo As String
            Get
                Return User(1)
            End Get
        End Property

        Public Shared ReadOnly Property UserYear As String
            Get
                Return User(2)
            End Get
        End Property

        Friend Shared ReadOnly Property WriteAccess As Boolean
            Get
                Return User(3) = "W"
            End Get
        End Property

        Public Shared ReadOnly Property UserDiName As String
            Get
                Return User(4)
            End Get
        End Property

        Public Shared ReadOnly Property Port As Integer
            Get
                Dim p As String = Nothing
                TELTANORGlobal.CmdLineDictionary.TryGetValue("PORT", p)
                Return CInt(Val(p))
            End Get
        End Property

        Public Shared ReadOnly Property SessionID As String
            Get
                Dim s As String = Nothing
                TELTANORGlobal.CmdLineDictionary.TryGetValue("SID", s)
                Return If(s, "")
            End Get
        End Property

        ''' <summary>usersec.txt: USER(12) CODE(8) VALUE; a code the user has no line for is "".</summary>
        Public Shared Function ProcessRequestForUSERSEC(ByVal code As String, ByVal start As Integer, ByVal length As Integer) As String
            For Each l In DataStore.ReadTable("usersec")
                Dim line = l.PadRight(20)
                If line.Substring(0, 12).Trim = User(0) AndAlso line.Substring(12, 8).Trim = code Then
                    Return Mid(line.Substring(20), start, length)
                End If
            Next
            Return ""
        End Function

        Public Shared Sub HelpAddRequest(ByVal kind As String, ByVal topic As String, ByVal product As String, ByVal extra As String)
            TELTANORGlobal.AddStatus(1, "Help requested: " & kind & " " & product)
        End Sub

        Public Shared Sub TELTANORCloseQCC()
        End Sub
    End Class

    Public Class TELTANORStartup
        Private Shared _socket As TELTANORSocketProxy

        Public Shared Sub TELTANORStartUp(ByVal showSplash As Boolean, ByVal appId As Integer, ByVal flags As Integer)
            Dim folder As String = Nothing
            If Not TELTANORGlobal.CmdLineDictionary.TryGetValue("DATA", folder) OrElse folder = "" Then
                folder = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData), "DALRANO", "data")
            End If
            DataStore.Prepare(folder)
            TELTANORClass.SignOn()
        End Sub

        Public Shared Sub SetupQCC()
        End Sub

        Public Sub SetupComms(ByVal task As ServerTaskInfo, ByVal server As String, ByVal product As String)
            _socket = New TELTANORSocketProxy With {.TaskInfo = task}
        End Sub

        Public Shared ReadOnly Property ClientSocket As TELTANORSocketProxy
            Get
                Return _socket
            End Get
        End Property

        Public Shared Sub GetSettings(ByVal user As String, ByVal app As String, ByVal modul As String, ByVal task As String,
                                      ByVal extra As String, ByVal b1 As Boolean, ByVal b2 As Boolean)
            QSSXDSProxy.LoadSettings(user)
        End Sub
    End Class

    Public NotInheritable Class TELTANORCommandLineParser
        Private Shared _pairs As Dictionary(Of String, String)

        ''' <summary>Reads KEY=VALUE pairs separated by blanks or commas.</summary>
        Public Shared Function ParseCmdLineString(ByVal cmdLine As String) As Boolean
            Dim pairs As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)
            For Each part In cmdLine.Split({" "c, ","c}, StringSplitOptions.RemoveEmptyEntries)
                Dim eq = part.IndexOf("="c)
                If eq < 1 Then Return False
                pairs(part.Substring(0, eq).Trim) = part.Substring(eq + 1).Trim
            Next
            _pairs = pairs
            Return True
        End Function

        Public Shared Function GetCmdLineKeyPairs() As Dictionary(Of String, String)
            Return _pairs
        End Function
    End Class

    Public NotInheritable Class TELTANORExceptionManager
        Public Shared Function GetExceptionDetail(ByVal ex As Exception) As String
            Return ex.ToString
        End Function

        Public Shared Sub LogException(ByVal ex As Exception, ByVal show As Boolean)
            TELTANORGlobal.AddStatus(1, "Exception: " & ex.Message)
            Console.Error.WriteLine(ex.ToString)
        End Sub

        ''' <summary>No mail service here: the exception goes to the status log.</summary>
        Public Shared Sub EmailException(ByVal ex As Exception)
            LogException(ex, False)
        End Sub

        Public Shared Sub TELTANORUnhandledApplicationExceptionHandler(ByVal sender As Object, ByVal e As UnhandledExceptionEventArgs)
            LogException(DirectCast(e.ExceptionObject, Exception), False)
        End Sub

        Public Shared Sub TELTANORThreadExceptionHandler(ByVal sender As Object, ByVal e As ThreadExceptionEventArgs)
            LogException(e.Exception, False)
            MessageBox.Show(e.Exception.Message, TELTANORGlobal.ApplicationFriendlyName, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Sub
    End Class

    Public NotInheritable Class TELTANORAbout
        ''' <summary>A small window with the program's name and version.</summary>
        Public Shared Sub LaunchAbout()
            ' The program's own assembly (its main form's), also when another program hosts it.
            Dim program = If(TELTANORGlobal.Terminator IsNot Nothing, TELTANORGlobal.Terminator.GetType.Assembly, Reflection.Assembly.GetEntryAssembly).GetName
            Using frm As New Form With {.Text = "About " & TELTANORGlobal.ApplicationFriendlyName, .Size = New Size(360, 150), .FormBorderStyle = FormBorderStyle.FixedDialog,
                                        .MinimizeBox = False, .MaximizeBox = False, .StartPosition = FormStartPosition.CenterScreen}
                Dim ok As New Button With {.Text = "OK", .DialogResult = DialogResult.OK, .Dock = DockStyle.Bottom}
                frm.Controls.Add(New Label With {.Dock = DockStyle.Fill, .TextAlign = ContentAlignment.MiddleCenter,
                                 .Text = TELTANORGlobal.ApplicationFriendlyName & " (" & program.Name & ")" & vbCrLf & "Version " & program.Version.ToString})
                frm.Controls.Add(ok)
                frm.AcceptButton = ok
                frm.ShowDialog()
            End Using
        End Sub
    End Class

    Public Class TELTANORDictionaryNET
        Inherits Dictionary(Of String, Object)
    End Class

    ''' <summary>No printer here: the window's image is written to a PNG file in the data folder's "print" folder.</summary>
    Public NotInheritable Class TELTANORFormPrinter
        Public Shared Property LastPrintFile As String

        Public Shared Sub PrintForm(ByVal frm As Form, ByVal landscape As Boolean, ByVal fit As Boolean)
            Dim folder = Path.Combine(StandInServer.DataFolder, "print")
            Directory.CreateDirectory(folder)
            LastPrintFile = Path.Combine(folder, frm.Name & "-" & Now.ToString("yyyyMMddHHmmssfff") & ".png")
            ' The window as it is on the screen, once painted (Mono's DrawToBitmap paints only the background).
            frm.Refresh()
            Application.DoEvents()
            Dim client = frm.RectangleToScreen(frm.ClientRectangle)
            Dim area = Rectangle.Intersect(client, Screen.FromControl(frm).Bounds)
            Using bmp As New Bitmap(client.Width, client.Height), g = Graphics.FromImage(bmp)
                g.CopyFromScreen(area.Location, area.Location - CType(client.Location, Size), area.Size)
                bmp.Save(LastPrintFile, Imaging.ImageFormat.Png)
            End Using
        End Sub
    End Class

    Public Module CoreRoutines
        Public Sub SetupFormCaption(ByVal frm As Form, ByVal appName As String, ByVal district As String, ByVal suffix As String)
            frm.Text = appName & " - " & district & " - " & suffix
        End Sub

        ''' <summary>Keeps a restored window at least minWidth x minHeight and on the screen.</summary>
        Public Sub ValidateFormSizing(ByVal frm As Form, ByVal minWidth As Integer, ByVal minHeight As Integer, ByVal minLeft As Integer, ByVal minTop As Integer,
                                      ByVal maxWidth As Integer, ByVal maxHeight As Integer, ByVal maxLeft As Integer, ByVal maxTop As Integer)
            Dim area = Screen.FromControl(frm).WorkingArea
            frm.Width = Math.Min(Math.Max(frm.Width, minWidth), area.Width)
            frm.Height = Math.Min(Math.Max(frm.Height, minHeight), area.Height)
            frm.Left = Math.Min(Math.Max(frm.Left, Math.Max(minLeft, area.Left)), area.Right - frm.Width)
            frm.Top = Math.Min(Math.Max(frm.Top, Math.Max(minTop, area.Top)), area.Bottom - frm.Height)
        End Sub
    End Module

End Namespace

Namespace TELTANORSystem.TELTANORNetBase.Modules
    Public Module ExtensionMethods
        <System.Runtime.CompilerServices.Extension>
        Public Sub DoubleBuffered(ByVal ctl As Control, ByVal value As Boolean)
            GetType(Control).GetProperty("DoubleBuffered", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).SetValue(ctl, value, Nothing)
        End Sub
    End Module
End Namespace
