Imports eazymoney.eazymoneyDataSetTableAdapters
Imports Xunit

Public Class TableAdapterTests
    Inherits Ui

    <Fact>
    Public Sub IncomeTableAdapterInsertsReadsUpdatesAndDeletes()
        ' The generated adapter works on the same database file that Rows reads. Insert, Update
        ' and Delete each return the number of rows affected, so 1 means exactly one row.
        Dim adapter As New IncomeTableAdapter()
        Assert.Equal(1, adapter.Insert(1, #3/5/2026#, 12.5D, 4, "memo"))
        Dim table As eazymoneyDataSet.IncomeDataTable = adapter.GetData()
        Assert.Equal(#3/5/2026#, table.Rows(0)("Income_Date"))
        Assert.Equal(12.5D, table.Rows(0)("Income_Amount"))
        table.Rows(0)("Income_Amount") = 20D
        Assert.Equal(1, adapter.Update(table))
        ' Only the amount changed. The other values written by Insert remain.
        Assert.Equal({"1|2026-03-05|20|4|memo"}, Rows("SELECT * FROM Income"))
        Assert.Equal(1, adapter.Delete(1))
        Assert.Empty(Rows("SELECT * FROM Income"))
    End Sub
End Class
