' Stand-in for the maker's application server: group 06 (budget accounts, D_ACCOUNT), group 07
' (budget lines, D_BUDGET) and group 08 (GL chart account check, GLDSYS.ACCOUNT).
Imports TELTANORSystem.ConstantsAndStructures.TELTANORDataStructures
Imports TELTANORSystem.Databases.BDEVOL
Imports TELTANORSystem.Databases.GLDSYS

Namespace TELTANORSystem.StandIn

    Friend Module Accounts

        ''' <summary>The account of district and year whose acctclass, or else pseudo code, is key.</summary>
        Private Function Find(ByVal all As List(Of D_ACCOUNT), ByVal d As String, ByVal y As String, ByVal key As String) As Integer
            Dim i As Integer = all.FindIndex(Function(a) a.DiNo = d AndAlso a.YrNo = y AndAlso a.Acctclass = key)
            If i < 0 Then i = all.FindIndex(Function(a) a.DiNo = d AndAlso a.YrNo = y AndAlso a.PseudoCode <> "" AndAlso String.Equals(a.PseudoCode, key, StringComparison.OrdinalIgnoreCase))
            Return i
        End Function

        ''' <summary>06/01/00: payload district 2, year 2, acctclass or pseudo code 50. Status 03 with
        ''' the account; 02 (warning) with a new blank account when the acctclass is only in the GL
        ''' chart; 04 when it is in neither; 01 when no key is given.</summary>
        Public Sub Search(ByVal cmd As ServerCommandInfo, ByVal r As Reply)
            Dim p As String = cmd.Data.PadRight(54)
            Dim d As String = Key2(p.Substring(0, 2)), y As String = Key2(p.Substring(2, 2)), key As String = p.Substring(4).Trim()
            If key = "" Then r.Complete("01", "No acctclass given") : Return
            Dim all As List(Of D_ACCOUNT) = Tables.Accounts()
            Dim i As Integer = Find(all, d, y, key)
            If i >= 0 Then r.Complete("03", "", {all(i).AsString(0)}) : Return
            If Not Tables.GLChart(d, y).ContainsKey(key) Then r.Complete("04", "Acctclass " & key & " is not in the GL chart of accounts") : Return
            Dim a As New D_ACCOUNT("")
            a.DiNo = d : a.DiNo2 = d : a.PseudoDi = d : a.YrNo = y : a.YrNo2 = y : a.PseudoYr = y
            a.Acctclass = key : a.Status1 = "O"
            r.Complete("02", "WARN: Acctclass " & key & " is not on file as a budget account; saving adds it", {a.AsString(0)})
        End Sub

        ''' <summary>06/02/03: upserts each account by district, year and acctclass.</summary>
        Public Sub Save(ByVal seq As Sequence, ByVal r As Reply)
            Dim all As List(Of D_ACCOUNT) = Tables.Accounts()
            For Each item As String In seq.Items
                Dim a As D_ACCOUNT = New D_ACCOUNT("").FromString(item, 0)
                a.DiNo = Key2(a.DiNo) : a.YrNo = Key2(a.YrNo) : a.Acctclass = a.Acctclass.Trim()
                If a.DiNo = "" OrElse a.YrNo = "" OrElse a.Acctclass = "" Then Continue For
                a.DiNo2 = a.DiNo : a.YrNo2 = a.YrNo : a.PseudoDi = a.DiNo : a.PseudoYr = a.YrNo
                If a.Status1 = "" Then a.Status1 = "O"
                a.AuditId = User() : a.AuditDate = Date.Today : a.AuditTime = TimeNow()
                Dim i As Integer = all.FindIndex(Function(x) x.DiNo = a.DiNo AndAlso x.YrNo = a.YrNo AndAlso x.Acctclass = a.Acctclass)
                If i >= 0 Then all(i) = a Else all.Add(a)
            Next
            Tables.SaveAccounts(all)
            r.Complete("03", "")
        End Sub

        ''' <summary>06/03/03 and 06/04/03: each 02 payload is district 2, year 2, model 2, acctclass;
        ''' removes the account and its budget lines in every model of that year.</summary>
        Public Sub Delete(ByVal seq As Sequence, ByVal r As Reply)
            Dim all As List(Of D_ACCOUNT) = Tables.Accounts()
            Dim budget As List(Of D_BUDGET) = Tables.Budget()
            For Each item As String In seq.Items
                Dim d As String = "", y As String = "", m As String = ""
                DYM(item, d, y, m)
                Dim acct As String = item.PadRight(6).Substring(6).Trim()
                If acct = "" Then Continue For
                all.RemoveAll(Function(a) a.DiNo = d AndAlso a.YrNo = y AndAlso a.Acctclass = acct)
                budget.RemoveAll(Function(b) b.DiNo = d AndAlso b.YrNo = y AndAlso b.Acctclass = acct)
            Next
            Tables.SaveAccounts(all)
            Tables.SaveBudget(budget)
            r.Complete("03", "")
        End Sub

        ''' <summary>08/01/00: the 06/01 key (a pseudo code is resolved first). Status 03 with the GL
        ''' row; 02 (warning) with the row when it is inactive; 04 when not on file. The text
        ''' starts with the 2-character status, which the program skips.</summary>
        Public Sub GLSearch(ByVal cmd As ServerCommandInfo, ByVal r As Reply)
            Dim p As String = cmd.Data.PadRight(54)
            Dim d As String = Key2(p.Substring(0, 2)), y As String = Key2(p.Substring(2, 2)), key As String = p.Substring(4).Trim()
            Dim all As List(Of D_ACCOUNT) = Tables.Accounts()
            Dim i As Integer = Find(all, d, y, key)
            If i >= 0 Then key = all(i).Acctclass
            Dim gl As ACCOUNT = Nothing
            If Not Tables.GLChart(d, y).TryGetValue(key, gl) Then r.Complete("04", "04Acctclass " & key & " is not on file in the GL chart of accounts") : Return
            If gl.Status.ToUpperInvariant() = "I" Then r.Complete("02", "02Acctclass " & key & " is inactive in the GL chart of accounts", {gl.AsString(0)}) : Return
            r.Complete("03", "", {gl.AsString(0)})
        End Sub

        ''' <summary>07/01/00: payload district 2, year 2, model 2, acctclass 50; the lines by number.</summary>
        Public Sub BudgetSearch(ByVal cmd As ServerCommandInfo, ByVal r As Reply)
            Dim p As String = cmd.Data.PadRight(56)
            Dim d As String = "", y As String = "", m As String = ""
            DYM(p, d, y, m)
            Dim acct As String = p.Substring(6).Trim()
            Dim recs As List(Of String) = Tables.Budget().Where(Function(b) b.DiNo = d AndAlso b.YrNo = y AndAlso b.Model = m AndAlso b.Acctclass = acct) _
                .OrderBy(Function(b) b.Line).Select(Function(b) b.AsString(0)).ToList()
            r.Status("Budget lines found: " & recs.Count)
            r.Complete("03", "", recs)
        End Sub

        ''' <summary>07/02/03: the 03 payload is district 2, year 2, model 2, acctclass; all lines of
        ''' that account in the model are replaced by the 02 records. Lines with a blank audit id
        ''' (edited or new) are stamped with the user and time.</summary>
        Public Sub BudgetReplace(ByVal cmd As ServerCommandInfo, ByVal seq As Sequence, ByVal r As Reply)
            Dim d As String = "", y As String = "", m As String = ""
            DYM(cmd.Data.Trim(), d, y, m)
            Dim acct As String = cmd.Data.Trim().PadRight(6).Substring(6).Trim()
            If acct = "" Then r.Complete("04", "No acctclass given") : Return
            Dim budget As List(Of D_BUDGET) = Tables.Budget()
            budget.RemoveAll(Function(b) b.DiNo = d AndAlso b.YrNo = y AndAlso b.Model = m AndAlso b.Acctclass = acct)
            For Each rec As String In seq.Records(D_BUDGET.GetSize(0))
                Dim b As D_BUDGET = New D_BUDGET("").FromString(rec, 0)
                SetKeys(b, d, y, m, acct)
                If b.Status1 = "" Then b.Status1 = "O"
                If b.AuditId.Trim() = "" Then b.AuditId = User() : b.AuditDate = Date.Today : b.AuditTime = TimeNow()
                budget.Add(b)
            Next
            Tables.SaveBudget(budget)
            r.Complete("03", "")
        End Sub

        ''' <summary>A new budget line after the account's last line in the model, stamped now.</summary>
        Public Function NewLine(ByVal budget As List(Of D_BUDGET), ByVal d As String, ByVal y As String, ByVal m As String, ByVal acct As String,
                                ByVal amount As Decimal, ByVal fte As Decimal, ByVal desc As String, ByVal desc2 As String, ByVal source As String) As D_BUDGET
            Dim b As New D_BUDGET("")
            SetKeys(b, d, y, m, acct)
            b.Line = budget.Where(Function(x) x.DiNo = d AndAlso x.YrNo = y AndAlso x.Model = m AndAlso x.Acctclass = acct).Select(Function(x) x.Line).DefaultIfEmpty(0).Max() + 1
            b.Amount = amount : b.Fte = fte : b.Desc = desc : b.Desc2 = desc2 : b.Status1 = "O" : b.SourceId = source
            b.AuditId = User() : b.AuditDate = Date.Today : b.AuditTime = TimeNow()
            Return b
        End Function

        Private Sub SetKeys(ByRef b As D_BUDGET, ByVal d As String, ByVal y As String, ByVal m As String, ByVal acct As String)
            b.DiNo = d : b.DiNo2 = d : b.DiNo3 = d : b.YrNo = y : b.YrNo2 = y : b.YrNo3 = y
            b.Model = m : b.Model3 = m : b.Acctclass = acct : b.Acctclass2 = acct
        End Sub

    End Module

End Namespace
