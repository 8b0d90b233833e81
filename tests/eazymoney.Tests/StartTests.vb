Imports Xunit

Public Class StartTests
    Inherits Ui

    <Fact>
    Public Sub NewDatabaseIsSeededAndMainPanelShown()
        ' The database that Ui recreates is seeded at startup with the two account types and Rs as
        ' the default currency.
        Assert.Equal("eazyMoney", Window.Text)
        Assert.True(Window.pnlMain.Visible)
        Assert.Equal({"Income", "Expense"}, Rows("SELECT AccName FROM AccountType"))
        Assert.Equal({"Rs"}, Rows("SELECT Currency FROM Defaultcurrency"))
    End Sub
End Class
