' Stand-in for the maker's application server: group 13, budget action searches, and the
' creation of budget actions for 04/02. A budget action is a header (ba_headers: district, year,
' model, number, description, date) with D_BUDGET_ACTION detail lines (ba_lines). Each reply
' record is the header's description 30 + date 8 followed by one D_BUDGET_ACTION.
Imports TELTANORSystem.ConstantsAndStructures.TELTANORDataStructures
Imports TELTANORSystem.Databases.BDEVOL

Namespace TELTANORSystem.StandIn

    Friend Module BudgetActions

        ''' <summary>Headers of district, year and model by number: description 30 + date 8.</summary>
        Private Function Headers(ByVal d As String, ByVal y As String, ByVal m As String) As Dictionary(Of String, String)
            Dim result As New Dictionary(Of String, String)
            For Each l As String In Tables.Plain("ba_headers", 50)
                If Key2(l.Substring(0, 2)) = d AndAlso Key2(l.Substring(2, 2)) = y AndAlso Key2(l.Substring(4, 2)) = m Then result(l.Substring(6, 6).Trim()) = l.Substring(12, 38)
            Next
            Return result
        End Function

        Private Function Lines(ByVal d As String, ByVal y As String, ByVal m As String) As List(Of D_BUDGET_ACTION)
            Return Tables.BALines().Where(Function(a) a.DiNo = d AndAlso a.YrNo = y AndAlso a.Model = m).ToList()
        End Function

        Private Function Record(ByVal heads As Dictionary(Of String, String), ByVal a As D_BUDGET_ACTION) As String
            Dim head As String = Nothing
            If Not heads.TryGetValue(a.No, head) Then head = Space(38)
            Return head & a.AsString(0)
        End Function

        ''' <summary>13/01/00: payload district 2, year 2, model 2, number from 6, to 6, line date
        ''' (DateEnt) from 8, to 8 (blank or before 1900 = open), max records 8. Highest numbers
        ''' first.</summary>
        Public Sub SearchAll(ByVal cmd As ServerCommandInfo, ByVal r As Reply)
            Dim p As String = cmd.Data.PadRight(42)
            Dim d As String = "", y As String = "", m As String = ""
            DYM(p, d, y, m)
            Dim lo As Integer = CInt(Val(p.Substring(6, 6))), hi As Integer = If(p.Substring(12, 6).Trim() = "", 999999, CInt(Val(p.Substring(12, 6))))
            Dim dFrom As Date? = YMD(p.Substring(18, 8)), dTo As Date? = YMD(p.Substring(26, 8))
            Dim max As Integer = CInt(Val(p.Substring(34, 8)))
            If max <= 0 Then max = 1000
            Dim heads = Headers(d, y, m)
            Dim all As List(Of D_BUDGET_ACTION) = Lines(d, y, m)
            Dim recs As List(Of String) = all.Where(Function(a) Val(a.No) >= lo AndAlso Val(a.No) <= hi AndAlso
                                                        (Not dFrom.HasValue OrElse a.DateEnt >= dFrom.Value) AndAlso (Not dTo.HasValue OrElse a.DateEnt <= dTo.Value)) _
                .OrderByDescending(Function(a) Val(a.No)).ThenBy(Function(a) a.Line).Take(max).Select(Function(a) Record(heads, a)).ToList()
            Dim cnt As String = Counts(all.Count, all.Count, recs.Count)
            r.Status(cnt)
            r.CompleteLong(recs, cnt)
        End Sub

        ''' <summary>13/02/00: payload district 2, year 2, model 2, number 6; that action's lines.</summary>
        Public Sub SearchOne(ByVal cmd As ServerCommandInfo, ByVal r As Reply)
            Dim p As String = cmd.Data.PadRight(12)
            Dim d As String = "", y As String = "", m As String = ""
            DYM(p, d, y, m)
            Dim no As Integer = CInt(Val(p.Substring(6, 6)))
            Dim heads = Headers(d, y, m)
            Dim recs As List(Of String) = Lines(d, y, m).Where(Function(a) Val(a.No) = no).OrderBy(Function(a) a.Line).Select(Function(a) Record(heads, a)).ToList()
            r.Status("Budget action " & no.ToString("000000") & ": " & recs.Count & " lines found")
            r.CompleteLong(recs, Counts(recs.Count, recs.Count, recs.Count))
        End Sub

        ''' <summary>Creates one budget action with the given lines and returns its number (6 digits):
        ''' the requested number, or the next free one above it; with none requested (0), the
        ''' district's next number from the options table, which then moves past it.</summary>
        Public Function Create(ByVal d As String, ByVal y As String, ByVal m As String, ByVal requested As Integer, ByVal baDate As Date,
                               ByVal desc As String, ByVal changes As List(Of D_BUDGET_ACTION)) As String
            Dim heads As List(Of String) = Tables.Plain("ba_headers", 50)
            Dim used As New HashSet(Of Integer)(Headers(d, y, m).Keys.Select(Function(k) CInt(Val(k))))
            Dim auto As Boolean, no As Integer
            Tables.BAOptions(d, auto, no)
            If requested > 0 Then no = requested
            no = Math.Max(no, 1)
            While used.Contains(no) : no += 1 : End While
            If requested <= 0 Then Tables.SaveNextBANo(d, no + 1)
            Dim number As String = no.ToString("000000")
            heads.Add(Fixed(d, 2) & Fixed(y, 2) & Fixed(m, 2) & number & Fixed(desc, 30) & baDate.ToString("yyyyMMdd"))
            DataStore.WriteTable("ba_headers", heads)
            Dim lines As List(Of D_BUDGET_ACTION) = Tables.BALines()
            For i As Integer = 0 To changes.Count - 1
                Dim a As D_BUDGET_ACTION = changes(i)
                a.DiNo = d : a.YrNo = y : a.Model = m : a.No = number : a.Line = i + 1
                a.DateEnt = Date.Today : a.AuditId = User()
                lines.Add(a)
            Next
            Tables.SaveBALines(lines)
            Return number
        End Function

    End Module

End Namespace
