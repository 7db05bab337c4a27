''' <summary>
''' Program-wide helpers: the start-up stopwatch, record splitting, account stripping, message and
''' date tidying, dataset edit commits and the district/year lists.
''' </summary>
Module modMain

    Public myStopWatch As New Stopwatch

    ''' <summary>The elapsed time as " (1.2345 s)", with the given number of decimals.</summary>
    Public Function ShowStopWatch(ByVal sw As Stopwatch, ByVal decimals As Integer) As String
        Return " (" & sw.Elapsed.TotalSeconds.ToString("F" & decimals) & " s)"
    End Function

    ''' <summary>Removes the display delimiters of an account class; letters, digits and ? wildcards stay.</summary>
    Public Function StripAcct(ByVal acct As Object) As String
        If acct Is Nothing OrElse IsDBNull(acct) Then Return ""
        Return New String(CStr(acct).Where(Function(c) Char.IsLetterOrDigit(c) OrElse c = "?"c).ToArray)
    End Function

    ''' <summary>Cuts the cached reply blocks into records of recLen characters, in order.</summary>
    Public Function SplitRecords(ByVal blocks() As String, ByVal recLen As Integer) As String()
        Dim result As New List(Of String)
        For Each block In blocks
            If block Is Nothing Then Continue For
            For pos As Integer = 0 To block.Length - 1 Step recLen
                result.Add(block.Substring(pos, Math.Min(recLen, block.Length - pos)).PadRight(recLen))
            Next
        Next
        If result.Count = 0 Then result.Add(Space(recLen))
        Return result.ToArray
    End Function

    ''' <summary>An audit date and HHmmss time as text that CDate reads; "" when there is no date.</summary>
    Public Function MakeDateAndTime(ByVal auditDate As Object, ByVal auditTime As Object) As String
        If Not IsDate(auditDate) OrElse CDate(auditDate).Year < 1900 Then Return ""
        Dim t As Integer = CInt(Val(auditTime))
        Return CDate(auditDate).Date.AddHours(t \ 10000).AddMinutes((t \ 100) Mod 100).AddSeconds(t Mod 100).ToString("yyyy-MM-dd HH:mm:ss")
    End Function

    ''' <summary>One piece of a server message with its runs of blanks folded and its ends trimmed.</summary>
    Public Function SetupMessage(ByVal part As String) As String
        Return System.Text.RegularExpressions.Regex.Replace(If(part, ""), " {2,}", " ").Trim
    End Function

    ''' <summary>Ends the pending edit of every row, so that the rows a user was still editing count as changed.</summary>
    Public Sub DataSetForceChangedRowsToUpdate(ByVal ds As DataSet)
        If ds Is Nothing Then Exit Sub
        For Each table As DataTable In ds.Tables
            For Each row As DataRow In table.Rows
                If row.RowState <> DataRowState.Deleted AndAlso row.HasVersion(DataRowVersion.Proposed) Then row.EndEdit()
            Next
        Next
    End Sub

    ''' <summary>
    ''' Fills the district list from the DISTRICT master file: with rule "N" only the user's own
    ''' district, otherwise every district the CHGDI security string marks "Y". The current choice
    ''' stays when it is still listed, else defaultDi is chosen.
    ''' </summary>
    Public Sub ReturnDistricts(ByVal cbo As TELTANORSystem.GUI.Controls.TELTANORComboBox, ByVal secLevel As String, ByVal defaultDi As String)
        Dim chgdi As String = EntryPoint._SecuritySettings(EntryPoint.USERSEC_CHGDI)
        Dim current As String = If(cbo.Text = "", defaultDi, cbo.Text)
        Dim districts As New SortedSet(Of String)
        For Each rec As TELTANORSystem.Databases.GLDSYS.DISTRICT In TELTANORSystem.TELTANORNetBase.QSSXDSProxy.GetMasterfileObjectsDictionary("DISTRICT1").Values
            Dim n As Integer = CInt(Val(rec.No))
            If rec.No = defaultDi OrElse (secLevel <> "N" AndAlso n >= 1 AndAlso n <= chgdi.Length AndAlso chgdi(n - 1) = "Y"c) Then districts.Add(rec.No)
        Next
        FillList(cbo, districts, current, defaultDi)
    End Sub

    ''' <summary>
    ''' Fills the year list (4 digits) with the years the DISTRICT master file holds for the chosen
    ''' district: with rule "C" only the user's own year. The current year stays when still listed.
    ''' </summary>
    Public Sub ReturnYears(ByVal cbo As TELTANORSystem.GUI.Controls.TELTANORComboBox, ByVal secLevel As String, ByVal usersecCode As String, ByVal currentYear As String)
        Dim userYear As String = FourDigitYear(TELTANORSystem.TELTANORNetBase.TELTANORClass.UserYear)
        Dim years As New SortedSet(Of String)
        For Each rec As TELTANORSystem.Databases.GLDSYS.DISTRICT In TELTANORSystem.TELTANORNetBase.QSSXDSProxy.GetMasterfileObjectsDictionary("DISTRICT1").Values
            If rec.No = EntryPoint._mainForm.qcbDistrict.Text AndAlso (secLevel <> "C" OrElse FourDigitYear(rec.YrNo) = userYear) Then years.Add(FourDigitYear(rec.YrNo))
        Next
        FillList(cbo, years, currentYear, userYear)
    End Sub

    Private Function FourDigitYear(ByVal yy As String) As String
        Return If(yy < "49", "20", "19") & yy
    End Function

    Private Sub FillList(ByVal cbo As ComboBox, ByVal items As IEnumerable(Of String), ByVal current As String, ByVal fallback As String)
        If cbo.Items.Cast(Of Object).Select(Function(o) o.ToString).SequenceEqual(items) AndAlso cbo.Text = current Then Exit Sub
        cbo.Items.Clear()
        For Each item In items
            cbo.Items.Add(item)
        Next
        Dim idx As Integer = cbo.Items.IndexOf(current)
        If idx < 0 Then idx = cbo.Items.IndexOf(fallback)
        If idx < 0 AndAlso cbo.Items.Count > 0 Then idx = 0
        cbo.SelectedIndex = idx
    End Sub

End Module
