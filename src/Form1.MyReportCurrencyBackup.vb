Imports System
Imports System.Data
Imports System.Math
Imports System.IO
Imports System.Drawing.Printing
Imports System.ComponentModel.Design
Imports System.Data.SqlServerCe
Imports System.IO.Ports

Partial Public Class Form1


    ''' <summary>
    ''' Builds the whole report page as one HTML string and hands it to wbReport. The header cell's
    ''' title and the body come from GenRep, chosen by transtype. For a value other than "Month" or
    ''' "Year", neither a title nor a body is appended.
    ''' </summary>
    Private Sub btnmyReport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnmyReport.Click
        ' The browser stays hidden while the report is built. GenRep makes it visible again once
        ' its table is finished.
        wbReport.Visible = False
        Dim rep As String = "<html><body topmargin='0' leftmargin='0'>" + _
                             "<table border='1' cellpadding='2' cellspacing='0' style='border-collapse: collapse' bordercolor='#6F4FAA' width='100%'>" + _
                             "<tr><td bgcolor='#6F4FAA' align='center'><font color='#FFFFFF'><b>"

        ' transtype is the same form field the transaction handlers set to "Income" or "Expense".
        ' Here it is read as the report period, and GenRep also prints it in the summary labels.
        If transtype = "Month" Then
            rep &= "Monthly report for " & cmbMonth.SelectedItem & ", " & cmbYear.SelectedItem & "</b></font></td></tr><tr><td>"
            ' The month goes in as the combo's text. It must match one of GenRep's three-letter
            ' uppercase cases, such as "FEB", to get a date range.
            rep &= GenRep(cmbMonth.SelectedItem, cmbYear.SelectedItem)
            rep &= "</td></tr></table></body></html>"
        ElseIf transtype = "Year" Then
            rep &= "Yearly report for " & cmbYear.SelectedItem & "</b></font></td></tr><tr><td>"
            ' An empty month string makes GenRep cover the whole calendar year.
            rep &= GenRep("", cmbYear.SelectedItem)
            rep &= "</td></tr></table></body></html>"
        End If

        wbReport.DocumentText = rep
    End Sub

    ''' <summary>
    ''' Returns an inner HTML table in four parts: Income rows, Expense rows, the two totals and a
    ''' summary. Each account's amount comes from getIncomeBalance or getExpenseBalance over the
    ''' range dtStart to dtEnd. It shares cn, cmd and dr with the rest of the form and drives pgBar
    ''' as it goes. No return type is declared, so the result is typed as Object.
    ''' </summary>
    Private Function GenRep(ByVal mth As String, ByVal yr As String)
        Dim dtStart As String
        Dim dtEnd As String

        pgBar.Visible = True
        lblPrRep.Visible = True
        ' Lets the progress bar and label paint before the queries block the UI thread.
        Application.DoEvents()

        ' Minimum doubles as the step size. Starting at 20, each guarded step adds 20: 40, 60, 80,
        ' then 100. At the fifth step 100 < 100 is false, so Value never exceeds Maximum.
        pgBar.Minimum = 20
        pgBar.Maximum = 100
        pgBar.Value = pgBar.Minimum

        If pgBar.Value < pgBar.Maximum Then
            pgBar.Value += pgBar.Minimum
        End If

        ' Ranges are built as month/day/year strings and handed to the balance functions. Each
        ' case fixes the last day of its month.
        If mth <> "" Then
            Select Case mth
                Case "JAN"
                    dtStart = "1/1/" & yr
                    dtEnd = "1/31/" & yr

                Case "FEB"
                    dtStart = "2/1/" & yr
                    ' yr must be numeric for CInt. A leap year ends February on day 29, any other
                    ' year on day 28.
                    If Date.IsLeapYear(CInt(yr)) Then
                        dtEnd = "2/29/" & yr
                    Else
                        dtEnd = "2/28/" & yr
                    End If

                Case "MAR"
                    dtStart = "3/1/" & yr
                    dtEnd = "3/31/" & yr

                Case "APR"
                    dtStart = "4/1/" & yr
                    dtEnd = "4/30/" & yr

                Case "MAY"
                    dtStart = "5/1/" & yr
                    dtEnd = "5/31/" & yr

                Case "JUN"
                    dtStart = "6/1/" & yr
                    dtEnd = "6/30/" & yr

                Case "JUL"
                    dtStart = "7/1/" & yr
                    dtEnd = "7/31/" & yr

                Case "AUG"
                    dtStart = "8/1/" & yr
                    dtEnd = "8/31/" & yr

                Case "SEP"
                    dtStart = "9/1/" & yr
                    dtEnd = "9/30/" & yr

                Case "OCT"
                    dtStart = "10/1/" & yr
                    dtEnd = "10/31/" & yr

                Case "NOV"
                    dtStart = "11/1/" & yr
                    dtEnd = "11/30/" & yr

                Case "DEC"
                    dtStart = "12/1/" & yr
                    dtEnd = "12/31/" & yr

                Case Else

            End Select
        Else
            ' With no month, the range runs from the first of January to the 31st of December of
            ' yr.
            dtStart = "1/1/" & yr
            dtEnd = "12/31/" & yr
        End If


        If pgBar.Value < pgBar.Maximum Then
            pgBar.Value += pgBar.Minimum
        End If

        Dim query As String
        Dim clrBg As String
        cn = New SqlCeConnection("Data Source= " + ApplicationLocation() + conStr)
        cn.Open()

        ' bgRow advances only when a row is actually written, and it carries over into the Expense
        ' section, so the striping alternates across both sections. It starts at 1, so the first
        ' row is white.
        Dim bgRow As Integer = 1
        Dim report As String = "<table border='0' cellpadding='0' cellspacing='1' width=100%>" _
                                & "<tr bgcolor='#D9CEE3'><td width='70%'><font size='1'><b>Income</b></font></td>" _
                                & "<td width='30%'><font size='1'><b>Amount</b></font></td></tr>"

        ' totalCr sums only the income balances that were written as rows. crBalance holds the
        ' current account's amount.
        Dim totalCr As Double = 0
        Dim crBalance As Double = 0

        query = "Select * from Account where Account_Type='Income' order by Account_Name"
        cmd = New SqlCeCommand(query, cn)
        cmd.CommandType = CommandType.Text

        Try
            dr = cmd.ExecuteReader(CommandBehavior.Default)
            While dr.Read()

                'report generator
                If bgRow Mod 2 = 0 Then
                    clrBg = "#EDE7F1"
                Else
                    clrBg = "#FFFFFF"
                End If

                ' An account whose balance in the range is zero is left out of the table and does
                ' not advance the stripe counter.
                crBalance = getIncomeBalance(dr.Item("Account_Id"), dtStart, dtEnd)
                If crBalance <> 0 Then

                    ' The account name and the raw Double go straight into the HTML, with no
                    ' currency sign on individual rows.
                    report &= "<tr bgcolor='" & clrBg & "'><td>" & dr.Item("Account_Name") & _
                    "</td><td align='right'>" & crBalance & "</td></tr>"

                    'calculating total credit
                    totalCr += crBalance
                    crBalance = 0
                    bgRow += 1
                End If

            End While
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        Finally
            ' The reader is closed even if a balance call throws. In that case the report
            ' continues with the rows added so far.
            dr.Close()
            cmd.Dispose()
        End Try

        ' getCurrency is queried again for each total shown. The total uses the Double's default
        ' string form.
        report &= "<tr><td width='100%' colspan='2' align='right'><font color='#006600'><b>" _
            & "Total Income: " & getCurrency() & " " & totalCr & "</b></font></td></tr>"

        report &= "<tr><td width='100%' colspan='2'><hr noshade size=1></td></tr>"

        If pgBar.Value < pgBar.Maximum Then
            pgBar.Value += pgBar.Minimum
        End If

        ' The Expense section repeats the Income pattern: the same header layout, the zero filter
        ' and the shared stripe counter.
        report &= "<tr bgcolor='#D9CEE3'><td width='70%'><font size='1'><b>Expense</b></font></td>" _
        & "<td width='30%'><font size='1'><b>Amount</b></font></td></tr>"

        Dim dbBalance As Double = 0
        Dim totalDb As Double = 0

        query = "Select * from Account where Account_Type='Expense' order by Account_Name"
        cmd = New SqlCeCommand(query, cn)
        cmd.CommandType = CommandType.Text

        Try
            dr = cmd.ExecuteReader(CommandBehavior.Default)
            While dr.Read()
                If bgRow Mod 2 = 0 Then
                    clrBg = "#EDE7F1"
                Else
                    clrBg = "#FFFFFF"
                End If

                ' getExpenseBalance gets the same account ID and date strings as the income call.
                dbBalance = getExpenseBalance(dr.Item("Account_Id"), dtStart, dtEnd)
                If dbBalance <> 0 Then

                    'report generator
                    report &= "<tr bgcolor='" & clrBg & "'><td>" & dr.Item("Account_Name") & _
                    "</td><td align='right'>" & dbBalance & "</td></tr>"

                    'calculating total debit
                    totalDb += dbBalance
                    dbBalance = 0
                    bgRow += 1

                End If
            End While
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        Finally
            dr.Close()
            cmd.Dispose()
        End Try

        report &= "<tr><td width='100%' colspan='2' align='right'><font color='#006600'><b>" _
            & "Total Expense: " & getCurrency() & " " & totalDb & "</b></font></td></tr>"

        report &= "<tr><td width='100%' colspan='2'><hr noshade size=1></td></tr>"

        If pgBar.Value < pgBar.Maximum Then
            pgBar.Value += pgBar.Minimum
        End If

        'summary
        report &= "<tr><td width='100%' colspan='2'><b>" + transtype + " summary</b></td></tr>"
        ' The summary repeats both totals with the currency prefix. For "Month" the labels read
        ' "Month summary" and "This Month savings".
        report &= "<tr><td>Income</td><td align='right'>" & getCurrency() & " " & totalCr & "</td></tr>"
        report &= "<tr><td>Expense</td><td align='right'>" & getCurrency() & " " & totalDb & "</td></tr>"
        ' Savings is income minus expense. For example, 500 income and 320 expense gives 180, and
        ' the figure goes negative when expense is larger.
        report &= "<tr><td>This " + transtype + " savings</td><td align='right'>" & getCurrency() & " " & (totalCr - totalDb) & "</td></tr></table>"

        'end of report

        cn.Close()

        If pgBar.Value < pgBar.Maximum Then
            pgBar.Value += pgBar.Minimum
        End If

        ' The bar is forced to full before being hidden, whatever the step count reached.
        pgBar.Value = pgBar.Maximum
        pgBar.Visible = False
        lblPrRep.Visible = False
        wbReport.Visible = True
        ' Assigning to the function name sets the return value. Execution continues to the end of
        ' the function.
        GenRep = report

        wbReport.Visible = True
    End Function

    Private Sub mnuSetCurrency_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSetCurrency.Click
        ShowPanel(pnlCurrency)
    End Sub

    Private Sub btnCurrency_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCurrency.Click
        ' The default button is No, so pressing Enter leaves the currency unchanged. Only Yes
        ' reaches setCurrency.
        Dim msg As DialogResult = MessageBox.Show("This will change the currency. Are you sure?", "Change Currency", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2)
        Select Case msg
            Case Windows.Forms.DialogResult.Yes
                setCurrency(cmbCurrency.SelectedItem)
        End Select
    End Sub

    Private Sub mnuBackup_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuBackup.Click
        ShowPanel(pnlBackup)
    End Sub

    ''' <summary>
    ''' Writes Account, Expense and Income rows to a user-chosen text file through Simple3Des, and
    ''' can then clear those tables and exit. With chkBck checked, Yes sets both flags and No sets
    ''' neither, so nothing happens. Unchecked, a backup is made without asking and nothing is
    ''' cleared.
    ''' </summary>
    Private Sub btnBackup_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBackup.Click
        Dim generateBackup As Integer = 0
        Dim clearDatabase As Integer = 0

        If chkBck.Checked = True Then
            Dim msg As DialogResult = MessageBox.Show("This will take the complete backup, clear database and exit application. Are you sure?", "Backup and exit", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2)
            Select Case msg
                Case Windows.Forms.DialogResult.Yes
                    generateBackup = 1
                    clearDatabase = 1
            End Select
        Else
            generateBackup = 1
        End If

        If generateBackup = 1 Then
            ' The file name and filter are preset, but the user can pick any path in the dialog.
            SaveFileDialog1.FileName = "eazymoney.txt"
            SaveFileDialog1.Filter = "Text files (*.txt)|*.txt"
            SaveFileDialog1.InitialDirectory = "c:\"

            Dim result As DialogResult = SaveFileDialog1.ShowDialog()

            If result = DialogResult.OK Then

                Dim compiledData As New System.Text.StringBuilder()

                'read data from database and compile
                Dim query As String
                cn = New SqlCeConnection("Data Source= " + ApplicationLocation() + conStr)
                cn.Open()

                lblRstBkStat.Visible = True
                lblRstBkStat.Text = "Creating Backup..."
                Application.DoEvents()

                pgBackup.Visible = True
                pgBackup.Minimum = 20
                pgBackup.Maximum = 100
                ' The same 20-step scheme as GenRep applies: 40 before Account, 60, 80, and 100
                ' after Income.
                pgBackup.Value = pgBackup.Minimum

                If pgBackup.Value < pgBackup.Maximum Then
                    pgBackup.Value += pgBackup.Minimum
                End If

                query = "SELECT * from Account"
                cmd = New SqlCeCommand(query, cn)
                cmd.CommandType = CommandType.Text

                dr = cmd.ExecuteReader(CommandBehavior.Default)
                While dr.Read()
                    ' Each Account line is the prefix "Account|" followed by the first three
                    ' columns joined by commas. Expense and Income lines below carry five columns
                    ' the same way.
                    compiledData.Append("Account|" & dr.Item(0) & "," & dr.Item(1) & "," & dr.Item(2) & vbNewLine)
                End While
                dr.Close()
                cmd.Dispose()
                GC.Collect()

                If pgBackup.Value < pgBackup.Maximum Then
                    pgBackup.Value += pgBackup.Minimum
                End If

                query = "SELECT * from Expense"
                cmd = New SqlCeCommand(query, cn)
                cmd.CommandType = CommandType.Text

                dr = cmd.ExecuteReader(CommandBehavior.Default)
                While dr.Read()
                    compiledData.Append("Expense|" & dr.Item(0) & "," & dr.Item(1) & "," & dr.Item(2) & "," & dr.Item(3) & "," & dr.Item(4) & vbNewLine)
                End While
                dr.Close()
                cmd.Dispose()
                GC.Collect()

                If pgBackup.Value < pgBackup.Maximum Then
                    pgBackup.Value += pgBackup.Minimum
                End If

                query = "SELECT * from Income"
                cmd = New SqlCeCommand(query, cn)
                cmd.CommandType = CommandType.Text

                dr = cmd.ExecuteReader(CommandBehavior.Default)
                While dr.Read()
                    compiledData.Append("Income|" & dr.Item(0) & "," & dr.Item(1) & "," & dr.Item(2) & "," & dr.Item(3) & "," & dr.Item(4) & vbNewLine)
                End While
                dr.Close()
                cmd.Dispose()
                GC.Collect()

                cn.Close()

                If pgBackup.Value < pgBackup.Maximum Then
                    pgBackup.Value += pgBackup.Minimum
                End If

                'write data to file
                Dim appKey As String = "PLACEHOLDER_BACKUP_KEY"
                ' The compiled text is passed whole to EncryptData. Only its string result is
                ' written, as a single line.
                Dim myEncryptor As New Simple3Des(appKey)
                Dim encData As String = myEncryptor.EncryptData(compiledData.ToString)

                ' StreamWriter with only a path overwrites any existing file at the chosen
                ' location.
                Dim outFile As New StreamWriter(SaveFileDialog1.FileName)
                Try
                    outFile.WriteLine(encData)
                    outFile.Close()
                Catch ex As Exception
                    MessageBox.Show(ex.Message)
                    ' Leaving here on a write failure also skips the clearing step. Tables are
                    ' therefore cleared only after the file has been written.
                    Exit Sub
                Finally
                    outFile.Close()
                End Try

                If pgBackup.Value < pgBackup.Maximum Then
                    pgBackup.Value += pgBackup.Minimum
                End If

                pgBackup.Value = pgBackup.Maximum
                pgBackup.Visible = False
                lblRstBkStat.Visible = False
                MessageBox.Show("Backup generated.", "Success", MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)


            Else
                ' Cancelling the save dialog cancels the clear as well, so data is never deleted
                ' without a backup attempt.
                clearDatabase = 0
            End If
        End If

        ' Deletes run in the order Account, Expense, Income. Each failure closes the connection
        ' and stops, leaving the later tables untouched. AccountType and Defaultcurrency are not
        ' touched, so Form1_Load does not reseed them on the next start.
        If clearDatabase = 1 Then
            'delete
            cn = New SqlCeConnection("Data Source= " + ApplicationLocation() + conStr)
            cn.Open()

            Dim query As String
            query = "DELETE FROM Account"

            cmd = New SqlCeCommand(query, cn)
            cmd.CommandType = CommandType.Text
            Try
                cmd.ExecuteNonQuery()
            Catch ex As Exception
                MessageBox.Show(ex.Message)
                cn.Close()
                Exit Sub
            Finally
                query = ""
                cmd.Dispose()
            End Try

            query = "DELETE FROM Expense"

            cmd = New SqlCeCommand(query, cn)
            cmd.CommandType = CommandType.Text
            Try
                cmd.ExecuteNonQuery()
            Catch ex As Exception
                MessageBox.Show(ex.Message)
                cn.Close()
                Exit Sub
            Finally
                query = ""
                cmd.Dispose()
            End Try

            query = "DELETE FROM Income"

            cmd = New SqlCeCommand(query, cn)
            cmd.CommandType = CommandType.Text
            Try
                cmd.ExecuteNonQuery()
            Catch ex As Exception
                MessageBox.Show(ex.Message)
                cn.Close()
                Exit Sub
            Finally
                query = ""
                cmd.Dispose()
            End Try

            cn.Close()
            MessageBox.Show("Cleared database. Click OK to exit", "Exit eazyMoney", MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)
            ' The application exits only after all three deletes succeed and the message is
            ' acknowledged.
            Application.Exit()
        End If

    End Sub

End Class
