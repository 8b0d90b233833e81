Imports System.Reflection
Imports Xunit

''' <summary>
''' The fixture puts entries on both sides of each boundary: the last day of March against the first
''' of April, March against February, and the year asked for against the prior December.
''' </summary>
Public Class MyReportTests
    Inherits Ui

    Public Sub New()
        AddAccount("Salary", "Income")
        AddAccount("Bonus", "Income")
        AddAccount("Food", "Expense")
        AddAccount("Rent", "Expense")
        AddTransaction(Window.mnuIncome, 1, #3/5/2026#, "1000", "")
        AddTransaction(Window.mnuIncome, 1, #3/31/2026#, "500", "")
        AddTransaction(Window.mnuIncome, 2, #4/1/2026#, "200", "")
        AddTransaction(Window.mnuIncome, 2, #12/31/2025#, "77", "")
        AddTransaction(Window.mnuExpense, 3, #3/1/2026#, "40", "")
        AddTransaction(Window.mnuExpense, 4, #2/28/2026#, "300", "")
    End Sub

    ' GO, then the HTML that GenRep builds for the same choice (Mono's WebBrowser shows nothing).
    Private Function Report(ByVal menu As Windows.Forms.MenuItem, ByVal month As String) As String
        menu.PerformClick()
        Window.cmbMonth.SelectedItem = month
        Window.cmbYear.SelectedItem = 2026
        Window.btnmyReport.PerformClick()
        ' For the yearly report the month argument is passed empty.
        Return CStr(GetType(Form1).GetMethod("GenRep", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(Window, {If(menu Is Window.mnuMonthly, month, ""), "2026"}))
    End Function

    <Fact>
    Public Sub MonthlyReportSumsEachAccountOfThatMonth()
        ' March alone gives Salary 1000 + 500 = 1500 and Food 40, so savings are 1500 − 40 = 1460.
        ' Bonus (April and the prior December) and Rent (February) are left out.
        Dim html As String = Report(Window.mnuMonthly, "MAR")
        Assert.Contains("<td>Salary</td><td align='right'>1500</td>", html)
        Assert.Contains("<td>Food</td><td align='right'>40</td>", html)
        Assert.DoesNotContain("Bonus", html)
        Assert.DoesNotContain("Rent", html)
        Assert.Contains("Total Income: Rs 1500", html)
        Assert.Contains("Total Expense: Rs 40", html)
        Assert.Contains("This Month savings</td><td align='right'>Rs 1460", html)
    End Sub

    <Fact>
    Public Sub YearlyReportSumsEachAccountOfThatYear()
        ' The month is ignored here. Income is 1500 + 200 = 1700, because the 77 falls in the
        ' prior year. Expense is 40 + 300 = 340, and savings are 1360.
        Dim html As String = Report(Window.mnuYearly, "MAR")
        Assert.Contains("<td>Bonus</td><td align='right'>200</td>", html)
        Assert.Contains("<td>Rent</td><td align='right'>300</td>", html)
        Assert.Contains("Total Income: Rs 1700", html)
        Assert.Contains("Total Expense: Rs 340", html)
        Assert.Contains("This Year savings</td><td align='right'>Rs 1360", html)
    End Sub
End Class
