Imports Xunit

Public Class GenFunctionTests

    <Fact>
    Public Sub ConvertToDateReadsDayMonthYear_AndLeavesTheDateOnOtherText()
        Dim day As New Date(2000, 1, 1)
        Dim helpers As New GenFunction
        ' Read as dd/MM/yyyy, 31 cannot be a month, so the date keeps its 2000-01-01 value.
        helpers.ConvertToDate("12/31/2026", day)
        Assert.Equal(New Date(2000, 1, 1), day)
        helpers.ConvertToDate("31/12/2026", day)
        Assert.Equal(New Date(2026, 12, 31), day)
    End Sub
End Class
