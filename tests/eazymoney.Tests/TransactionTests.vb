Imports Xunit

Public Class TransactionTests
    Inherits Ui

    <Fact>
    Public Sub IncomeFromMenuAndExpenseFromMainPanelAreStored()
        AddAccount("Salary", "Income")
        AddAccount("Food", "Expense")
        ' Restart reopens the form on the same database, so the main panel's Expense button is
        ' used from a fresh start.
        Restart()
        Window.btnExpense.PerformClick()
        ' The date and memo are left at their defaults, which store today's date and an empty
        ' memo.
        Window.cmbTrans.SelectedValue = 2
        Window.txtTransAmt.Text = "40"
        Assert.Equal({"Transaction saved."}, Answer(AddressOf Window.btnTrans.PerformClick, "OK"))
        AddTransaction(Window.mnuIncome, 1, #3/5/2026#, "1500", "march")
        AddTransaction(Window.mnuIncome, 1, #4/5/2026#, "1600", "april")
        ' Income rows get ids 1 and 2 in the order they were saved.
        Assert.Equal({"1|2026-03-05|1500|1|march", "2|2026-04-05|1600|1|april"}, Rows("SELECT * FROM Income"))
        Assert.Equal({"1|" & Date.Today.ToString("yyyy-MM-dd") & "|40|2|"}, Rows("SELECT * FROM Expense"))
    End Sub

    <Fact>
    Public Sub EmptyAmountOrNoAccountIsRefused()
        Window.mnuIncome.PerformClick()
        ' The amount is checked before the account.
        Assert.Equal({"Enter Amount."}, Answer(AddressOf Window.btnTrans.PerformClick, "OK"))
        Window.txtTransAmt.Text = "5"
        ' This test creates no accounts, so no account can be chosen.
        Assert.Equal({"Select Account. (If no account available, Go to 'Setup > Add Account')"}, Answer(AddressOf Window.btnTrans.PerformClick, "OK"))
        Assert.Empty(Rows("SELECT * FROM Income"))
    End Sub

    <Fact>
    Public Sub NumberPadAppendsDropsAndHides()
        Window.mnuExpense.PerformClick()
        ' Focusing the amount box shows the number pad.
        Window.txtTransAmt.Focus()
        Assert.True(Window.pnlInput.Visible)
        Window.btn1.PerformClick()
        Window.btn2.PerformClick()
        Window.btn5.PerformClick()
        Assert.Equal("125", Window.txtTransAmt.Text)
        ' C removes the last digit: 125 becomes 12.
        Window.btnC.PerformClick()
        Assert.Equal("12", Window.txtTransAmt.Text)
        Window.btnOK.PerformClick()
        Assert.False(Window.pnlInput.Visible)
    End Sub

    <Fact>
    Public Sub AboutShowsItsPanelAndExitEndsTheProgramOnlyOnYes()
        Window.mnuAbout.PerformClick()
        Assert.True(Window.pnlAbout.Visible)
        ' No leaves the program running. Yes disposes the form.
        Assert.Equal({"Do you really want to quit?"}, Answer(AddressOf Window.mnuExit.PerformClick, "No"))
        Assert.True(Window.Visible)
        Answer(AddressOf Window.mnuExit.PerformClick, "Yes")
        Assert.True(Window.IsDisposed)
        Windows.Forms.Application.DoEvents()
    End Sub
End Class
