' Stand-in for the maker's application server: group 04 (quick-entry search and save, budget
' action creation) and group 05 (field names of the account layout).
'
' Account layout: each run of letters or digits in DISTRICT.AcctTitle (e.g. "12-123-123-1234")
' is one segment of the stripped acctclass, in order; segment k is named by DISTRICT.FieldId(k)
' (2-character mnemonic) and FieldName(k). A quick-search field id selects the segment whose
' FieldId equals it, or, when numeric, segment number id (1-based).
Imports System.Text.RegularExpressions
Imports TELTANORSystem.ConstantsAndStructures.TELTANORDataStructures
Imports TELTANORSystem.Databases.BDEVOL
Imports TELTANORSystem.Databases.GLDSYS

Namespace TELTANORSystem.StandIn

    Friend Structure Segment
        Public Id, Name As String
        Public Start, Length As Integer
    End Structure

    Friend Module Quick

        Public Function Segments(ByVal dist As DISTRICT) As List(Of Segment)
            Dim result As New List(Of Segment)
            If dist Is Nothing Then Return result
            Dim pos As Integer = 0
            For Each run As Match In Regex.Matches(dist.AcctTitle, "[A-Za-z0-9]+")
                If result.Count = 16 Then Exit For
                Dim k As Integer = result.Count
                result.Add(New Segment With {.Id = dist.FieldId(k), .Name = dist.FieldName(k), .Start = pos, .Length = run.Length})
                pos += run.Length
            Next
            Return result
        End Function

        ''' <summary>05/01/00: one 288-character record, 16 x (ID 4 = start 2 + length 2 within the
        ''' stripped acctclass, mnemonic 2, name 12). The district and year are the first four
        ''' characters of the request when given, else the user's district (its first year).</summary>
        Public Sub FieldNames(ByVal cmd As ServerCommandInfo, ByVal r As Reply)
            Dim p As String = cmd.Data.PadRight(4)
            Dim all As List(Of DISTRICT) = Tables.Districts()
            Dim dist As DISTRICT = all.FirstOrDefault(Function(x) x.No = Key2(p.Substring(0, 2)) AndAlso x.YrNo = Key2(p.Substring(2, 2)))
            If dist Is Nothing Then dist = all.FirstOrDefault(Function(x) x.No = Key2(TELTANORNetBase.TELTANORClass.UserDiNo))
            If dist Is Nothing Then r.Complete("01", "No account layout on file") : Return
            Dim sb As New System.Text.StringBuilder
            For Each s As Segment In Segments(dist)
                sb.Append((s.Start + 1).ToString("00")).Append(s.Length.ToString("00")).Append(Fixed(s.Id, 2)).Append(Fixed(s.Name, 12))
            Next
            r.Complete("03", "", {Fixed(sb.ToString(), 288)})
        End Sub

        ''' <summary>04/01/00: one 76-character record (acctclass 50, total amount 17, total FTE 9)
        ''' per account of the district and year (accounts on file plus any with lines in the model)
        ''' that passes the filters, up to the maximum; totals over the model's lines.</summary>
        Public Sub Search(ByVal cmd As ServerCommandInfo, ByVal r As Reply)
            Dim p As String = cmd.Data.PadRight(813)
            Dim d As String = "", y As String = "", m As String = ""
            DYM(p, d, y, m)
            Dim include As New List(Of String), exclude As New List(Of String)
            For i As Integer = 0 To 9
                Dim pat As String = p.Substring(6 + i * 51, 50).TrimEnd()
                If pat.Trim().Length = 0 Then Continue For
                If p(56 + i * 51) = "Y"c Then exclude.Add(pat) Else include.Add(pat)
            Next
            Dim segs As List(Of Segment) = Segments(Tables.DistrictRow(d, y))
            Dim ranges As New List(Of Tuple(Of Segment, String, String, Boolean))
            For i As Integer = 0 To 11
                Dim o As Integer = 516 + i * 19
                Dim id As String = p.Substring(o, 2).Trim()
                If id.Length = 0 Then Continue For
                Dim seg As Segment = segs.FirstOrDefault(Function(s) String.Equals(s.Id, id, StringComparison.OrdinalIgnoreCase))
                If seg.Name Is Nothing AndAlso id.All(AddressOf Char.IsDigit) AndAlso CInt(id) >= 1 AndAlso CInt(id) <= segs.Count Then seg = segs(CInt(id) - 1)
                If seg.Name IsNot Nothing Then ranges.Add(Tuple.Create(seg, p.Substring(o + 2, 8).Trim(), p.Substring(o + 10, 8).Trim(), p(o + 18) = "Y"c))
            Next
            Dim bounds() As String = {p.Substring(744, 15), p.Substring(759, 15), p.Substring(774, 15), p.Substring(789, 15)}
            Dim max As Integer = CInt(Val(p.Substring(804, 8)))
            If max <= 0 Then max = 100
            Dim oneLocked As Boolean = p(812) = "Y"c

            Dim lines = Tables.Budget().Where(Function(b) b.DiNo = d AndAlso b.YrNo = y AndAlso b.Model = m).ToLookup(Function(b) b.Acctclass)
            Dim universe As List(Of String) = Tables.Accounts().Where(Function(a) a.DiNo = d AndAlso a.YrNo = y).Select(Function(a) a.Acctclass) _
                .Union(lines.Select(Function(g) g.Key)).Distinct().OrderBy(Function(a) a, StringComparer.Ordinal).ToList()
            Dim recs As New List(Of String)
            Dim read As Integer = 0
            For Each acct As String In universe
                If recs.Count >= max Then Exit For
                read += 1
                If include.Count > 0 AndAlso Not include.Any(Function(pat) Matches(acct, pat)) Then Continue For
                If exclude.Any(Function(pat) Matches(acct, pat)) Then Continue For
                If Not ranges.All(Function(f) InRange(Mid(acct, f.Item1.Start + 1, f.Item1.Length), f.Item2, f.Item3) Xor f.Item4) Then Continue For
                Dim amount As Decimal = lines(acct).Sum(Function(b) b.Amount), fte As Decimal = lines(acct).Sum(Function(b) b.Fte)
                If Not Within(amount, bounds(0), bounds(1)) OrElse Not Within(fte, bounds(2), bounds(3)) Then Continue For
                If oneLocked AndAlso Not lines(acct).Any(Function(b) b.Status1 = "L") Then Continue For
                recs.Add(Fixed(acct, 50) & amount.ToString("F2", Globalization.CultureInfo.InvariantCulture).PadLeft(17) &
                         fte.ToString("F4", Globalization.CultureInfo.InvariantCulture).PadLeft(9))
            Next
            Dim cnt As String = Counts(universe.Count, read, recs.Count)
            r.Status(cnt)
            r.CompleteLong(recs, cnt)
        End Sub

        ''' <summary>An account pattern matches from the left; "?", "_" and blanks match any character.</summary>
        Private Function Matches(ByVal acct As String, ByVal pat As String) As Boolean
            For i As Integer = 0 To pat.Length - 1
                If "?_ ".IndexOf(pat(i)) >= 0 Then Continue For
                If i >= acct.Length OrElse Char.ToUpperInvariant(acct(i)) <> Char.ToUpperInvariant(pat(i)) Then Return False
            Next
            Return True
        End Function

        ''' <summary>A segment value against a from/to pair (blank = open); numbers compare as numbers.</summary>
        Private Function InRange(ByVal v As String, ByVal lo As String, ByVal hi As String) As Boolean
            Return (lo = "" OrElse Compare(v, lo) >= 0) AndAlso (hi = "" OrElse Compare(v, hi) <= 0)
        End Function

        Private Function Compare(ByVal a As String, ByVal b As String) As Integer
            Dim x As Decimal, z As Decimal
            If Decimal.TryParse(a, x) AndAlso Decimal.TryParse(b, z) Then Return x.CompareTo(z)
            Return String.CompareOrdinal(a.Trim(), b.Trim())
        End Function

        ''' <summary>A total against signed bounds such as "+00000001234.50" (blank = open).</summary>
        Private Function Within(ByVal v As Decimal, ByVal lo As String, ByVal hi As String) As Boolean
            Return (lo.Trim() = "" OrElse v >= Num(lo)) AndAlso (hi.Trim() = "" OrElse v <= Num(hi))
        End Function

        ''' <summary>04/02/03: header (01) district 2, year 2, model 2, create-BA flag 1, BA number 6,
        ''' date yyyyMMdd 8, description; records (02) of 137: acctclass 50, amount delta 17, FTE
        ''' delta 9, desc 30, delete flag 1, desc2 30. Each delta becomes a new budget line; a
        ''' delete removes the account's lines in the model. With the flag Y, one budget action
        ''' records the changes; its number goes back in strParm6_1.</summary>
        Public Sub Save(ByVal seq As Sequence, ByVal r As Reply)
            Dim h As String = seq.Header.PadRight(51)
            Dim d As String = "", y As String = "", m As String = ""
            DYM(h, d, y, m)
            If Tables.DistrictRow(d, y) Is Nothing Then r.Complete("04", "District " & d & " year " & y & " is not on file") : Return
            Dim budget As List(Of D_BUDGET) = Tables.Budget()
            Dim changes As New List(Of D_BUDGET_ACTION)
            For Each rec As String In seq.Records(137)
                Dim acct As String = rec.Substring(0, 50).Trim()
                Dim amount As Decimal = Num(rec.Substring(50, 17)), fte As Decimal = Num(rec.Substring(67, 9))
                Dim desc As String = rec.Substring(76, 30).TrimEnd()
                If acct = "" Then Continue For
                If rec(106) = "Y"c Then
                    Dim same As Predicate(Of D_BUDGET) = Function(b) b.DiNo = d AndAlso b.YrNo = y AndAlso b.Model = m AndAlso b.Acctclass = acct
                    If Not budget.Exists(same) Then Continue For
                    amount = -budget.FindAll(same).Sum(Function(b) b.Amount)
                    budget.RemoveAll(same)
                ElseIf amount = 0 AndAlso fte = 0 Then
                    Continue For
                Else
                    budget.Add(Accounts.NewLine(budget, d, y, m, acct, amount, fte, desc, rec.Substring(107, 30).TrimEnd(), "QUICK"))
                End If
                Dim ba As New D_BUDGET_ACTION("")
                ba.Acctclass = acct : ba.Amount = amount : ba.Desc = desc
                changes.Add(ba)
            Next
            Tables.SaveBudget(budget)
            r.Parm6_1 = "000000"
            If h(6) = "Y"c AndAlso changes.Count > 0 Then
                Dim baDate As Date? = YMD(h.Substring(13, 8))
                r.Parm6_1 = BudgetActions.Create(d, y, m, CInt(Val(h.Substring(7, 6))), If(baDate, Date.Today), h.Substring(21).Trim(), changes)
            End If
            r.Complete("03", "")
        End Sub

    End Module

End Namespace
