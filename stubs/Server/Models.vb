' Stand-in for the maker's application server: group 03, budget model headers (D_MDL_CONTROL).
' Revenue, Expense, Fte and AcCount are computed from the stored budget lines of the model's
' district, year and model number. A line counts as revenue when its acctclass has AcType "R"
' in the GL chart of that district and year; every other line counts as expense.
Imports TELTANORSystem.ConstantsAndStructures.TELTANORDataStructures
Imports TELTANORSystem.Databases.BDEVOL

Namespace TELTANORSystem.StandIn

    Friend Module Models

        ''' <summary>03/01/00: payload district 2, year 2, type 1 ("B" = "01", "A" = "02", else all),
        ''' model rule 1 (the program applies it). strParm2_1 = the district's auto-number flag.</summary>
        Public Sub Search(ByVal cmd As ServerCommandInfo, ByVal r As Reply)
            Dim p As String = cmd.Data.PadRight(6)
            Dim d As String = Key2(p.Substring(0, 2)), y As String = Key2(p.Substring(2, 2))
            Dim type As String = If(p(4) = "B"c, "01", If(p(4) = "A"c, "02", ""))
            Dim gl = Tables.GLChart(d, y)
            Dim lines = Tables.Budget().Where(Function(b) b.DiNo = d AndAlso b.YrNo = y).ToLookup(Function(b) b.Model)
            Dim recs As New List(Of String)
            For Each m As D_MDL_CONTROL In Tables.Models().Where(Function(x) x.DiNo = d AndAlso x.YrNo = y AndAlso (type = "" OrElse x.ModelType = type)).OrderBy(Function(x) x.ModelType & x.Model)
                Dim ml = lines(m.Model)
                m.Revenue = ml.Where(Function(b) IsRevenue(gl, b.Acctclass)).Sum(Function(b) b.Amount)
                m.Expense = ml.Where(Function(b) Not IsRevenue(gl, b.Acctclass)).Sum(Function(b) b.Amount)
                m.Fte = CDbl(ml.Sum(Function(b) b.Fte))
                m.AcCount = ml.Select(Function(b) b.Acctclass).Distinct().Count()
                recs.Add(m.AsString(0))
            Next
            Dim auto As Boolean, nextNo As Integer
            Tables.BAOptions(d, auto, nextNo)
            r.Parm2_1 = If(auto, "Y", "N")
            r.Complete("03", "", recs)
        End Sub

        Private Function IsRevenue(ByVal gl As Dictionary(Of String, Databases.GLDSYS.ACCOUNT), ByVal acct As String) As Boolean
            Dim a As Databases.GLDSYS.ACCOUNT = Nothing
            Return gl.TryGetValue(acct, a) AndAlso a.AcType.ToUpperInvariant() = "R"
        End Function

        ''' <summary>03/02/03: upserts each 02 header by district, year, type and model, counts the
        ''' update in Counter(0) and stamps the audit fields. A "deleted" model is only closed; its
        ''' lines stay.</summary>
        Public Sub Save(ByVal seq As Sequence, ByVal r As Reply)
            Dim size As Integer = D_MDL_CONTROL.GetSize(0)
            Dim all As List(Of D_MDL_CONTROL) = Tables.Models()
            For Each item As String In seq.Items
                Dim m As D_MDL_CONTROL = New D_MDL_CONTROL("").FromString(Fixed(item, size), 0)
                m.DiNo = Key2(m.DiNo) : m.YrNo = Key2(m.YrNo) : m.Model = Key2(m.Model)
                If m.DiNo = "" OrElse m.YrNo = "" OrElse m.Model = "" Then Continue For
                If m.ModelType = "" Then m.ModelType = "01"
                m.DiNo2 = m.DiNo : m.YrNo2 = m.YrNo
                Dim i As Integer = all.FindIndex(Function(x) x.DiNo = m.DiNo AndAlso x.YrNo = m.YrNo AndAlso x.ModelType = m.ModelType AndAlso x.Model = m.Model)
                m.Counter(0) = If(i >= 0, all(i).Counter(0), 0) + 1
                m.AuditId(0) = User() : m.AuditDate(0) = Date.Today : m.AuditTime(0) = TimeNow()
                If m.SourceId(0) = "" Then m.SourceId(0) = "GUIBDE"
                m.Revenue = 0 : m.Expense = 0 : m.Fte = 0 : m.AcCount = 0
                If i >= 0 Then all(i) = m Else all.Add(m)
            Next
            Tables.SaveModels(all)
            r.Complete("03", "")
        End Sub

    End Module

End Namespace
