' Collects the quick-search criteria from the form, encodes them as fixed-width text in the search
' parameter object, runs the search through _QuickData and shows either the results or a
' no-accounts message. InvokeQuickSearch does all the work, calling FormatFieldValue to zero-pad
' each field range. Unused criteria are marked with a single space throughout. While the query
' runs, the toolbar search button becomes a cancel button. The button's tooltip text is also read
' afterward to tell a cancelled search from an empty one.
Imports System.Data.SqlClient
Imports QSSSystem.QSSNetBase
Imports QSSSystem.District
Imports QSSSystem.GUI.Controls
Imports QSSSystem.GUI

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form


#Region "Methods"


    ''' <summary>
    ''' Runs a quick search from the current form state. It does nothing unless _ReadyToProcessData
    ''' is set, apart from the one-time prompt about the maximum-lines setting.
    ''' </summary>
    Private Sub InvokeQuickSearch()
        ' Static, so the value survives between calls on the same form. Once it is cleared, the
        ' prompt below is never shown again.
        Static bWarnMax As Boolean = True
        Dim searchParms As InfoQuick.QuickSearchParms

        ' The flag is cleared before the question is asked, so the user is prompted at most once
        ' whether they answer Yes or No. Index 0 of qcbMaxLines is the 100-line choice that the
        ' Yes answer restores.
        If bWarnMax Then
            If qcbMaxLines.SelectedIndex > 0 Then
                bWarnMax = False
                If MsgBox("Would you like to reset the Maximum accounts to return back to 100 so the search is faster?" & vbCrLf & vbCrLf & _
                          "The higher the setting for Maximum accounts to results in making the search slower.", _
                    MsgBoxStyle.Information + MsgBoxStyle.YesNo, "First Search: Reset Maximum Accounts to Return") = MsgBoxResult.Yes Then
                    'reset back to 100 items for faster search
                    qcbMaxLines.SelectedIndex = 0
                End If
            End If
        End If

        ' The grid is hidden and made read-only while the criteria are rebuilt and the query runs,
        ' and the mode is set to Inspect.
        If _ReadyToProcessData Then
            _QuickMode = Program_Modes.Inspect
            qgQuick.Editable = False
            qgQuick.Visible = False
            ' BUILD SEARCH STRING AND PERFORM QUERY
            searchParms = _QuickData.SearchParms
            With searchParms
                ' ----------------------------------------------------------------
                ' SETUP PARAMETERS FOR SEARCH
                .District = qcbDistrict.Text
                ' Keeps characters 3 and 4 of the year text, so "xx57" becomes "57".
                .Year = Mid(qcbYear.Text, 3, 2)
                .Model = qcbModel.Text
                ' Each of the ten account slots holds stripped account text. Slot 0 reads
                ' ClipText, while slots 1 to 9 read Text.
                .AD(0).strAcct = StripAcct(TeltanorAccountClass0.ClipText)
                .AD(1).strAcct = StripAcct(TeltanorAccountClass1.Text)
                .AD(2).strAcct = StripAcct(TeltanorAccountClass2.Text)
                .AD(3).strAcct = StripAcct(TeltanorAccountClass3.Text)
                .AD(4).strAcct = StripAcct(TeltanorAccountClass4.Text)
                .AD(5).strAcct = StripAcct(TeltanorAccountClass5.Text)
                .AD(6).strAcct = StripAcct(TeltanorAccountClass6.Text)
                .AD(7).strAcct = StripAcct(TeltanorAccountClass7.Text)
                .AD(8).strAcct = StripAcct(TeltanorAccountClass8.Text)
                .AD(9).strAcct = StripAcct(TeltanorAccountClass9.Text)
                ' Each account slot gets an exclusion flag of "Y" or "N" from its matching check
                ' box.
                .AD(0).strAcctExc = IIf(qcbExtAcct0.Checked, "Y", "N")
                .AD(1).strAcctExc = IIf(qcbExtAcct1.Checked, "Y", "N")
                .AD(2).strAcctExc = IIf(qcbExtAcct2.Checked, "Y", "N")
                .AD(3).strAcctExc = IIf(qcbExtAcct3.Checked, "Y", "N")
                .AD(4).strAcctExc = IIf(qcbExtAcct4.Checked, "Y", "N")
                .AD(5).strAcctExc = IIf(qcbExtAcct5.Checked, "Y", "N")
                .AD(6).strAcctExc = IIf(qcbExtAcct6.Checked, "Y", "N")
                .AD(7).strAcctExc = IIf(qcbExtAcct7.Checked, "Y", "N")
                .AD(8).strAcctExc = IIf(qcbExtAcct8.Checked, "Y", "N")
                .AD(9).strAcctExc = IIf(qcbExtAcct9.Checked, "Y", "N")

                ' Each of the twelve field slots takes the tag of the selected list item as its
                ' field ID.
                .Fields(0).strID = qcbField0.ListItemTag(qcbField0.SelectedIndex)
                .Fields(1).strID = qcbField1.ListItemTag(qcbField1.SelectedIndex)
                .Fields(2).strID = qcbField2.ListItemTag(qcbField2.SelectedIndex)
                .Fields(3).strID = qcbField3.ListItemTag(qcbField3.SelectedIndex)
                .Fields(4).strID = qcbField4.ListItemTag(qcbField4.SelectedIndex)
                .Fields(5).strID = qcbField5.ListItemTag(qcbField5.SelectedIndex)
                .Fields(6).strID = qcbField6.ListItemTag(qcbField6.SelectedIndex)
                .Fields(7).strID = qcbField7.ListItemTag(qcbField7.SelectedIndex)
                .Fields(8).strID = qcbField8.ListItemTag(qcbField8.SelectedIndex)
                .Fields(9).strID = qcbField9.ListItemTag(qcbField9.SelectedIndex)
                .Fields(10).strID = qcbField10.ListItemTag(qcbField10.SelectedIndex)
                .Fields(11).strID = qcbField11.ListItemTag(qcbField11.SelectedIndex)

                ' A From value is only encoded when its field has a non-blank tag. Otherwise it
                ' becomes " ", so a typed range with no field chosen is dropped. The padded width
                ' comes from the text box's MaxLength.
                .Fields(0).strFieldFrom = FormatFieldValue(qtbFrom0.Text, qtbFrom0.MaxLength, qcbField0.ListItemTag(qcbField0.SelectedIndex).ToString.Trim.Length > 0)
                .Fields(1).strFieldFrom = FormatFieldValue(qtbFrom1.Text, qtbFrom1.MaxLength, qcbField1.ListItemTag(qcbField1.SelectedIndex).ToString.Trim.Length > 0)
                .Fields(2).strFieldFrom = FormatFieldValue(qtbFrom2.Text, qtbFrom2.MaxLength, qcbField2.ListItemTag(qcbField2.SelectedIndex).ToString.Trim.Length > 0)
                .Fields(3).strFieldFrom = FormatFieldValue(qtbFrom3.Text, qtbFrom3.MaxLength, qcbField3.ListItemTag(qcbField3.SelectedIndex).ToString.Trim.Length > 0)
                .Fields(4).strFieldFrom = FormatFieldValue(qtbFrom4.Text, qtbFrom4.MaxLength, qcbField4.ListItemTag(qcbField4.SelectedIndex).ToString.Trim.Length > 0)
                .Fields(5).strFieldFrom = FormatFieldValue(qtbFrom5.Text, qtbFrom5.MaxLength, qcbField5.ListItemTag(qcbField5.SelectedIndex).ToString.Trim.Length > 0)
                .Fields(6).strFieldFrom = FormatFieldValue(qtbFrom6.Text, qtbFrom6.MaxLength, qcbField6.ListItemTag(qcbField6.SelectedIndex).ToString.Trim.Length > 0)
                .Fields(7).strFieldFrom = FormatFieldValue(qtbFrom7.Text, qtbFrom7.MaxLength, qcbField7.ListItemTag(qcbField7.SelectedIndex).ToString.Trim.Length > 0)
                .Fields(8).strFieldFrom = FormatFieldValue(qtbFrom8.Text, qtbFrom8.MaxLength, qcbField8.ListItemTag(qcbField8.SelectedIndex).ToString.Trim.Length > 0)
                .Fields(9).strFieldFrom = FormatFieldValue(qtbFrom9.Text, qtbFrom9.MaxLength, qcbField9.ListItemTag(qcbField9.SelectedIndex).ToString.Trim.Length > 0)
                .Fields(10).strFieldFrom = FormatFieldValue(qtbFrom10.Text, qtbFrom10.MaxLength, qcbField10.ListItemTag(qcbField10.SelectedIndex).ToString.Trim.Length > 0)
                .Fields(11).strFieldFrom = FormatFieldValue(qtbFrom11.Text, qtbFrom11.MaxLength, qcbField11.ListItemTag(qcbField11.SelectedIndex).ToString.Trim.Length > 0)

                ' To values follow the same rule as the From values, keyed on the same field
                ' combo.
                .Fields(0).strFieldTo = FormatFieldValue(qtbTo0.Text, qtbTo0.MaxLength, qcbField0.ListItemTag(qcbField0.SelectedIndex).ToString.Trim.Length > 0)
                .Fields(1).strFieldTo = FormatFieldValue(qtbTo1.Text, qtbTo1.MaxLength, qcbField1.ListItemTag(qcbField1.SelectedIndex).ToString.Trim.Length > 0)
                .Fields(2).strFieldTo = FormatFieldValue(qtbTo2.Text, qtbTo2.MaxLength, qcbField2.ListItemTag(qcbField2.SelectedIndex).ToString.Trim.Length > 0)
                .Fields(3).strFieldTo = FormatFieldValue(qtbTo3.Text, qtbTo3.MaxLength, qcbField3.ListItemTag(qcbField3.SelectedIndex).ToString.Trim.Length > 0)
                .Fields(4).strFieldTo = FormatFieldValue(qtbTo4.Text, qtbTo4.MaxLength, qcbField4.ListItemTag(qcbField4.SelectedIndex).ToString.Trim.Length > 0)
                .Fields(5).strFieldTo = FormatFieldValue(qtbTo5.Text, qtbTo5.MaxLength, qcbField5.ListItemTag(qcbField5.SelectedIndex).ToString.Trim.Length > 0)
                .Fields(6).strFieldTo = FormatFieldValue(qtbTo6.Text, qtbTo6.MaxLength, qcbField6.ListItemTag(qcbField6.SelectedIndex).ToString.Trim.Length > 0)
                .Fields(7).strFieldTo = FormatFieldValue(qtbTo7.Text, qtbTo7.MaxLength, qcbField7.ListItemTag(qcbField7.SelectedIndex).ToString.Trim.Length > 0)
                .Fields(8).strFieldTo = FormatFieldValue(qtbTo8.Text, qtbTo8.MaxLength, qcbField8.ListItemTag(qcbField8.SelectedIndex).ToString.Trim.Length > 0)
                .Fields(9).strFieldTo = FormatFieldValue(qtbTo9.Text, qtbTo9.MaxLength, qcbField9.ListItemTag(qcbField9.SelectedIndex).ToString.Trim.Length > 0)
                .Fields(10).strFieldTo = FormatFieldValue(qtbTo10.Text, qtbTo10.MaxLength, qcbField10.ListItemTag(qcbField10.SelectedIndex).ToString.Trim.Length > 0)
                .Fields(11).strFieldTo = FormatFieldValue(qtbTo11.Text, qtbTo11.MaxLength, qcbField11.ListItemTag(qcbField11.SelectedIndex).ToString.Trim.Length > 0)

                ' Each field slot gets its own exclusion flag, "Y" or "N".
                .Fields(0).strFieldExc = IIf(qcbFieldExc0.Checked, "Y", "N")
                .Fields(1).strFieldExc = IIf(qcbFieldExc1.Checked, "Y", "N")
                .Fields(2).strFieldExc = IIf(qcbFieldExc2.Checked, "Y", "N")
                .Fields(3).strFieldExc = IIf(qcbFieldExc3.Checked, "Y", "N")
                .Fields(4).strFieldExc = IIf(qcbFieldExc4.Checked, "Y", "N")
                .Fields(5).strFieldExc = IIf(qcbFieldExc5.Checked, "Y", "N")
                .Fields(6).strFieldExc = IIf(qcbFieldExc6.Checked, "Y", "N")
                .Fields(7).strFieldExc = IIf(qcbFieldExc7.Checked, "Y", "N")
                .Fields(8).strFieldExc = IIf(qcbFieldExc8.Checked, "Y", "N")
                .Fields(9).strFieldExc = IIf(qcbFieldExc9.Checked, "Y", "N")
                .Fields(10).strFieldExc = IIf(qcbFieldExc10.Checked, "Y", "N")
                .Fields(11).strFieldExc = IIf(qcbFieldExc11.Checked, "Y", "N")

                ' The single space means there is no lower dollar bound. It stays in place when
                ' the box is blank or when its text cannot be turned into a Double, because that
                ' conversion throws before DollarLow is reassigned and the exception is swallowed.
                .DollarLow = " "
                Dim amt As Double
                If Len(Trim(qtbDollarFrom.Text)) > 0 Then
                    amt = 0.0#
                    Try
                        amt = qtbDollarFrom.Text
                        If amt < 0.0# Then
                            ' The format yields 11 integer digits, a point and 2 decimals, which
                            ' is 14 characters. For a negative amount the formatted text also
                            ' carries its own minus sign, and Right(…, 14) drops it so the sign
                            ' only appears in the prefix. For example, -12.5 formats as
                            ' "-00000000012.50", is cut to "00000000012.50" and is stored as
                            ' "-00000000012.50". Amounts over 11 integer digits lose their leading
                            ' digits.
                            .DollarLow = "-" & Microsoft.VisualBasic.Right("00000000000000" & String.Format("{0:00000000000.00}", amt), 14)
                        Else
                            .DollarLow = "+" & Microsoft.VisualBasic.Right("00000000000000" & String.Format("{0:00000000000.00}", amt), 14)
                        End If
                    Catch ex As Exception
                    End Try
                End If

                ' The upper dollar bound uses the same encoding and the same fallback to " ".
                .DollarHigh = " "
                If Len(Trim(qtbDollarTo.Text)) > 0 Then
                    amt = 0.0#
                    Try
                        amt = qtbDollarTo.Text
                        If amt < 0.0# Then
                            .DollarHigh = "-" & Microsoft.VisualBasic.Right("00000000000000" & String.Format("{0:00000000000.00}", amt), 14)
                        Else
                            .DollarHigh = "+" & Microsoft.VisualBasic.Right("00000000000000" & String.Format("{0:00000000000.00}", amt), 14)
                        End If
                    Catch ex As Exception
                    End Try
                End If

                ' FTE bounds use 9 integer digits and 4 decimals, still 14 characters. For
                ' example, 1.5 is stored as "+000000001.5000".
                .FTELow = " "
                If Len(Trim(qtbFTEFrom.Text)) > 0 Then
                    amt = 0.0#
                    Try
                        amt = qtbFTEFrom.Text
                        If amt < 0.0# Then
                            .FTELow = "-" & Microsoft.VisualBasic.Right("00000000000000" & String.Format("{0:000000000.0000}", amt), 14)
                        Else
                            .FTELow = "+" & Microsoft.VisualBasic.Right("00000000000000" & String.Format("{0:000000000.0000}", amt), 14)
                        End If
                    Catch ex As Exception
                    End Try
                End If

                ' The upper FTE bound is encoded like the lower one.
                .FTEHigh = " "
                If Len(Trim(qtbFTETo.Text)) > 0 Then
                    amt = 0.0#
                    Try
                        amt = qtbFTETo.Text
                        If amt < 0.0# Then
                            .FTEHigh = "-" & Microsoft.VisualBasic.Right("00000000000000" & String.Format("{0:000000000.0000}", amt), 14)
                        Else
                            .FTEHigh = "+" & Microsoft.VisualBasic.Right("00000000000000" & String.Format("{0:000000000.0000}", amt), 14)
                        End If
                    Catch ex As Exception
                    End Try
                End If

                ' Val turns non-numeric text into 0, so anything outside 100 to 30000 falls back
                ' to "0000100". An accepted value such as 500 is formatted as "00000500".
                If Val(qcbMaxLines.Text) < 100 Or Val(qcbMaxLines.Text) > 30000 Then
                    .MaxRecords = "0000100"
                Else
                    .MaxRecords = Format(CDbl(qcbMaxLines.Text), "00000000")
                End If
                ' With the box checked, OneLocked is sent as "Y"; otherwise it is sent as "N".
                If qcbOneLocked.Checked Then
                    .OneLocked = "Y"
                Else
                    .OneLocked = "N"
                End If
            End With

            tsbSearch.Image = TELTANORGlobal.GetTELTANORIcon("icoCANCEL24").ToBitmap
            tsMain.Items(1).ToolTipText = "Cancel Search [F3]"

            'display results
            Try
                ' Clears the old results and totals before the new query runs. Any error during
                ' the reset is ignored so the search still goes ahead.
                _QuickData.Clear()
                qgQuick.DataSource = Nothing
                qtbQuickAmtOrg.Text = ""
                qtbQuickAmtChg.Text = ""
                qtbQuickAmtNew.Text = ""
                qtbQuickFTEOrg.Text = ""
                qtbQuickFTEChg.Text = ""
                qtbQuickFTENew.Text = ""
                qtbLines.Text = "0"
            Catch ex As Exception
            End Try
            ' Assigned after Clear, so the search uses the values built above whatever Clear does
            ' to _QuickData.
            _QuickData.SearchParms = searchParms
            ' The detail description and the state of the amounts-added radio button go to the
            ' search together with the socket proxy.
            _QuickData.Search(_MySocketProxy, qtbDetailDesc.Text, rbAmtsAdded.Checked)

            ' Results are shown only when at least one record came back.
            If _QuickData IsNot Nothing And _QuickData.RecordCount > 0 Then
                ' Lets pending window messages run before the progress dialog is shown and then
                ' closed again.
                Application.DoEvents()
                TELTANORGlobal.ShowProgress(TELTANORGlobal.ApplicationFriendlyName, _
                                       "Received records. Preparing to display.." & _
                                       modMain.ShowStopWatch(modMain.myStopWatch, 4), _
                                       -1, True, False, 0)
                TELTANORGlobal.CloseProgress()
                _mainForm.DisplayStatus("Preparing SearchResults Panel..")
                ' Tab index 1 is switched to before ShowQuickSearchResults fills the results.
                tabcBudgets.SelectedIndex = 1
                ShowQuickSearchResults(_QuickData)
                _mainForm.DisplayStatus("")
            Else
                ' Closing the progress dialog here may fail, and that failure is ignored. The
                ' progress dialog is closed once more at the end of this branch.
                Try
                    TELTANORGlobal.CloseProgress()
                Catch ex As Exception
                End Try
                ' The tooltip text serves as the cancel marker. When it reads "Cancelled...", the
                ' no-results box is skipped and the search button is enabled again.
                If tsMain.Items(1).ToolTipText = "Cancelled..." Then
                    tsbSearch.Enabled = True
                Else
                    MsgBox("No Accounts found", MsgBoxStyle.Exclamation)
                End If
                _mainForm.DisplayStatus("No Accounts found")
                TELTANORGlobal.CloseProgress()
            End If

            ' The line count is taken from the grid, so it shows what was displayed rather than
            ' RecordCount.
            qtbLines.Text = qgQuick.Rows.Count.ToString

            ' Restoring the normal tooltip also removes any "Cancelled..." marker before the next
            ' search.
            tsbSearch.Image = TELTANORGlobal.GetTELTANORIcon("icoBINOCULR24").ToBitmap
            tsMain.Items(1).ToolTipText = "Search [F3]"

        End If
    End Sub

    ''' <summary>
    ''' Zero-pads a field value to len characters, or returns " " when asValue is False. Formatting
    ''' a String with "{0:F0}" leaves it unchanged, so the text itself is padded with at most eight
    ''' zeros and the rightmost len characters are kept. For example, "42" with len 5 gives "00042",
    ''' and "123456" with len 4 gives "3456".
    ''' </summary>
    Private Function FormatFieldValue(ByVal val As String, ByVal len As Integer, ByVal asValue As Boolean) As String
        If asValue Then
            Return Microsoft.VisualBasic.Right("00000000" & String.Format("{0:F0}", val), len)
        Else
            Return " "
        End If
    End Function

#End Region

End Class
