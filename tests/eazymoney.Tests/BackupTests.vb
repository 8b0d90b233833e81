Imports System.IO
Imports Xunit

''' <summary>
''' Each test starts from two accounts with one income and one expense, and leaves the backup panel
''' open so that it can press btnBackup or btnRestore directly.
''' </summary>
Public Class BackupTests
    Inherits Ui

    ''' <summary>
    ''' The file name is new for each test instance, so tests cannot read one another's backups.
    ''' Nothing here deletes the file.
    ''' </summary>
    Private ReadOnly file As String = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString("N") & ".txt")

    ''' <summary>
    ''' Account ids 1 and 2 come from creation order on the fresh database that Ui makes.
    ''' </summary>
    Public Sub New()
        AddAccount("Salary", "Income")
        ' The account name and the memo below both contain commas, so a backup and restore must
        ' keep them intact for the before/after comparison to hold.
        AddAccount("Food, drinks", "Expense")
        AddTransaction(Window.mnuIncome, 1, #3/5/2026#, "1500.5", "march")
        AddTransaction(Window.mnuExpense, 2, #3/9/2026#, "40", "lunch, coffee")
        Window.mnuBackup.PerformClick()
    End Sub

    ''' <summary>
    ''' Takes a snapshot of all three data tables as row strings, so two snapshots can be compared.
    ''' </summary>
    Private Function Tables() As List(Of String)
        Return Rows("SELECT * FROM Account").Concat(Rows("SELECT * FROM Income")).Concat(Rows("SELECT * FROM Expense")).ToList()
    End Function

    <Fact>
    Public Sub RestoreBringsBackWhatBackupWrote()
        Dim before As List(Of String) = Tables()
        ' The file name answers the save dialog, and OK closes the confirmation.
        Assert.Equal({"Backup generated."}, Answer(AddressOf Window.btnBackup.PerformClick, file, "OK"))
        ' This account is added after the backup, so the restore must remove it. AddAccount leaves
        ' the backup panel, so the next line reopens it.
        AddAccount("Extra", "Income")
        Window.mnuBackup.PerformClick()
        ' The replies answer in order: Yes to the warning, the file name in the open dialog, then
        ' OK.
        Assert.Equal({"This will overwrite the current data. Are you sure?", "Restore Successful."},
                     Answer(AddressOf Window.btnRestore.PerformClick, "Yes", file, "OK"))
        Assert.Equal(before, Tables())
        ' The restored rows must also reach the reports. Income over all periods (rd3) totals
        ' 1500.5.
        Window.mnuGroup.PerformClick()
        Window.cmbReport.SelectedValue = "Income"
        Window.rd3.Checked = True
        Window.btnReport.PerformClick()
        Assert.Equal("Rs 1500.5", Window.lblAccAmt.Text)
    End Sub

    <Fact>
    Public Sub BackupAndClearEmptiesTheTablesAndExits()
        ' Checking this box sends the backup button down the path that backs up, clears the data
        ' and exits.
        Window.chkBck.Checked = True
        Assert.Equal({"This will take the complete backup, clear database and exit application. Are you sure?", "Backup generated.", "Cleared database. Click OK to exit"},
                     Answer(AddressOf Window.btnBackup.PerformClick, "Yes", file, "OK", "OK"))
        Assert.True(Window.IsDisposed)
        Windows.Forms.Application.DoEvents()
        ' DoEvents has run any messages still pending from the closed form before these checks.
        Assert.True(IO.File.Exists(file))
        Assert.Empty(Tables())
    End Sub

    <Fact>
    Public Sub BackupAndClearCancelledAtTheFileKeepsTheData()
        Dim before As List(Of String) = Tables()
        Window.chkBck.Checked = True
        ' Cancel in the save dialog stops the whole operation after the confirmation. No further
        ' message appears and nothing is cleared.
        Assert.Equal({"This will take the complete backup, clear database and exit application. Are you sure?"},
                     Answer(AddressOf Window.btnBackup.PerformClick, "Yes", "Cancel"))
        Assert.False(Window.IsDisposed)
        Assert.Equal(before, Tables())
    End Sub

    <Fact>
    Public Sub RestoreFromAFileThatIsNoBackupChangesNothing()
        Dim before As List(Of String) = Tables()
        ' The file holds Base64 of UTF-16 text shaped like a row, but backup did not produce it,
        ' so restore rejects it at decryption.
        IO.File.WriteAllText(file, Convert.ToBase64String(Text.Encoding.Unicode.GetBytes("Account|9,Other,Income")))
        Assert.Equal({"This will overwrite the current data. Are you sure?", "Error! Data could not be decrypted."},
                     Answer(AddressOf Window.btnRestore.PerformClick, "Yes", file, "OK"))
        Assert.Equal(before, Tables())
    End Sub
End Class
