Imports Xunit

''' <summary>
''' Each test starts on an empty, freshly created database.
''' </summary>
Public Class SetupTests
    Inherits Ui

    <Fact>
    Public Sub AddAccountStoresItAndRefusesEmptyOrDuplicateNames()
        Assert.Equal({"Account created."}, AddAccount("Salary", "Income"))
        Assert.Equal({"Account created."}, AddAccount("Food", "Expense"))
        ' Ids are assigned 1 and 2 in insertion order.
        Assert.Equal({"1|Salary|Income", "2|Food|Expense"}, Rows("SELECT * FROM Account"))
        ' A name of only spaces counts as empty.
        Assert.Equal({"Enter Account Name."}, AddAccount(" ", "Income"))
        ' The duplicate check ignores case and the account type.
        Assert.Equal({"Account Name already exists."}, AddAccount("salary", "Expense"))
        Assert.Equal(2, Rows("SELECT * FROM Account").Count)
    End Sub

    <Fact>
    Public Sub ModifyAccountRenamesAndRefusesEmptyOrDuplicateNames()
        AddAccount("Salary", "Income")
        AddAccount("Food", "Expense")
        Window.mnuModAcc.PerformClick()
        Window.cmbModAcc.SelectedValue = 1
        ' Choosing an account in the combo fills its current name.
        Assert.Equal("Salary", Window.txtModAcc.Text)
        Window.txtModAcc.Text = "Wages"
        Assert.Equal({"Account Updated."}, Answer(AddressOf Window.btnModAcc.PerformClick, "OK"))
        Assert.Equal({"1|Wages|Income", "2|Food|Expense"}, Rows("SELECT * FROM Account"))

        ' Account 1 is selected again before each attempt, so every edit targets the same account.
        Window.cmbModAcc.SelectedValue = 1
        Window.txtModAcc.Text = "Food"
        ' A rename that matches another account's name is refused, even though the types differ.
        Assert.Equal({"Another account with this name already exists."}, Answer(AddressOf Window.btnModAcc.PerformClick, "OK"))
        Window.cmbModAcc.SelectedValue = 1
        Window.txtModAcc.Text = ""
        Assert.Equal({"Enter Account name."}, Answer(AddressOf Window.btnModAcc.PerformClick, "OK"))
        ' Neither refusal changes the table.
        Assert.Equal({"1|Wages|Income", "2|Food|Expense"}, Rows("SELECT * FROM Account"))
    End Sub

    <Fact>
    Public Sub ViewDeleteRemovesOnlyAccountsWithoutTransactions()
        AddAccount("Salary", "Income")
        AddAccount("Food", "Expense")
        AddAccount("Rent", "Expense")
        AddTransaction(Window.mnuExpense, 2, #3/9/2026#, "40", "lunch")
        Window.mnuViewAcc.PerformClick()
        ' Type nodes sit at the top level, with each account under its type.
        Assert.Equal({"Income", "Expense"}, Window.trvAcc.Nodes.Cast(Of Windows.Forms.TreeNode)().Select(Function(n) n.Text))
        Assert.Equal({"Food", "Rent"}, Window.trvAcc.Nodes(1).Nodes.Cast(Of Windows.Forms.TreeNode)().Select(Function(n) n.Text))
        ' With nothing checked, there is only this prompt.
        Assert.Equal({"Select any Account."}, Answer(AddressOf Window.btnDelAcc.PerformClick, "OK"))

        Window.trvAcc.Nodes(0).Checked = True
        Window.trvAcc.Nodes(1).Nodes(0).Checked = True
        Window.trvAcc.Nodes(1).Nodes(1).Checked = True
        ' One confirmation comes first, then one message for each checked node in tree order. The
        ' group node is refused, Food is refused because it has a transaction, and Rent is
        ' deleted.
        Assert.Equal({"This will delete the selected Account. Are you sure?", "Group cannot be deleted.", "Delete all transactions first!", "Account Rent deleted."},
                     Answer(AddressOf Window.btnDelAcc.PerformClick, "Yes", "OK", "OK", "OK"))
        Assert.Equal({"1|Salary|Income", "2|Food|Expense"}, Rows("SELECT * FROM Account"))
        ' The tree is rebuilt after the delete.
        Assert.Equal({"Food"}, Window.trvAcc.Nodes(1).Nodes.Cast(Of Windows.Forms.TreeNode)().Select(Function(n) n.Text))
    End Sub

    <Fact>
    Public Sub SetCurrencyIsStoredAndShownInReports()
        AddAccount("Salary", "Income")
        AddTransaction(Window.mnuIncome, 1, Date.Today, "10", "")
        Window.mnuSetCurrency.PerformClick()
        Window.cmbCurrency.SelectedItem = "$"
        Assert.Equal({"This will change the currency. Are you sure?", "$ set as default currency."},
                     Answer(AddressOf Window.btnCurrency.PerformClick, "Yes", "OK"))
        ' The choice is stored, not only shown.
        Assert.Equal("$", Common.getCurrency())
        Window.mnuGroup.PerformClick()
        Window.cmbReport.SelectedValue = "Income"
        ' No period button is chosen, yet the default period includes today's entry. The total is
        ' shown as the symbol, a space, then the amount.
        Window.btnReport.PerformClick()
        Assert.Equal("$ 10", Window.lblAccAmt.Text)
    End Sub
End Class
