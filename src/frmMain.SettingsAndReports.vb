' Persists and restores this form's per-user state through QSSXDSProxy under the GENERAL group.
' SaveSettings writes the window size and position, import options, check-box and text values,
' grid column order, and up to 30 distinct entries from each of three account lists. ApplySettings
' reads the same keys back, with defaults and range checks, and LoadAcct fills each account class
' filter from the saved acctfilter list. The form also prints itself, starts an external report
' menu, and ends the whole process when it is closed.
Option Strict Off
Option Explicit On

Imports TELTANORSystem.TELTANORNetBase
Imports TELTANORSystem.GUI.Controls

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form
    Implements ITerminator

#Region "class functions"

    ''' <summary>
    '''     Stores the user specific settings of this form on the server, or clears
    '''     them when the settings are to be cleared on exit.
    ''' </summary>
    Protected Friend Sub SaveSettings()

        'if user has not been loaded we dont save settings - failed logon
        If QSSXDSProxy.SettingsUserID.Trim.Length < 1 Then Exit Sub

        ' Clearing is one AddSettingsUpdate call with an empty group and key and the flag True,
        ' followed by UpdateSettings. Any exception is swallowed, and the method returns without
        ' writing anything else.
        If booClearSettingsOnExit Then
            Try
                QSSXDSProxy.AddSettingsUpdate("", "", "", "", True)
                QSSXDSProxy.UpdateSettings()
            Catch ex As Exception
            End Try
            Exit Sub
        End If

        Try
            ' The GENERAL group is passed first with the flag True and no key, and every value
            ' after it is passed with False. UpdateSettings is called only once, after all the
            ' values.
            QSSXDSProxy.AddSettingsUpdate("GENERAL", "", "", "", True)

            Dim i As Integer

            ' Size and position are written only in the Normal window state. A maximized or
            ' minimized form therefore leaves the earlier stored values, or ApplySettings'
            ' defaults of 768 by 1023, in place.
            If Me.WindowState = System.Windows.Forms.FormWindowState.Normal Then

                QSSXDSProxy.AddSettingsUpdate("GENERAL", "frmMain-HEIGHT".ToUpper, Me.Height.ToString, "main form - HEIGHT", False)
                QSSXDSProxy.AddSettingsUpdate("GENERAL", "frmMain-WIDTH".ToUpper, Me.Width.ToString, "main form - WIDTH", False)
                ' The TOP key carries Location.X and the LEFT key carries Location.Y.
                ' ApplySettings reads each back into the same coordinate, so the pair round-trips.
                QSSXDSProxy.AddSettingsUpdate("GENERAL", "frmMain-TOP".ToUpper, Me.Location.X.ToString, "main form - Top", False)
                QSSXDSProxy.AddSettingsUpdate("GENERAL", "frmMain-LEFT".ToUpper, Me.Location.Y.ToString, "main form - Left", False)

            End If

            ' Each import grid has its own set of keys, with the quick grid's keys prefixed by Q,
            ' so each keeps its own file location and flags.
            QSSXDSProxy.AddSettingsUpdate("GENERAL", "ImportFileLocation", qgImport.ImportFileLocation, "ImportFileLocation", False)
            QSSXDSProxy.AddSettingsUpdate("GENERAL", "ImportAppendData", qgImport.ImportAppendData.ToString, "ImportAppendData", False)
            QSSXDSProxy.AddSettingsUpdate("GENERAL", "ImportRemoveHeader", qgImport.ImportRemoveHeader.ToString, "ImportRemoveHeader", False)

            QSSXDSProxy.AddSettingsUpdate("GENERAL", "QImportFileLocation", qgQuick.ImportFileLocation, "QImportFileLocation", False)
            QSSXDSProxy.AddSettingsUpdate("GENERAL", "QImportAppendData", qgQuick.ImportAppendData.ToString, "QImportAppendData", False)
            QSSXDSProxy.AddSettingsUpdate("GENERAL", "QImportRemoveHeader", qgQuick.ImportRemoveHeader.ToString, "QImportRemoveHeader", False)

            ' ShowDif is stored as 1 or 0 to match the Val(...) = 1 test in ApplySettings. The
            ' check boxes below are stored as Boolean.ToString text, which ApplySettings converts
            ' with CBool.
            If qcbShowDif.Checked = True Then
                QSSXDSProxy.AddSettingsUpdate("GENERAL", "ShowDif", "1", "ShowDif", False)
            Else
                QSSXDSProxy.AddSettingsUpdate("GENERAL", "ShowDif", "0", "ShowDif", False)
            End If

            QSSXDSProxy.AddSettingsUpdate("GENERAL", "CustomStart", qtbCustomStart.Text, "CustomStart", False)
            QSSXDSProxy.AddSettingsUpdate("GENERAL", "CustomEnd", qtbCustomEnd.Text, "CustomEnd", False)


            ' Only rbAmt is stored; ApplySettings checks rbExp whenever the stored value is False.
            QSSXDSProxy.AddSettingsUpdate("GENERAL", "CheckAmt", rbAmt.Checked.ToString, "CheckAmt", False)

            QSSXDSProxy.AddSettingsUpdate("GENERAL", "AUTOUPDATE", AutoMaticUpdate.Checked.ToString, "AutoMaticUpdate", False)

            QSSXDSProxy.AddSettingsUpdate("GENERAL", "SaveLastDIYRMDL", SaveLastDIYRMDL.Checked.ToString, "SaveLastDIYRMDL", False)

            QSSXDSProxy.AddSettingsUpdate("GENERAL", "SaveLastBudgetAction", qcbCreateBudgetAction.Checked.ToString, "SaveLastBudgetAction", False)

            ' Column order is keyed by a per-grid prefix plus the column Name, and the value is
            ' the DisplayIndex. ApplySettings uses the same prefixes, so renaming a column or
            ' changing a prefix loses its saved position.
            With qgAcct
                For i = 0 To .ColumnCount - 1
                    QSSXDSProxy.AddSettingsUpdate("GENERAL", "COLIDXA" & .Columns(i).Name, .Columns(i).DisplayIndex.ToString, .Name & " - Column Index", False)
                Next i
            End With

            With qgQuick
                For i = 0 To .ColumnCount - 1
                    QSSXDSProxy.AddSettingsUpdate("GENERAL", "COLIDXQ" & .Columns(i).Name, .Columns(i).DisplayIndex.ToString, .Name & " - Column Index", False)
                Next i
            End With

            With qgModels
                For i = 0 To .ColumnCount - 1
                    QSSXDSProxy.AddSettingsUpdate("GENERAL", "COLIDXM" & .Columns(i).Name, .Columns(i).DisplayIndex.ToString, .Name & " - Column Index", False)
                Next i
            End With

            With qgBudgetActionSearchResults
                For i = 0 To .ColumnCount - 1
                    QSSXDSProxy.AddSettingsUpdate("GENERAL", "COLIDXBAS" & .Columns(i).Name, .Columns(i).DisplayIndex.ToString, .Name & " - Column Index", False)
                Next i
            End With

            With qgBudgetAction
                For i = 0 To .ColumnCount - 1
                    QSSXDSProxy.AddSettingsUpdate("GENERAL", "COLIDXBA" & .Columns(i).Name, .Columns(i).DisplayIndex.ToString, .Name & " - Column Index", False)
                Next i
            End With

            Dim j As Integer
            Dim jFirst As Boolean

            'save the account lists up to 30
            jFirst = False
            j = 0

            ' Only the first occurrence of each item text is written, numbered from 1 in order of
            ' appearance. For items A, B, A, C, the keys acctlist-1 to acctlist-3 get A, B and C,
            ' and acctlisttotal gets 3.
            For i = 1 To qacAccount.Items.Count
                ' jFirst is set when item i's text matches any earlier item in the same list. The
                ' comparison is pairwise over all earlier items.
                jFirst = False
                For e As Integer = 1 To i - 1
                    If qacAccount.Items(i - 1).ToString = qacAccount.Items(e - 1).ToString Then jFirst = True
                Next
                If Not jFirst Then
                    j += 1
                    QSSXDSProxy.AddSettingsUpdate("GENERAL", "acctlist" & "-" & j.ToString.Trim, qacAccount.Items(i - 1).ToString, "acctlist", False)
                End If
                ' The loop stops as soon as 30 distinct entries are written, which matches the cap
                ' of 30 applied when the lists are read back.
                If j > 29 Then Exit For
            Next
            ' The total is written even when it is 0. ApplySettings reads only this many numbered
            ' entries, so higher-numbered keys left from an earlier save are not loaded.
            QSSXDSProxy.AddSettingsUpdate("GENERAL", "acctlisttotal", j.ToString, "acctlist", False)

            ' j must be reset before each list because it is both the key suffix and the count
            ' written as the total.
            j = 0
            For i = 1 To TeltanorAccountClass0.Items.Count
                jFirst = False
                For e As Integer = 1 To i - 1
                    If TeltanorAccountClass0.Items(i - 1).ToString = TeltanorAccountClass0.Items(e - 1).ToString Then jFirst = True
                Next
                If Not jFirst Then
                    j += 1
                    ' Only TeltanorAccountClass0 is saved; LoadAcct fills all ten account class
                    ' filters from this one list.
                    QSSXDSProxy.AddSettingsUpdate("GENERAL", "acctfilter" & "-" & j.ToString.Trim, TeltanorAccountClass0.Items(i - 1).ToString, "acctfilter", False)
                End If
                If j > 29 Then Exit For
            Next
            QSSXDSProxy.AddSettingsUpdate("GENERAL", "acctfiltertotal", j.ToString, "acctfilter", False)


            j = 0
            For i = 1 To qacBAAcct.Items.Count
                jFirst = False
                For e As Integer = 1 To i - 1
                    If qacBAAcct.Items(i - 1).ToString = qacBAAcct.Items(e - 1).ToString Then jFirst = True
                Next
                If Not jFirst Then
                    j += 1
                    QSSXDSProxy.AddSettingsUpdate("GENERAL", "acctBAlist" & "-" & j.ToString.Trim, qacBAAcct.Items(i - 1).ToString, "acctBAlist", False)
                End If
                If j > 29 Then Exit For
            Next
            QSSXDSProxy.AddSettingsUpdate("GENERAL", "acctBAlisttotal", j.ToString, "acctBAlist", False)


            ' The combo boxes' SelectedIndex is stored, not their text, so reordering their items
            ' changes what a saved value selects.
            QSSXDSProxy.AddSettingsUpdate("GENERAL", "MaxReturn", qcbMaxLines.SelectedIndex.ToString, "MaxReturn", False)
            QSSXDSProxy.AddSettingsUpdate("GENERAL", "BAMaxReturn", qcbBAMax.SelectedIndex.ToString, "BAMaxReturn", False)

            QSSXDSProxy.AddSettingsUpdate("GENERAL", "LastDistrict", qcbDistrict.Text, "LastDistrict", False)

            QSSXDSProxy.AddSettingsUpdate("GENERAL", "LastYear", qcbYear.Text, "LastYear", False)
            QSSXDSProxy.AddSettingsUpdate("GENERAL", "LastModel", qcbModel.Text, "LastModel", False)


            ' UpdateSettings is called once for all the values above. Any exception in the Try is
            ' caught and ignored, so a failed save never stops the caller.
            QSSXDSProxy.UpdateSettings()

        Catch ex As Exception
        End Try

    End Sub

    ''' <summary>
    '''     Prints the form and its controls.
    ''' </summary>
    Public Sub PrintForm() Implements ITerminator.PrintForm

        TELTANORFormPrinter.PrintForm(Me, True, True)

    End Sub

    ''' <summary>
    '''     Runs the report launch menu for the Finance Budget Module
    ''' </summary>
    Private Sub Launch_Reports(sender As System.Object, e As System.EventArgs) Handles ToolStripMenuItem3.Click

        ' The port argument is 29, then the third digit of TELTANORClass.Port, then 28. Str adds a
        ' leading space to a non-negative number and Trim removes it, so Port 12345 gives
        ' PORT=29328, and a port with fewer than three digits gives PORT=2928. Shell starts the
        ' menu minimized with focus and returns without waiting.
        Shell(IO.Path.Combine(TELTANORGlobal.TELTANORPathEXE, "qsscontrolcenter", "qssjobmenu.exe") & " PORT=29" & Mid(Trim(Str(TELTANORClass.Port)), 3, 1) & "28, SID=" & TELTANORClass.SessionID & ", MENUGROUP=FINRBUDGET, LEVEL=2, TITLE=Budget Reports/Processes", AppWinStyle.MinimizedFocus)

    End Sub


    ''' <summary>
    '''     Applies any user specific settings stored on server or as a result of
    ''' initial settings.
    ''' </summary>
    Friend Sub ApplySettings()

        Dim i As Integer

        ' Missing settings fall back to 768 high by 1023 wide, and each dimension is raised to at
        ' least 300.
        Me.Height = CInt(QSSXDSProxy.SettingValue("GENERAL", "frmMain-HEIGHT".ToUpper, 768.ToString))
        If Me.Height < 300 Then Me.Height = 300
        Me.Width = CInt(QSSXDSProxy.SettingValue("GENERAL", "frmMain-WIDTH".ToUpper, 1023.ToString))
        If Me.Width < 300 Then Me.Width = 300
        Dim newPosition As New Point
        ' X comes from the TOP key and is reset to 0 when it exceeds the form height; Y comes from
        ' LEFT and is reset to 0 when it exceeds the width. With Height 768, a stored X of 900
        ' gives 768 - 900 < 0, so X becomes 0.
        newPosition.X = CInt(QSSXDSProxy.SettingValue("GENERAL", "frmMain-TOP".ToUpper, 0))
        If (Me.Height - newPosition.X) < 0 Then newPosition.X = 0
        newPosition.Y = CInt(QSSXDSProxy.SettingValue("GENERAL", "frmMain-LEFT".ToUpper, 0))
        If (Me.Width - newPosition.Y) < 0 Then newPosition.Y = 0
        Me.Location = newPosition
        ValidateFormSizing(Me, 300, 300, 0, 0, -1, -1, -1, -1)

        ' Val turns a missing or non-numeric value into 0, so only a stored 1 checks the box.
        If Val(QSSXDSProxy.SettingValue("GENERAL", "ShowDif", "0")) = 1 Then
            qcbShowDif.Checked = True
        Else
            qcbShowDif.Checked = False
        End If

        qtbCustomStart.Text = CStr(QSSXDSProxy.SettingValue("GENERAL", "CustomStart", ""))
        qtbCustomEnd.Text = CStr(QSSXDSProxy.SettingValue("GENERAL", "CustomEnd", ""))

        ' CBool raises an exception for stored text that is neither a Boolean word nor a number.
        ' ApplySettings has no Try, so such an error, like a failed CInt, reaches the caller.
        rbAmt.Checked = CBool(QSSXDSProxy.SettingValue("GENERAL", "CheckAmt", "True"))
        ' This branch leaves exactly one of rbAmt and rbExp checked.
        If rbAmt.Checked = False Then
            rbExp.Checked = True
        Else
            rbAmt.Checked = True
        End If

        AutoMaticUpdate.Checked = CBool(QSSXDSProxy.SettingValue("GENERAL", "AUTOUPDATE", "False"))

        SaveLastDIYRMDL.Checked = CBool(QSSXDSProxy.SettingValue("GENERAL", "SaveLastDIYRMDL", "True"))

        qcbCreateBudgetAction.Checked = CBool(QSSXDSProxy.SettingValue("GENERAL", "SaveLastBudgetAction", "False"))

        Dim intCheckVal As Integer

        With qgAcct
            For i = 0 To .ColumnCount - 1
                ' The default is the column's own index, so a column with no saved value is placed
                ' at its own position. A stored index outside 0 to Count - 1 is ignored, and an
                ' accepted index is also copied into Tag.
                intCheckVal = CInt(QSSXDSProxy.SettingValue("GENERAL", "COLIDXA" & .Columns(i).Name, i.ToString))
                If intCheckVal > -1 And intCheckVal < .Columns.Count Then
                    .Columns(i).DisplayIndex = intCheckVal
                    .Columns(i).Tag = intCheckVal
                End If
            Next i
        End With

        With qgModels
            For i = 0 To .ColumnCount - 1
                intCheckVal = CInt(QSSXDSProxy.SettingValue("GENERAL", "COLIDXM" & .Columns(i).Name, i.ToString))
                If intCheckVal > -1 And intCheckVal < .Columns.Count Then
                    .Columns(i).DisplayIndex = intCheckVal
                    .Columns(i).Tag = intCheckVal
                End If
            Next i
        End With

        With qgQuick
            For i = 0 To .ColumnCount - 1
                intCheckVal = CInt(QSSXDSProxy.SettingValue("GENERAL", "COLIDXQ" & .Columns(i).Name, i.ToString))
                If intCheckVal > -1 And intCheckVal < .Columns.Count Then
                    .Columns(i).DisplayIndex = intCheckVal
                    .Columns(i).Tag = intCheckVal
                End If
            Next i
        End With

        With qgBudgetActionSearchResults
            For i = 0 To .ColumnCount - 1
                intCheckVal = CInt(QSSXDSProxy.SettingValue("GENERAL", "COLIDXBAS" & .Columns(i).Name, i.ToString))
                If intCheckVal > -1 And intCheckVal < .Columns.Count Then
                    .Columns(i).DisplayIndex = intCheckVal
                    .Columns(i).Tag = intCheckVal
                End If
            Next i
        End With

        With qgBudgetAction
            For i = 0 To .ColumnCount - 1
                intCheckVal = CInt(QSSXDSProxy.SettingValue("GENERAL", "COLIDXBA" & .Columns(i).Name, i.ToString))
                If intCheckVal > -1 And intCheckVal < .Columns.Count Then
                    .Columns(i).DisplayIndex = intCheckVal
                    .Columns(i).Tag = intCheckVal
                End If
            Next i
        End With

        Dim aryList As Integer
        Dim strLoad As String

        ' The total is capped at 30, the most SaveSettings writes, and blank entries are skipped.
        ' Entries are added to whatever items the combo already holds.
        aryList = CInt(QSSXDSProxy.SettingValue("GENERAL", "acctlisttotal".ToUpper, "0"))
        If aryList > 30 Then aryList = 30

        With qacAccount
            For i = 1 To aryList
                strLoad = QSSXDSProxy.SettingValue("GENERAL", "acctlist" & "-" & i.ToString.Trim, "")
                If strLoad.Trim.Length > 0 Then .Items.Add(strLoad)
            Next
        End With

        aryList = CInt(QSSXDSProxy.SettingValue("GENERAL", "acctBAlisttotal".ToUpper, "0"))
        If aryList > 30 Then aryList = 30

        With qacBAAcct
            For i = 1 To aryList
                strLoad = QSSXDSProxy.SettingValue("GENERAL", "acctBAlist" & "-" & i.ToString.Trim, "")
                If strLoad.Trim.Length > 0 Then .Items.Add(strLoad)
            Next
        End With

        ' All ten filters get the same saved acctfilter list, because SaveSettings writes it from
        ' TeltanorAccountClass0 alone.
        LoadAcct(TeltanorAccountClass0)
        LoadAcct(TeltanorAccountClass1)
        LoadAcct(TeltanorAccountClass2)
        LoadAcct(TeltanorAccountClass3)
        LoadAcct(TeltanorAccountClass4)
        LoadAcct(TeltanorAccountClass5)
        LoadAcct(TeltanorAccountClass6)
        LoadAcct(TeltanorAccountClass7)
        LoadAcct(TeltanorAccountClass8)
        LoadAcct(TeltanorAccountClass9)

        ' Any stored index up to ListCount - 1 is applied, including -1; a larger index falls back
        ' to the first item.
        aryList = CInt(QSSXDSProxy.SettingValue("GENERAL", "MaxReturn", "0"))    'set the index maxline obj record
        If aryList <= qcbMaxLines.ListCount - 1 Then
            qcbMaxLines.SelectedIndex = aryList
        Else
            qcbMaxLines.SelectedIndex = 0
        End If

        ' Unlike MaxReturn, an out-of-range BAMaxReturn falls back to the last item.
        aryList = CInt(QSSXDSProxy.SettingValue("GENERAL", "BAMaxReturn", "0"))    'set the index maxline obj record
        If qcbBAMax.ListCount > aryList Then
            qcbBAMax.SelectedIndex = aryList
        Else
            qcbBAMax.SelectedIndex = qcbBAMax.ListCount - 1
        End If

        'If L2/L3 SaveLastDIYRMDL is checked try to last values else defaults on users default
        Dim DistWarn As Boolean = False
        Dim DistToUse As String
        Dim YearToUse As String

        ' With SaveLastDIYRMDL checked, the saved district is used, defaulting to the current
        ' text, and a warning is flagged when it differs from the user's default district.
        ' Otherwise the default district is used directly.
        If SaveLastDIYRMDL.Checked = True Then
            DistToUse = QSSXDSProxy.SettingValue("GENERAL", "LastDistrict", qcbDistrict.Text)
            If DistToUse <> TELTANORClass.UserDiNo Then DistWarn = True
        Else
            DistToUse = TELTANORClass.UserDiNo
        End If

        ' If no entry matches, the district selection is left as it was; the year and model loops
        ' below behave the same way.
        For i = 0 To qcbDistrict.ListCount - 1
            If qcbDistrict.List(i) = DistToUse Then
                qcbDistrict.SelectedIndex = i
                Exit For
            End If
        Next

        If SaveLastDIYRMDL.Checked = True Then
            YearToUse = QSSXDSProxy.SettingValue("GENERAL", "LastYear", qcbYear.Text)
            ' Only the last two characters of the saved year, left-padded with 0, are compared
            ' with UserYear. For example, 2019 gives 19 and 5 gives 05.
            If YearToUse.PadLeft(2, "0"c).Substring(YearToUse.PadLeft(2, "0"c).Length - 2, 2) <> TELTANORClass.UserYear Then DistWarn = True
        Else
            YearToUse = TELTANORClass.UserYear
            ' The two-digit default year is expanded by string comparison: 23 becomes 2023, while
            ' 49 and above become 19xx, so 65 gives 1965.
            If YearToUse < "49" Then
                YearToUse = "20" & YearToUse
            Else
                YearToUse = "19" & YearToUse
            End If
        End If

        For i = 0 To qcbYear.ListCount - 1
            If qcbYear.List(i) = YearToUse Then
                qcbYear.SelectedIndex = i
                Exit For
            End If
        Next

        ' The warning shows the default year expanded by the same rule, next to the district and
        ' year actually used.
        If DistWarn Then
            Dim YearToUse2 As String = TELTANORClass.UserYear
            If YearToUse2 < "49" Then
                YearToUse2 = "20" & YearToUse2
            Else
                YearToUse2 = "19" & YearToUse2
            End If
            MsgBox("Warning: Current District(" & DistToUse & ")/Year(" & YearToUse & ") setting different than your default District(" & TELTANORClass.UserDiNo & ")/Year(" & YearToUse2 & ") setting.", MsgBoxStyle.Information Or MsgBoxStyle.ApplicationModal, "Check District/Year settings")
        End If

        If SaveLastDIYRMDL.Checked = True Then
            ' The model is restored only when SaveLastDIYRMDL is checked, and YearToUse is reused
            ' to hold the saved model text.
            YearToUse = QSSXDSProxy.SettingValue("GENERAL", "LastModel", qcbModel.Text)
            For i = 0 To qcbModel.ListCount - 1
                If qcbModel.List(i) = YearToUse Then
                    qcbModel.SelectedIndex = i
                    Exit For
                End If
            Next
        End If

    End Sub


    ''' <summary>
    ''' Reads acctfiltertotal, caps it at 30 and adds each non-blank acctfilter entry to the given
    ''' filter's items. Existing items are not cleared first.
    ''' </summary>
    Private Sub LoadAcct(acctfilter As TELTANORAccountClass)

        Dim aryList As Integer
        Dim strLoad As String

        aryList = CInt(QSSXDSProxy.SettingValue("GENERAL", "acctfiltertotal".ToUpper, "0"))
        If aryList > 30 Then aryList = 30

        With acctfilter
            For i As Integer = 1 To aryList
                strLoad = QSSXDSProxy.SettingValue("GENERAL", "acctfilter" & "-" & i.ToString.Trim, "")
                If strLoad.Trim.Length > 0 Then .Items.Add(strLoad)
            Next
        End With

    End Sub


    ''' <summary>
    ''' End stops the application immediately, so TELTANORCloseQCC has to run before it, and nothing
    ''' placed after End would execute.
    ''' </summary>
    Private Sub frmMain_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed

        TELTANORClass.TELTANORCloseQCC() 'terminate database as well if qcc is calling program
        End ' terminates the project

    End Sub

#End Region

End Class
