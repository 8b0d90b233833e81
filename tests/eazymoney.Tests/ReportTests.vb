Imports System.Reflection
Imports System.Windows.Forms
Imports Xunit

''' <summary>
''' The list reports are checked by group and by account, over the three period buttons.
''' </summary>
Public Class ReportTests
    Inherits Ui

    ''' <summary>
    ''' Dates are relative to the day the tests run, so period filters that depend on today keep
    ''' matching.
    ''' </summary>
    Private ReadOnly today As Date = Date.Today
    Private ReadOnly earlier As Date = Date.Today.AddMonths(-3)

    Public Sub New()
        AddAccount("Salary", "Income")
        AddAccount("Bonus", "Income")
        AddAccount("Food", "Expense")
        AddTransaction(Window.mnuIncome, 1, today, "100", "a")
        AddTransaction(Window.mnuIncome, 2, earlier, "20", "b")
        AddTransaction(Window.mnuIncome, 1, earlier.AddDays(5), "3", "c")
        AddTransaction(Window.mnuExpense, 3, today, "7", "d")
    End Sub

    ''' <summary>
    ''' Formats a date the way the list shows it, using the current culture's short date.
    ''' </summary>
    Private Function Shown(ByVal day As Date) As String
        Return FormatDateTime(day, DateFormat.ShortDate)
    End Function

    Private Sub Go(ByVal period As RadioButton)
        period.Checked = True
        Window.btnReport.PerformClick()
    End Sub

    <Fact>
    Public Sub GroupwiseListsTheGroupsRowsForEachPeriod()
        Window.mnuGroup.PerformClick()
        Window.cmbReport.SelectedValue = "Income"
        ' rd1 keeps only today's rows. Food's expense is excluded because the group is Income.
        Go(Window.rd1)
        Assert.Equal({Shown(today) & "|Salary|100|a"}, Listed())
        Assert.Equal("Rs 100", Window.lblAccAmt.Text)

        ' rd2 uses the two pickers as a range. The range spans ten days from the earlier date, so
        ' it holds b and c but not today's row.
        Window.dtReport1.Value = earlier
        Window.dtReport2.Value = earlier.AddDays(10)
        Go(Window.rd2)
        Assert.True(Window.dtReport1.Enabled)
        ' Rows come newest first, and the total is 3 + 20 = 23.
        Assert.Equal({Shown(earlier.AddDays(5)) & "|Salary|3|c", Shown(earlier) & "|Bonus|20|b"}, Listed())
        Assert.Equal("Rs 23", Window.lblAccAmt.Text)

        ' All periods: 100 + 20 + 3 = 123.
        Go(Window.rd3)
        Assert.Equal(3, Listed().Count)
        Assert.Equal("Rs 123", Window.lblAccAmt.Text)
    End Sub

    <Fact>
    Public Sub AccountwiseListsOnlyThatAccountsRows()
        Window.mnuAccount.PerformClick()
        Window.cmbReport.SelectedValue = 1
        Go(Window.rd3)
        ' An account report has no account column, so each row has three fields. Today's 100 plus
        ' 3 gives 103.
        Assert.Equal({Shown(today) & "|100|a", Shown(earlier.AddDays(5)) & "|3|c"}, Listed())
        Assert.Equal("Rs 103", Window.lblAccAmt.Text)
    End Sub

    <Fact>
    Public Sub ClickingAColumnTwiceReversesTheOrder()
        Window.mnuGroup.PerformClick()
        Window.cmbReport.SelectedValue = "Income"
        Go(Window.rd3)
        ' OnColumnClick raises ColumnClick just as a header click would. Column 5 is the memo,
        ' because Listed skips the first two sub-items.
        Dim click As MethodInfo = GetType(ListView).GetMethod("OnColumnClick", BindingFlags.NonPublic Or BindingFlags.Instance)
        click.Invoke(Window.lstReport, {New ColumnClickEventArgs(5)})
        ' The list starts in a, c, b order. The first click gives c, b, a and the second gives a,
        ' b, c.
        Assert.Equal({"c", "b", "a"}, Listed().Select(Function(r) r.Split("|"c)(3)))
        click.Invoke(Window.lstReport, {New ColumnClickEventArgs(5)})
        Assert.Equal({"a", "b", "c"}, Listed().Select(Function(r) r.Split("|"c)(3)))
    End Sub

    <Fact>
    Public Sub UpdateAndDeleteFromTheReportChangeTheTable()
        Window.mnuAccount.PerformClick()
        Window.cmbReport.SelectedValue = 3
        Go(Window.rd3)
        ' The context menu acts on the focused row.
        Window.lstReport.Items(0).Focused = True
        Window.mnuContextUpdate.PerformClick()
        Assert.True(Window.pnlTrans.Visible)
        Assert.Equal("7", Window.txtTransAmt.Text)
        Window.txtTransAmt.Text = "70"
        Assert.Equal({"Transaction saved."}, Answer(AddressOf Window.btnTrans.PerformClick, "OK"))
        ' Only the amount changed. The row keeps id 1, today's date, account 3 and memo d.
        Assert.Equal({"1|" & today.ToString("yyyy-MM-dd") & "|70|3|d"}, Rows("SELECT * FROM Expense"))
        Assert.Equal({Shown(today) & "|70|d"}, Listed())

        Window.lstReport.Items(0).Focused = True
        ' After the delete, the report reloads empty, which produces the third message.
        Assert.Equal({"Delete selected transaction. Are you sure?", "Transaction deleted.", "No transaction found."},
                     Answer(AddressOf Window.mnuContextDelete.PerformClick, "Yes", "OK", "OK"))
        Assert.Empty(Rows("SELECT * FROM Expense"))
    End Sub
End Class
