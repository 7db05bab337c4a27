' Stand-in for the maker's framework: the fixed-width record classes of the BDEVOL and GLDSYS
' databases, and the master-file interface. Every record writes itself as one line of text
' (AsString), GetSize characters wide, and reads itself back (FromString). Strings are
' left-justified and cut to width, numbers right-justified in invariant text, dates yyyyMMdd
' (8 blanks for no date). Reading trims trailing blanks and turns blank numbers into 0 and blank
' dates into Date.MinValue. The sdt argument (the proxy's ServerDataType) selects one text layout.
Imports System.Globalization
Imports System.Text

Namespace TELTANORSystem.TELTANORNetBase

    ''' <summary>A master-file record held in the XDS proxy's dictionaries.</summary>
    Public Interface IMasterfileRetriever
        Function MasterfileKey() As String
    End Interface

End Namespace

Namespace TELTANORSystem.Databases

    ''' <summary>Builds one fixed-width text record, field by field.</summary>
    Friend Class FixedWriter
        Private ReadOnly _sb As New StringBuilder

        Public Function S(ByVal value As String, ByVal width As Integer) As FixedWriter
            Dim v As String = If(value, "")
            _sb.Append(If(v.Length >= width, v.Substring(0, width), v.PadRight(width)))
            Return Me
        End Function

        Public Function N(ByVal value As Decimal, ByVal width As Integer, Optional ByVal decimals As Integer = 0) As FixedWriter
            Dim v As String = value.ToString("F" & decimals, CultureInfo.InvariantCulture)
            _sb.Append(If(v.Length >= width, v.Substring(v.Length - width), v.PadLeft(width)))
            Return Me
        End Function

        Public Function D(ByVal value As Date) As FixedWriter
            _sb.Append(If(value.Year < 1000, Space(8), value.ToString("yyyyMMdd", CultureInfo.InvariantCulture)))
            Return Me
        End Function

        Public Overrides Function ToString() As String
            Return _sb.ToString()
        End Function
    End Class

    ''' <summary>Reads the fields of one fixed-width text record in order.</summary>
    Friend Class FixedReader
        Private ReadOnly _text As String
        Private _pos As Integer

        Public Sub New(ByVal text As String, ByVal size As Integer)
            _text = If(text, "").PadRight(size)
        End Sub

        Public Function S(ByVal width As Integer) As String
            Dim v As String = _text.Substring(_pos, width).TrimEnd()
            _pos += width
            Return v
        End Function

        Public Function N(ByVal width As Integer) As Decimal
            Dim v As Decimal
            Decimal.TryParse(S(width).Trim(), NumberStyles.Number, CultureInfo.InvariantCulture, v)
            Return v
        End Function

        Public Function I(ByVal width As Integer) As Integer
            Return CInt(Math.Round(N(width)))
        End Function

        Public Function D() As Date
            Dim v As Date
            If Not Date.TryParseExact(S(8).Trim(), "yyyyMMdd", CultureInfo.InvariantCulture, DateTimeStyles.None, v) Then v = Date.MinValue
            Return v
        End Function
    End Class

End Namespace

Namespace TELTANORSystem.Databases.BDEVOL

    ''' <summary>Budget account header. Layout (173): DiNo 2, YrNo 2, Acctclass 50, DiNo2 2, YrNo2 2,
    ''' PseudoDi 2, PseudoYr 2, PseudoCode 12, Desc 30, StateCode 50, Status1 1, AuditId 4,
    ''' AuditDate 8, AuditTime 6 (HHmmss).</summary>
    Public Structure D_ACCOUNT
        Public DiNo, YrNo, Acctclass, DiNo2, YrNo2, PseudoDi, PseudoYr, PseudoCode As String
        Public Desc, StateCode, Status1, AuditId As String
        Public AuditDate As Date
        Public AuditTime As Integer

        Public Sub New(ByVal dummy As String)
            DiNo = "" : YrNo = "" : Acctclass = "" : DiNo2 = "" : YrNo2 = "" : PseudoDi = "" : PseudoYr = ""
            PseudoCode = "" : Desc = "" : StateCode = "" : Status1 = "" : AuditId = ""
        End Sub

        Public Shared Function GetSize(ByVal sdt As Integer) As Integer
            Return 173
        End Function

        Public Function AsString(ByVal sdt As Integer) As String
            Return New FixedWriter().S(DiNo, 2).S(YrNo, 2).S(Acctclass, 50).S(DiNo2, 2).S(YrNo2, 2).S(PseudoDi, 2).S(PseudoYr, 2) _
                .S(PseudoCode, 12).S(Desc, 30).S(StateCode, 50).S(Status1, 1).S(AuditId, 4).D(AuditDate).N(AuditTime, 6).ToString()
        End Function

        Public Function FromString(ByVal s As String, ByVal sdt As Integer) As D_ACCOUNT
            Dim r As New FixedReader(s, GetSize(sdt))
            Dim a As New D_ACCOUNT("")
            a.DiNo = r.S(2) : a.YrNo = r.S(2) : a.Acctclass = r.S(50) : a.DiNo2 = r.S(2) : a.YrNo2 = r.S(2)
            a.PseudoDi = r.S(2) : a.PseudoYr = r.S(2) : a.PseudoCode = r.S(12) : a.Desc = r.S(30) : a.StateCode = r.S(50)
            a.Status1 = r.S(1) : a.AuditId = r.S(4) : a.AuditDate = r.D() : a.AuditTime = r.I(6)
            Return a
        End Function
    End Structure

    ''' <summary>Budget detail line. Layout (243): DiNo 2, YrNo 2, Model 2, Acctclass 50, Line 5,
    ''' DiNo2 2, YrNo2 2, DiNo3 2, YrNo3 2, Model3 2, Acctclass2 50, Amount 17 (2 dp), Fte 9 (4 dp),
    ''' Desc 30, Desc2 30, Status1 1, Status2 1, AuditId 4, AuditDate 8, AuditTime 6 (HHmmss),
    ''' SourceId 8, OdoNumber 8.</summary>
    Public Structure D_BUDGET
        Public DiNo, YrNo, Model, Acctclass As String
        Public Line As Integer
        Public DiNo2, YrNo2, DiNo3, YrNo3, Model3, Acctclass2 As String
        Public Amount, Fte As Decimal
        Public Desc, Desc2, Status1, Status2, AuditId As String
        Public AuditDate As Date
        Public AuditTime As Integer
        Public SourceId As String
        Public OdoNumber As Integer

        Public Sub New(ByVal dummy As String)
            DiNo = "" : YrNo = "" : Model = "" : Acctclass = "" : DiNo2 = "" : YrNo2 = "" : DiNo3 = "" : YrNo3 = ""
            Model3 = "" : Acctclass2 = "" : Desc = "" : Desc2 = "" : Status1 = "" : Status2 = "" : AuditId = "" : SourceId = ""
        End Sub

        Public Shared Function GetSize(ByVal sdt As Integer) As Integer
            Return 243
        End Function

        Public Function AsString(ByVal sdt As Integer) As String
            Return New FixedWriter().S(DiNo, 2).S(YrNo, 2).S(Model, 2).S(Acctclass, 50).N(Line, 5) _
                .S(DiNo2, 2).S(YrNo2, 2).S(DiNo3, 2).S(YrNo3, 2).S(Model3, 2).S(Acctclass2, 50) _
                .N(Amount, 17, 2).N(Fte, 9, 4).S(Desc, 30).S(Desc2, 30).S(Status1, 1).S(Status2, 1) _
                .S(AuditId, 4).D(AuditDate).N(AuditTime, 6).S(SourceId, 8).N(OdoNumber, 8).ToString()
        End Function

        Public Function FromString(ByVal s As String, ByVal sdt As Integer) As D_BUDGET
            Dim r As New FixedReader(s, GetSize(sdt))
            Dim b As New D_BUDGET("")
            b.DiNo = r.S(2) : b.YrNo = r.S(2) : b.Model = r.S(2) : b.Acctclass = r.S(50) : b.Line = r.I(5)
            b.DiNo2 = r.S(2) : b.YrNo2 = r.S(2) : b.DiNo3 = r.S(2) : b.YrNo3 = r.S(2) : b.Model3 = r.S(2) : b.Acctclass2 = r.S(50)
            b.Amount = r.N(17) : b.Fte = r.N(9) : b.Desc = r.S(30) : b.Desc2 = r.S(30) : b.Status1 = r.S(1) : b.Status2 = r.S(1)
            b.AuditId = r.S(4) : b.AuditDate = r.D() : b.AuditTime = r.I(6) : b.SourceId = r.S(8) : b.OdoNumber = r.I(8)
            Return b
        End Function
    End Structure

    ''' <summary>Budget model control. Layout (706): DiNo 2, YrNo 2, ModelType 2, Model 2, DiNo2 2,
    ''' YrNo2 2, LinkedToModel 2, Status11..Status110 1 each, Status21..Status210 1 each,
    ''' Desc(0..9) 30 each, AuditId(0..9) 4 each, SourceId(0..9) 8 each, AuditDate(0..9) 8 each,
    ''' AuditTime(0..9) 6 each, Counter(0..9) 6 each, Fte 12 (4 dp), Revenue 17 (2 dp),
    ''' Expense 17 (2 dp), AcCount 6.</summary>
    Public Structure D_MDL_CONTROL
        Public DiNo, YrNo, ModelType, Model, DiNo2, YrNo2, LinkedToModel As String
        Public Status11, Status12, Status13, Status14, Status15, Status16, Status17, Status18, Status19, Status110 As String
        Public Status21, Status22, Status23, Status24, Status25, Status26, Status27, Status28, Status29, Status210 As String
        Public Desc(), AuditId(), SourceId() As String
        Public AuditDate() As Date
        Public AuditTime(), Counter() As Integer
        Public Fte As Double
        Public Revenue, Expense As Decimal
        Public AcCount As Integer

        Public Sub New(ByVal dummy As String)
            DiNo = "" : YrNo = "" : ModelType = "" : Model = "" : DiNo2 = "" : YrNo2 = "" : LinkedToModel = ""
            Status11 = "" : Status12 = "" : Status13 = "" : Status14 = "" : Status15 = ""
            Status16 = "" : Status17 = "" : Status18 = "" : Status19 = "" : Status110 = ""
            Status21 = "" : Status22 = "" : Status23 = "" : Status24 = "" : Status25 = ""
            Status26 = "" : Status27 = "" : Status28 = "" : Status29 = "" : Status210 = ""
            Desc = Blanks(10) : AuditId = Blanks(10) : SourceId = Blanks(10)
            ReDim AuditDate(9) : ReDim AuditTime(9) : ReDim Counter(9)
        End Sub

        Private Shared Function Blanks(ByVal n As Integer) As String()
            Return Enumerable.Repeat("", n).ToArray()
        End Function

        Public Shared Function GetSize(ByVal sdt As Integer) As Integer
            Return 706
        End Function

        Public Function AsString(ByVal sdt As Integer) As String
            Dim w As FixedWriter = New FixedWriter().S(DiNo, 2).S(YrNo, 2).S(ModelType, 2).S(Model, 2).S(DiNo2, 2).S(YrNo2, 2).S(LinkedToModel, 2)
            For Each st As String In {Status11, Status12, Status13, Status14, Status15, Status16, Status17, Status18, Status19, Status110,
                                      Status21, Status22, Status23, Status24, Status25, Status26, Status27, Status28, Status29, Status210}
                w.S(st, 1)
            Next
            For i As Integer = 0 To 9 : w.S(Item(Desc, i), 30) : Next
            For i As Integer = 0 To 9 : w.S(Item(AuditId, i), 4) : Next
            For i As Integer = 0 To 9 : w.S(Item(SourceId, i), 8) : Next
            For i As Integer = 0 To 9 : w.D(If(AuditDate IsNot Nothing AndAlso i <= AuditDate.GetUpperBound(0), AuditDate(i), Date.MinValue)) : Next
            For i As Integer = 0 To 9 : w.N(If(AuditTime IsNot Nothing AndAlso i <= AuditTime.GetUpperBound(0), AuditTime(i), 0), 6) : Next
            For i As Integer = 0 To 9 : w.N(If(Counter IsNot Nothing AndAlso i <= Counter.GetUpperBound(0), Counter(i), 0), 6) : Next
            Return w.N(CDec(Fte), 12, 4).N(Revenue, 17, 2).N(Expense, 17, 2).N(AcCount, 6).ToString()
        End Function

        Private Shared Function Item(ByVal a() As String, ByVal i As Integer) As String
            Return If(a IsNot Nothing AndAlso i <= a.GetUpperBound(0), a(i), "")
        End Function

        Public Function FromString(ByVal s As String, ByVal sdt As Integer) As D_MDL_CONTROL
            Dim r As New FixedReader(s, GetSize(sdt))
            Dim m As New D_MDL_CONTROL("")
            m.DiNo = r.S(2) : m.YrNo = r.S(2) : m.ModelType = r.S(2) : m.Model = r.S(2) : m.DiNo2 = r.S(2) : m.YrNo2 = r.S(2) : m.LinkedToModel = r.S(2)
            m.Status11 = r.S(1) : m.Status12 = r.S(1) : m.Status13 = r.S(1) : m.Status14 = r.S(1) : m.Status15 = r.S(1)
            m.Status16 = r.S(1) : m.Status17 = r.S(1) : m.Status18 = r.S(1) : m.Status19 = r.S(1) : m.Status110 = r.S(1)
            m.Status21 = r.S(1) : m.Status22 = r.S(1) : m.Status23 = r.S(1) : m.Status24 = r.S(1) : m.Status25 = r.S(1)
            m.Status26 = r.S(1) : m.Status27 = r.S(1) : m.Status28 = r.S(1) : m.Status29 = r.S(1) : m.Status210 = r.S(1)
            For i As Integer = 0 To 9 : m.Desc(i) = r.S(30) : Next
            For i As Integer = 0 To 9 : m.AuditId(i) = r.S(4) : Next
            For i As Integer = 0 To 9 : m.SourceId(i) = r.S(8) : Next
            For i As Integer = 0 To 9 : m.AuditDate(i) = r.D() : Next
            For i As Integer = 0 To 9 : m.AuditTime(i) = r.I(6) : Next
            For i As Integer = 0 To 9 : m.Counter(i) = r.I(6) : Next
            m.Fte = CDbl(r.N(12)) : m.Revenue = r.N(17) : m.Expense = r.N(17) : m.AcCount = r.I(6)
            Return m
        End Function
    End Structure

    ''' <summary>Budget action detail line. Layout (125): DiNo 2, YrNo 2, Model 2, No 6, Line 4,
    ''' Acctclass 50, Amount 17 (2 dp), Desc 30, DateEnt 8, AuditId 4.</summary>
    Public Structure D_BUDGET_ACTION
        Public DiNo, YrNo, Model, No As String
        Public Line As Integer
        Public Acctclass As String
        Public Amount As Decimal
        Public Desc As String
        Public DateEnt As Date
        Public AuditId As String

        Public Sub New(ByVal dummy As String)
            DiNo = "" : YrNo = "" : Model = "" : No = "" : Acctclass = "" : Desc = "" : AuditId = ""
        End Sub

        Public Shared Function GetSize(ByVal sdt As Integer) As Integer
            Return 125
        End Function

        Public Function AsString(ByVal sdt As Integer) As String
            Return New FixedWriter().S(DiNo, 2).S(YrNo, 2).S(Model, 2).S(No, 6).N(Line, 4).S(Acctclass, 50) _
                .N(Amount, 17, 2).S(Desc, 30).D(DateEnt).S(AuditId, 4).ToString()
        End Function

        Public Function FromString(ByVal s As String, ByVal sdt As Integer) As D_BUDGET_ACTION
            Dim r As New FixedReader(s, GetSize(sdt))
            Dim a As New D_BUDGET_ACTION("")
            a.DiNo = r.S(2) : a.YrNo = r.S(2) : a.Model = r.S(2) : a.No = r.S(6) : a.Line = r.I(4) : a.Acctclass = r.S(50)
            a.Amount = r.N(17) : a.Desc = r.S(30) : a.DateEnt = r.D() : a.AuditId = r.S(4)
            Return a
        End Function
    End Structure

    ''' <summary>Benefit amount-to-row entry. Layout (450): DiNo 2, DiNo2 2, YrNo 2, YrNo2 2, Row 2,
    ''' then for J = 0..19: OldFlag 1, OldDollar 10 (2 dp), NewFlag 1, NewDollar 10 (2 dp).</summary>
    Public Structure D_BEN_ROW_AMT
        Public DiNo, DiNo2, YrNo, YrNo2, Row As String
        Public OldFlag(), NewFlag() As String
        Public OldDollar(), NewDollar() As Decimal

        Public Sub New(ByVal dummy As String)
            DiNo = "" : DiNo2 = "" : YrNo = "" : YrNo2 = "" : Row = ""
            OldFlag = Enumerable.Repeat("", 20).ToArray() : NewFlag = Enumerable.Repeat("", 20).ToArray()
            ReDim OldDollar(19) : ReDim NewDollar(19)
        End Sub

        Public Shared Function GetSize(ByVal sdt As Integer) As Integer
            Return 450
        End Function

        Public Function AsString(ByVal sdt As Integer) As String
            Dim w As FixedWriter = New FixedWriter().S(DiNo, 2).S(DiNo2, 2).S(YrNo, 2).S(YrNo2, 2).S(Row, 2)
            For j As Integer = 0 To 19
                w.S(If(OldFlag Is Nothing, "", OldFlag(j)), 1).N(If(OldDollar Is Nothing, 0D, OldDollar(j)), 10, 2)
                w.S(If(NewFlag Is Nothing, "", NewFlag(j)), 1).N(If(NewDollar Is Nothing, 0D, NewDollar(j)), 10, 2)
            Next
            Return w.ToString()
        End Function

        Public Function FromString(ByVal s As String, ByVal sdt As Integer) As D_BEN_ROW_AMT
            Dim r As New FixedReader(s, GetSize(sdt))
            Dim a As New D_BEN_ROW_AMT("")
            a.DiNo = r.S(2) : a.DiNo2 = r.S(2) : a.YrNo = r.S(2) : a.YrNo2 = r.S(2) : a.Row = r.S(2)
            For j As Integer = 0 To 19
                a.OldFlag(j) = r.S(1) : a.OldDollar(j) = r.N(10) : a.NewFlag(j) = r.S(1) : a.NewDollar(j) = r.N(10)
            Next
            Return a
        End Function
    End Structure

End Namespace

Namespace TELTANORSystem.Databases.GLDSYS

    ''' <summary>District master row, one per district and year. Layout (313): No 2, YrNo 2, Name 30,
    ''' AcctclassLen 3, AcNoFields 2, AcctTitle 50 (the account layout with delimiters, e.g.
    ''' "12-123-123-1234"; each run of letters or digits is one segment), FieldId(0..15) 2 each
    ''' (segment mnemonics, the quick-search field ids), FieldName(0..15) 12 each.
    ''' A class, because the program holds one in a WithEvents field.</summary>
    Public Class DISTRICT
        Implements TELTANORSystem.TELTANORNetBase.IMasterfileRetriever
        Public No, YrNo, Name As String
        Public AcctclassLen, AcNoFields As Integer
        Public AcctTitle As String
        Public FieldId(), FieldName() As String

        Public Sub New(ByVal dummy As String)
            No = "" : YrNo = "" : Name = "" : AcctTitle = ""
            FieldId = Enumerable.Repeat("", 16).ToArray() : FieldName = Enumerable.Repeat("", 16).ToArray()
        End Sub

        Public Function MasterfileKey() As String Implements TELTANORSystem.TELTANORNetBase.IMasterfileRetriever.MasterfileKey
            Return No & YrNo
        End Function

        Public Shared Function GetSize(ByVal sdt As Integer) As Integer
            Return 313
        End Function

        Public Function AsString(ByVal sdt As Integer) As String
            Dim w As FixedWriter = New FixedWriter().S(No, 2).S(YrNo, 2).S(Name, 30).N(AcctclassLen, 3).N(AcNoFields, 2).S(AcctTitle, 50)
            For i As Integer = 0 To 15 : w.S(FieldId(i), 2) : Next
            For i As Integer = 0 To 15 : w.S(FieldName(i), 12) : Next
            Return w.ToString()
        End Function

        Public Function FromString(ByVal s As String, ByVal sdt As Integer) As DISTRICT
            Dim r As New FixedReader(s, GetSize(sdt))
            Dim d As New DISTRICT("")
            d.No = r.S(2) : d.YrNo = r.S(2) : d.Name = r.S(30) : d.AcctclassLen = r.I(3) : d.AcNoFields = r.I(2) : d.AcctTitle = r.S(50)
            For i As Integer = 0 To 15 : d.FieldId(i) = r.S(2) : Next
            For i As Integer = 0 To 15 : d.FieldName(i) = r.S(12) : Next
            Return d
        End Function
    End Class

    ''' <summary>CSSF option master row. Layout (62): Key 2, Name 30, Value 30.</summary>
    Public Class CSSF_OPTION
        Implements TELTANORSystem.TELTANORNetBase.IMasterfileRetriever
        Public Key, Name, Value As String

        Public Sub New(ByVal dummy As String)
            Key = "" : Name = "" : Value = ""
        End Sub

        Public Function MasterfileKey() As String Implements TELTANORSystem.TELTANORNetBase.IMasterfileRetriever.MasterfileKey
            Return Key
        End Function

        Public Shared Function GetSize(ByVal sdt As Integer) As Integer
            Return 62
        End Function

        Public Function AsString(ByVal sdt As Integer) As String
            Return New FixedWriter().S(Key, 2).S(Name, 30).S(Value, 30).ToString()
        End Function

        Public Function FromString(ByVal s As String, ByVal sdt As Integer) As CSSF_OPTION
            Dim r As New FixedReader(s, GetSize(sdt))
            Dim o As New CSSF_OPTION("")
            o.Key = r.S(2) : o.Name = r.S(30) : o.Value = r.S(30)
            Return o
        End Function
    End Class

    ''' <summary>GL chart of accounts row. Layout (86): DiNo 2, YrNo 2, Acctclass 50, Title 30,
    ''' AcType 1 ("R" revenue, anything else expense), Status 1 ("A" active, "I" inactive).</summary>
    Public Class ACCOUNT
        Public DiNo, YrNo, Acctclass, Title, AcType, Status As String
        Public Working As Decimal

        Public Sub New(ByVal dummy As String)
            DiNo = "" : YrNo = "" : Acctclass = "" : Title = "" : AcType = "" : Status = ""
        End Sub

        Public Shared Function GetSize(ByVal sdt As Integer) As Integer
            Return 103
        End Function

        Public Function AsString(ByVal sdt As Integer) As String
            Return New FixedWriter().S(DiNo, 2).S(YrNo, 2).S(Acctclass, 50).S(Title, 30).S(AcType, 1).S(Status, 1).N(Working, 17, 2).ToString()
        End Function

        Public Function FromString(ByVal s As String, ByVal sdt As Integer) As ACCOUNT
            Dim r As New FixedReader(s, GetSize(sdt))
            Dim a As New ACCOUNT("")
            a.DiNo = r.S(2) : a.YrNo = r.S(2) : a.Acctclass = r.S(50) : a.Title = r.S(30) : a.AcType = r.S(1) : a.Status = r.S(1) : a.Working = r.N(17)
            Return a
        End Function
    End Class

End Namespace
