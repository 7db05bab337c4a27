Imports DALRANO

''' <summary>Rules of the program's own classes that the jobs rest on.</summary>
Public Class RuleTests

    <Fact>
    Public Sub ModelSearchKeyIsSixFixedCharactersAndComparesOnDistrictYearAndType()
        Dim a As New InfoModels.ModelSearchParms With {.District = "1", .Year = "2026", .ModelType = "B", .Sec_WhichModels = ""}
        Assert.Equal("1 20B ", a.ToString)
        Dim b = a
        b.Sec_WhichModels = "D"
        ' Equal searches compare as 0, so a repeated search can be skipped.
        Assert.Equal(0, a.CompareTo(b))
        b.ModelType = "A"
        Assert.True(a.CompareTo(b) > 0)
    End Sub

    <Fact>
    Public Sub RemovingASortFieldMovesTheLaterOnesUp()
        Dim names As New FieldNames
        For i = 0 To 2
            names(i) = New FieldNames.SortFieldInfo(True) With {.Name = "F" & i, .FieldLength = i + 1}
        Next
        names.RemoveSortField("F0")
        Assert.Equal("F1", names(0).Name)
        Assert.Equal("F2", names(1).Name)
        Assert.Equal("", names(2).Name)
        names.RemoveAllSortFields()
        Assert.Equal("", names(0).Name)
    End Sub

End Class
