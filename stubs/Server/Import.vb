' Stand-in for the maker's application server: group 09, import check and import save. The 01
' header of both is district 2, year 2, model 2, maximum errors 4 (e.g. "0020"). The program
' starts a new 01..03 sequence every 1000 rows, and each 03 is answered with one completion.
Imports TELTANORSystem.Databases.BDEVOL
Imports TELTANORSystem.Databases.GLDSYS

Namespace TELTANORSystem.StandIn

    Friend Module Import

        ''' <summary>09/01/03: records (02) of 56: row index 6, acctclass 50. Replies one 286-character
        ''' record (index 6, acctclass 50, message 230) per row with something to say: "ERROR:" for a
        ''' wrong length, an acctclass not in the GL chart or inactive there; "WARN:" for an account
        ''' that will be created or is closed/locked. Changes nothing. Past the maximum number of
        ''' errors it stops with status 04 "MAX errors reached".</summary>
        Public Sub Check(ByVal seq As Sequence, ByVal r As Reply)
            Dim h As String = seq.Header.PadRight(10)
            Dim d As String = "", y As String = "", m As String = ""
            DYM(h, d, y, m)
            Dim maxErrors As Integer = CInt(Val(h.Substring(6, 4)))
            If maxErrors <= 0 Then maxErrors = Integer.MaxValue
            Dim rows As List(Of String) = seq.Records(56)
            Dim dist As DISTRICT = Tables.DistrictRow(d, y)
            Dim gl As Dictionary(Of String, ACCOUNT) = Tables.GLChart(d, y)
            Dim accts As Dictionary(Of String, D_ACCOUNT) = Tables.Accounts().Where(Function(a) a.DiNo = d AndAlso a.YrNo = y) _
                .GroupBy(Function(a) a.Acctclass).ToDictionary(Function(g) g.Key, Function(g) g.First())
            Dim recs As New List(Of String)
            Dim errors As Integer = 0, done As Integer = 0, maxHit As Boolean = False
            r.Status(Counts(rows.Count, 0, rows.Count, 0))
            For Each row As String In rows
                Dim acct As String = row.Substring(6, 50).Trim()
                Dim msg As String = ""
                Dim a As D_ACCOUNT = Nothing
                Dim g As ACCOUNT = Nothing
                If dist Is Nothing Then
                    msg = "ERROR: District " & d & " year " & y & " is not on file"
                ElseIf acct.Length <> dist.AcctclassLen Then
                    msg = "ERROR: Acctclass must be " & dist.AcctclassLen & " characters"
                ElseIf Not gl.TryGetValue(acct, g) Then
                    msg = "ERROR: Acctclass is not in the GL chart of accounts"
                ElseIf g.Status.ToUpperInvariant() = "I" Then
                    msg = "ERROR: Acctclass is inactive in the GL chart of accounts"
                ElseIf Not accts.TryGetValue(acct, a) Then
                    msg = "WARN: Account is not on file and will be created"
                ElseIf a.Status1 = "C" OrElse a.Status1 = "L" Then
                    msg = "WARN: Account is " & If(a.Status1 = "C", "closed", "locked")
                End If
                If msg.StartsWith("ERROR:") Then
                    errors += 1
                    If errors > maxErrors Then maxHit = True : Exit For
                End If
                If msg <> "" Then recs.Add(Fixed(row.Substring(0, 6), 6) & Fixed(acct, 50) & Fixed(msg, 230))
                done += 1
            Next
            r.Status(Counts(rows.Count, done, rows.Count, 0))
            If maxHit Then r.Complete("04", "MAX errors reached (" & maxErrors & ")", recs) Else r.Complete("03", "", recs)
        End Sub

        ''' <summary>09/02/03: records (02) of 167: acctclass 50, amount 17, FTE 9, account
        ''' description 30, line description 30, line description 2 30, "L" for a locked line.
        ''' Creates missing accounts (or updates their description) and adds one budget line per
        ''' row with an amount, FTE or description. A 03 with no 01 (no rows) just completes.</summary>
        Public Sub Save(ByVal seq As Sequence, ByVal r As Reply)
            Dim d As String = "", y As String = "", m As String = ""
            DYM(seq.Header, d, y, m)
            Dim rows As List(Of String) = seq.Records(167)
            If rows.Count = 0 OrElse d = "" Then r.Complete("03", "") : Return
            Dim all As List(Of D_ACCOUNT) = Tables.Accounts()
            Dim budget As List(Of D_BUDGET) = Tables.Budget()
            For Each row As String In rows
                Dim acct As String = row.Substring(0, 50).Trim(), desc As String = row.Substring(76, 30).TrimEnd()
                Dim i As Integer = all.FindIndex(Function(x) x.DiNo = d AndAlso x.YrNo = y AndAlso x.Acctclass = acct)
                If i < 0 OrElse desc.Trim() <> "" Then
                    Dim a As D_ACCOUNT = If(i >= 0, all(i), New D_ACCOUNT(""))
                    a.DiNo = d : a.DiNo2 = d : a.PseudoDi = d : a.YrNo = y : a.YrNo2 = y : a.PseudoYr = y : a.Acctclass = acct
                    If desc.Trim() <> "" Then a.Desc = desc
                    If a.Status1 = "" Then a.Status1 = "O"
                    a.AuditId = User() : a.AuditDate = Date.Today : a.AuditTime = TimeNow()
                    If i >= 0 Then all(i) = a Else all.Add(a)
                End If
            Next
            r.Status(Counts(1, rows.Count, rows.Count, 0))
            For Each row As String In rows
                Dim amount As Decimal = Num(row.Substring(50, 17)), fte As Decimal = Num(row.Substring(67, 9))
                Dim desc As String = row.Substring(106, 30).TrimEnd(), desc2 As String = row.Substring(136, 30).TrimEnd()
                If amount = 0 AndAlso fte = 0 AndAlso desc.Trim() = "" AndAlso desc2.Trim() = "" Then Continue For
                Dim b As D_BUDGET = Accounts.NewLine(budget, d, y, m, row.Substring(0, 50).Trim(), amount, fte, desc, desc2, "IMPORT")
                If row(166) = "L"c Then b.Status1 = "L"
                budget.Add(b)
            Next
            r.Status(Counts(2, rows.Count, rows.Count, 0))
            Tables.SaveAccounts(all)
            Tables.SaveBudget(budget)
            r.Complete("03", "")
        End Sub

    End Module

End Namespace
