' Stand-in for the maker's application server: its table files. A table is the text file
' <DataFolder>/<name>.txt with one record a line (layouts: see StandInServer.vb).
Imports System.Text
Imports TELTANORSystem.Databases.BDEVOL
Imports TELTANORSystem.Databases.GLDSYS

Namespace TELTANORSystem.StandIn

    Public Class DataStore
        Private Shared Function PathOf(ByVal name As String) As String
            Return Path.Combine(If(StandInServer.DataFolder, ""), name & ".txt")
        End Function

        ''' <summary>Makes folder the data folder, first copying into it every seed table it does not
        ''' hold yet (from the "seed" or else the "data" folder next to this assembly).</summary>
        Public Shared Sub Prepare(ByVal folder As String)
            Directory.CreateDirectory(folder)
            Dim here As String = Path.GetDirectoryName(GetType(DataStore).Assembly.Location)
            Dim seed As String = Path.Combine(here, "seed")
            If Not Directory.Exists(seed) Then seed = Path.Combine(here, "data")
            If Directory.Exists(seed) Then
                For Each f As String In Directory.GetFiles(seed, "*.txt")
                    Dim target As String = Path.Combine(folder, Path.GetFileName(f))
                    If Not IO.File.Exists(target) Then IO.File.Copy(f, target)
                Next
            End If
            StandInServer.DataFolder = folder
        End Sub

        ''' <summary>The non-blank lines of a table; none when the file does not exist.</summary>
        Public Shared Function ReadTable(ByVal name As String) As List(Of String)
            Dim file As String = PathOf(name)
            If Not IO.File.Exists(file) Then Return New List(Of String)
            Return IO.File.ReadAllLines(file, Encoding.UTF8).Where(Function(l) l.Trim().Length > 0).ToList()
        End Function

        Public Shared Sub WriteTable(ByVal name As String, ByVal lines As IEnumerable(Of String))
            IO.File.WriteAllLines(PathOf(name), lines, New UTF8Encoding(False))
        End Sub

        Friend Shared Function Load(Of T)(ByVal name As String, ByVal parse As Func(Of String, T)) As List(Of T)
            Return ReadTable(name).Select(parse).ToList()
        End Function

        Friend Shared Sub Save(Of T)(ByVal name As String, ByVal rows As IEnumerable(Of T), ByVal format As Func(Of T, String))
            WriteTable(name, rows.Select(format))
        End Sub
    End Class

    ''' <summary>Typed access to the tables.</summary>
    Friend NotInheritable Class Tables
        Public Shared Function Districts() As List(Of DISTRICT)
            Return DataStore.Load("districts", Function(s) New DISTRICT("").FromString(s, 0))
        End Function

        Public Shared Function DistrictRow(ByVal d As String, ByVal y As String) As DISTRICT
            Return Districts().FirstOrDefault(Function(x) x.No = d AndAlso x.YrNo = y)
        End Function

        Public Shared Function GLChart(ByVal d As String, ByVal y As String) As Dictionary(Of String, ACCOUNT)
            Dim result As New Dictionary(Of String, ACCOUNT)(StringComparer.OrdinalIgnoreCase)
            For Each a As ACCOUNT In DataStore.Load("glchart", Function(s) New ACCOUNT("").FromString(s, 0))
                If a.DiNo = d AndAlso a.YrNo = y Then result(a.Acctclass) = a
            Next
            Return result
        End Function

        Public Shared Function Accounts() As List(Of D_ACCOUNT)
            Return DataStore.Load("accounts", Function(s) New D_ACCOUNT("").FromString(s, 0))
        End Function

        Public Shared Sub SaveAccounts(ByVal rows As IEnumerable(Of D_ACCOUNT))
            DataStore.Save("accounts", rows, Function(r) r.AsString(0))
        End Sub

        Public Shared Function Budget() As List(Of D_BUDGET)
            Return DataStore.Load("budget", Function(s) New D_BUDGET("").FromString(s, 0))
        End Function

        Public Shared Sub SaveBudget(ByVal rows As IEnumerable(Of D_BUDGET))
            DataStore.Save("budget", rows, Function(r) r.AsString(0))
        End Sub

        Public Shared Function Models() As List(Of D_MDL_CONTROL)
            Return DataStore.Load("models", Function(s) New D_MDL_CONTROL("").FromString(s, 0))
        End Function

        Public Shared Sub SaveModels(ByVal rows As IEnumerable(Of D_MDL_CONTROL))
            DataStore.Save("models", rows, Function(r) r.AsString(0))
        End Sub

        Public Shared Function BALines() As List(Of D_BUDGET_ACTION)
            Return DataStore.Load("ba_lines", Function(s) New D_BUDGET_ACTION("").FromString(s, 0))
        End Function

        Public Shared Sub SaveBALines(ByVal rows As IEnumerable(Of D_BUDGET_ACTION))
            DataStore.Save("ba_lines", rows, Function(r) r.AsString(0))
        End Sub

        Public Shared Function BenRowAmts() As List(Of D_BEN_ROW_AMT)
            Return DataStore.Load("ben_row_amt", Function(s) New D_BEN_ROW_AMT("").FromString(s, 0))
        End Function

        Public Shared Sub SaveBenRowAmts(ByVal rows As IEnumerable(Of D_BEN_ROW_AMT))
            DataStore.Save("ben_row_amt", rows, Function(r) r.AsString(0))
        End Sub

        ''' <summary>Lines of a plain table, each padded to its layout's width.</summary>
        Public Shared Function Plain(ByVal name As String, ByVal width As Integer) As List(Of String)
            Return DataStore.ReadTable(name).Select(Function(l) Fixed(l, width)).ToList()
        End Function

        ''' <summary>The district's budget-action options row (options table): auto-number flag and
        ''' next number. A district with no row numbers by hand, starting at 1.</summary>
        Public Shared Sub BAOptions(ByVal d As String, ByRef auto As Boolean, ByRef nextNo As Integer)
            auto = False : nextNo = 1
            For Each l As String In Plain("options", 9)
                If Key2(l.Substring(0, 2)) = d Then
                    auto = l.Substring(2, 1).ToUpperInvariant() = "Y"
                    nextNo = CInt(Val(l.Substring(3, 6)))
                End If
            Next
        End Sub

        Public Shared Sub SaveNextBANo(ByVal d As String, ByVal nextNo As Integer)
            Dim lines As List(Of String) = Plain("options", 9)
            Dim i As Integer = lines.FindIndex(Function(l) Key2(l.Substring(0, 2)) = d)
            Dim flag As String = If(i >= 0, lines(i).Substring(2, 1), "N")
            Dim row As String = Fixed(d, 2) & flag & nextNo.ToString("000000")
            If i >= 0 Then lines(i) = row Else lines.Add(row)
            DataStore.WriteTable("options", lines)
        End Sub
    End Class

End Namespace
