Imports Cylaza.Mediware.CAS.Domain
Imports Xunit

' The rules of the requisition queries, against the test rows of tests/seed.sql.
Public Class PharmacyStoreBLLTests
    Private ReadOnly store As New PharmacyStoreBLL

    ''' <summary>
    ''' Reads SR_NO from each row in query order, by date then serial, so the expected arrays below
    ''' rely on that ordering.
    ''' </summary>
    Private Shared Function Numbers(ByVal table As DataTable) As String()
        Return (From row As DataRow In table.Rows Select CStr(row("SR_NO"))).ToArray()
    End Function

    <Fact>
    Public Sub OnlyTheStoreCountersRequisitions()
        Dim table As DataTable = store.GetREquesitionDetailsList("TEST2", #3/1/2026#, #3/3/2026#, "")
        Assert.Equal({"Other store"}, (From row As DataRow In table.Rows Select CStr(row("OUC_DESC"))).ToArray())
    End Sub

    <Fact>
    Public Sub NumberIsFoundWhateverTheDates()
        ' When a number is given the query leaves the dates out, so passing Nothing for both still
        ' finds the row.
        Assert.Equal({"T-3"}, Numbers(store.GetREquesitionDetailsList("TEST1", Nothing, Nothing, "T-3")))
    End Sub

    <Fact>
    Public Sub PeriodIncludesBothEndDays()
        ' The BETWEEN on date-typed parameters keeps rows dated on either end day.
        Assert.Equal({"T-1", "T-2"}, Numbers(store.GetREquesitionDetailsList("TEST1", #3/1/2026#, #3/2/2026#, "")))
    End Sub
End Class
