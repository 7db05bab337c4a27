' Stand-in for the maker's application server: groups 10, 11 and 12, the benefit maps of a
' district and year. Each search payload is district 2 + year 2; each save sends district and
' year in its 01 and replaces the whole map with the 02 records.
'   10 acctclass -> column: records of 52 (column 2, acctclass 50), table ben_acct_col.
'   11 amount -> row: D_BEN_ROW_AMT, 90 rows "01".."90", table ben_row_amt.
'   12 object -> row: records of 34 (row 2, name 16, object 8, mask 8), 90 rows, table ben_obj_row.
' Searches of 11 and 12 always answer 90 rows, blank where none is stored.
Imports TELTANORSystem.ConstantsAndStructures.TELTANORDataStructures
Imports TELTANORSystem.Databases.BDEVOL

Namespace TELTANORSystem.StandIn

    Friend Module Benefits

        Private Sub DY(ByVal payload As String, ByRef d As String, ByRef y As String)
            Dim m As String = ""
            DYM(payload, d, y, m)
        End Sub

        ''' <summary>Replaces the (district, year) lines of a plain table, each line = d & y & record.</summary>
        Private Sub ReplacePlain(ByVal table As String, ByVal width As Integer, ByVal d As String, ByVal y As String, ByVal recs As IEnumerable(Of String))
            Dim lines As List(Of String) = Tables.Plain(table, width)
            lines.RemoveAll(Function(l) Key2(l.Substring(0, 2)) = d AndAlso Key2(l.Substring(2, 2)) = y)
            lines.AddRange(recs.Select(Function(rec) Fixed(d, 2) & Fixed(y, 2) & rec))
            DataStore.WriteTable(table, lines)
        End Sub

        ''' <summary>The records (without district and year) of a plain table for (district, year).</summary>
        Private Function PlainFor(ByVal table As String, ByVal width As Integer, ByVal d As String, ByVal y As String) As List(Of String)
            Return Tables.Plain(table, width).Where(Function(l) Key2(l.Substring(0, 2)) = d AndAlso Key2(l.Substring(2, 2)) = y) _
                .Select(Function(l) l.Substring(4)).ToList()
        End Function

        Public Sub AcctToColumnSearch(ByVal cmd As ServerCommandInfo, ByVal r As Reply)
            Dim d As String = "", y As String = ""
            DY(cmd.Data, d, y)
            r.Complete("03", "", PlainFor("ben_acct_col", 56, d, y))
        End Sub

        Public Sub AcctToColumnSave(ByVal seq As Sequence, ByVal r As Reply)
            Dim d As String = "", y As String = ""
            DY(seq.Header, d, y)
            ReplacePlain("ben_acct_col", 56, d, y, seq.Records(52).Where(Function(rec) rec.Substring(2).Trim() <> ""))
            r.Complete("03", "")
        End Sub

        Public Sub AmountToRowSearch(ByVal cmd As ServerCommandInfo, ByVal r As Reply)
            Dim d As String = "", y As String = ""
            DY(cmd.Data, d, y)
            Dim stored As New Dictionary(Of Integer, D_BEN_ROW_AMT)
            For Each x As D_BEN_ROW_AMT In Tables.BenRowAmts().Where(Function(b) b.DiNo = d AndAlso b.YrNo = y)
                stored(CInt(Val(x.Row))) = x
            Next
            Dim recs As New List(Of String)
            For row As Integer = 1 To 90
                Dim a As D_BEN_ROW_AMT = Nothing
                If Not stored.TryGetValue(row, a) Then a = New D_BEN_ROW_AMT("")
                a.DiNo = d : a.DiNo2 = d : a.YrNo = y : a.YrNo2 = y : a.Row = row.ToString("00")
                recs.Add(a.AsString(0))
            Next
            r.Complete("03", "", recs)
        End Sub

        ''' <summary>Stores the rows that hold a flag or an amount; the values as received.</summary>
        Public Sub AmountToRowSave(ByVal seq As Sequence, ByVal r As Reply)
            Dim d As String = "", y As String = ""
            DY(seq.Header, d, y)
            Dim all As List(Of D_BEN_ROW_AMT) = Tables.BenRowAmts()
            all.RemoveAll(Function(a) a.DiNo = d AndAlso a.YrNo = y)
            For Each rec As String In seq.Records(D_BEN_ROW_AMT.GetSize(0))
                Dim a As D_BEN_ROW_AMT = New D_BEN_ROW_AMT("").FromString(rec, 0)
                If a.OldFlag.All(Function(f) f = "") AndAlso a.NewFlag.All(Function(f) f = "") AndAlso
                   a.OldDollar.All(Function(v) v = 0) AndAlso a.NewDollar.All(Function(v) v = 0) Then Continue For
                a.DiNo = d : a.DiNo2 = d : a.YrNo = y : a.YrNo2 = y : a.Row = CInt(Val(a.Row)).ToString("00")
                all.Add(a)
            Next
            Tables.SaveBenRowAmts(all)
            r.Complete("03", "")
        End Sub

        Public Sub ObjectToRowSearch(ByVal cmd As ServerCommandInfo, ByVal r As Reply)
            Dim d As String = "", y As String = ""
            DY(cmd.Data, d, y)
            Dim stored As New Dictionary(Of Integer, String)
            For Each l As String In PlainFor("ben_obj_row", 38, d, y)
                stored(CInt(Val(l.Substring(0, 2)))) = l.Substring(2)
            Next
            Dim recs As New List(Of String)
            For row As Integer = 1 To 90
                Dim rec As String = Nothing
                recs.Add(row.ToString("00") & If(stored.TryGetValue(row, rec), rec, Space(32)))
            Next
            r.Complete("03", "", recs)
        End Sub

        ''' <summary>Stores the rows with a name; a blank name is an empty row.</summary>
        Public Sub ObjectToRowSave(ByVal seq As Sequence, ByVal r As Reply)
            Dim d As String = "", y As String = ""
            DY(seq.Header, d, y)
            ReplacePlain("ben_obj_row", 38, d, y, seq.Records(34).Where(Function(rec) rec.Substring(2, 16).Trim() <> ""))
            r.Complete("03", "")
        End Sub

    End Module

End Namespace
