Imports System.Data.SqlTypes
Imports System.Data.SqlServerCe
Imports System.Text

Partial Public Class Form1

    ''' <summary>
    ''' Replaces every row of Account, Income and Expense with rows read from an encrypted backup
    ''' text file. The steps run in a fixed order: confirm, pick a file, read it whole, decrypt it,
    ''' then delete and reinsert inside one transaction on the form's cn. A failure on any row
    ''' therefore rolls back the deletes as well, and the old data stays.
    ''' </summary>
    Private Sub btnRestore_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRestore.Click

        Dim oPath As String
        Dim plaintext As String
        Dim myReader As System.IO.StreamReader

        ' Button2 makes No the default, so pressing Enter does not overwrite anything. Only Yes
        ' goes on; No falls through to the empty case at the end.
        Dim result As DialogResult = MessageBox.Show("This will overwrite the current data. Are you sure?", "Confirm Restore", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2)

        Select Case result
            Case Windows.Forms.DialogResult.Yes

                ' Show an OpenFileDialog to obtain the backup file.
                ' Set initial directory, file filter, and default filter index.
                Dim fDialog As New OpenFileDialog()
                fDialog.InitialDirectory = "c:\"
                fDialog.Filter = "Text files (*.txt)|*.txt"
                fDialog.FilterIndex = 2

                ' Show dialog and obtain selected file 
                If fDialog.ShowDialog() = Windows.Forms.DialogResult.OK Then
                    oPath = fDialog.FileName

                    'read and decrypt file
                    '----------------------------------------------------------------
                    myReader = New System.IO.StreamReader(oPath)
                    Dim otherStringBuilder As New System.Text.StringBuilder

                    Try
                        ' If reading throws, ReadToEnd's text is never appended, so the builder
                        ' stays empty. The message shows, but the handler still goes on to decrypt
                        ' that empty text.
                        otherStringBuilder.Append(myReader.ReadToEnd())
                    Catch ex As Exception
                        MessageBox.Show("Error reading file.")
                    Finally
                        myReader.Close()
                    End Try

                    ' If DecryptData throws for this key and text, its message shows and plaintext
                    ' is never assigned.
                    Dim pass As String = "PLACEHOLDER_BACKUP_KEY"
                    Dim myDecryptor As New Simple3Des(pass)

                    Try
                        plaintext = myDecryptor.DecryptData(otherStringBuilder.ToString)
                    Catch ex As Exception
                        MessageBox.Show("Error! Data could not be decrypted.")
                    End Try

                    'restore from backup
                    '---------------------------------------------------------
                    If plaintext <> "" Then
                        ' The test above is false both for an empty result and for plaintext that
                        ' was never assigned, because VB compares Nothing equal to "". In either
                        ' case the database is left untouched.
                        lblRstBkStat.Visible = True
                        lblRstBkStat.Text = "Restoring..."
                        ' DoEvents lets the label paint before the synchronous work below blocks
                        ' the UI thread.
                        Application.DoEvents()

                        'set up progressbar
                        pgBackup.Visible = True
                        ' The bar starts at 20, and each guarded step adds Minimum (20) while
                        ' Value is below 100. Traced through: 40 after opening, 60 after beginning
                        ' the transaction, 80 after the deletes, 100 after the inserts. The second
                        ' guard after the inserts then finds 100 and does nothing.
                        pgBackup.Minimum = 20
                        pgBackup.Maximum = 100
                        pgBackup.Value = pgBackup.Minimum

                        If pgBackup.Value < pgBackup.Maximum Then
                            pgBackup.Value += pgBackup.Minimum
                        End If

                        ' open db connection
                        '---------------------------------------------------------------
                        cn = New SqlCeConnection("Data Source= " & Common.ApplicationLocation() & conStr)
                        ' cn is a form-level field, replaced here by a new connection to the
                        ' database under the application folder. The Finally at the end closes it
                        ' whatever happens.
                        cn.Open()

                        If pgBackup.Value < pgBackup.Maximum Then
                            pgBackup.Value += pgBackup.Minimum
                        End If

                        'create a transaction
                        Dim myTrans As SqlCeTransaction = cn.BeginTransaction()
                        cmd.Transaction = myTrans

                        ' Everything from here to Commit runs in the one transaction, so the
                        ' Catches below undo the deletes too.
                        Try
                            ' delete all the data in the tables
                            '---------------------------------------------------------------
                            Dim strCommand As String = "DELETE FROM Account"

                            ' Each command is built with cn and myTrans, so it joins the open
                            ' transaction. The three deletes empty the tables before any backup
                            ' row goes in, so rows from the file never meet old rows.
                            cmd = New SqlCeCommand(strCommand, cn, myTrans)
                            cmd.CommandType = CommandType.Text
                            cmd.ExecuteNonQuery()
                            strCommand = ""

                            strCommand = "DELETE FROM Income"

                            cmd = New SqlCeCommand(strCommand, cn, myTrans)
                            cmd.CommandType = CommandType.Text
                            cmd.ExecuteNonQuery()
                            strCommand = ""

                            strCommand = "DELETE FROM Expense"

                            cmd = New SqlCeCommand(strCommand, cn, myTrans)
                            cmd.CommandType = CommandType.Text
                            cmd.ExecuteNonQuery()

                            If pgBackup.Value < pgBackup.Maximum Then
                                pgBackup.Value += pgBackup.Minimum
                            End If

                            'insert rows from backup file
                            '----------------------------------------------------
                            Using sr As System.IO.StringReader = New System.IO.StringReader(plaintext)
                                Dim line As String
                                Dim fields() As String
                                Dim values() As String
                                Do
                                    line = sr.ReadLine
                                    ' VB treats "" as equal to Nothing, so a blank line is skipped
                                    ' here. The loop still goes on, because its own test uses
                                    ' IsNot and stops only at the end of the text.
                                    If (line <> Nothing) Then
                                        values = Split(line, "|")
                                        ' Only values(1) is used, so any text after a second "|"
                                        ' is dropped. A line with no "|" has no values(1); the
                                        ' IndexOutOfRangeException reaches the outer Catch and
                                        ' rolls back with no message.
                                        fields = Split(values(1), ",")

                                        ' A table name other than these three matches none of the
                                        ' Ifs, and its line is skipped silently.
                                        If values(0) = "Account" Then
                                            strCommand = "insert into Account (Account_ID, Account_Name, Account_Type) values (@ID, @Name, @Type)"

                                            cmd = New SqlCeCommand(strCommand, cn, myTrans)
                                            cmd.CommandText = strCommand

                                            Try
                                                ' Any parse or insert error shows its message, then
                                                ' Throw passes it on to the outer Catch so the whole
                                                ' restore rolls back. Finally disposes the command
                                                ' either way. The invariant culture makes the file's
                                                ' numbers parse the same on any machine locale.
                                                cmd.Parameters.AddWithValue("@ID", Integer.Parse(fields(0), System.Globalization.NumberStyles.Integer, System.Globalization.CultureInfo.InvariantCulture))
                                                ' Name is every field between the first and the
                                                ' last, rejoined with commas, so names may contain
                                                ' commas while the ID must come first and the type
                                                ' last. The example above gives Name "Bills, misc"
                                                ' and Type "Expense". A line with a single field
                                                ' gives a count of -1, and Join throws.
                                                cmd.Parameters.AddWithValue("@Name", String.Join(",", fields, 1, fields.Length - 2))
                                                cmd.Parameters.AddWithValue("@Type", fields(fields.Length - 1))
                                                cmd.ExecuteNonQuery()
                                            Catch ex As Exception
                                                MessageBox.Show(ex.Message)
                                                Throw
                                            Finally
                                                cmd.Dispose()
                                            End Try
                                        End If

                                        If values(0) = "Income" Then
                                            strCommand = "insert into Income (Income_ID, Income_Date, Income_Amount, Income_Account_ID, Income_Memo) values (@ID, @Date, @Amount, @AccountID, @Memo)"

                                            cmd = New SqlCeCommand(strCommand, cn, myTrans)
                                            cmd.CommandText = strCommand

                                            Try
                                                cmd.Parameters.AddWithValue("@ID", Integer.Parse(fields(0), System.Globalization.NumberStyles.Integer, System.Globalization.CultureInfo.InvariantCulture))
                                                ' The date goes in as the file's text, and
                                                ' converting it to the column's type is left to the
                                                ' database.
                                                cmd.Parameters.AddWithValue("@Date", fields(1))
                                                ' NumberStyles.Float accepts a sign, a decimal point
                                                ' and an exponent but no thousands separator, which
                                                ' the comma split could not carry anyway. For
                                                ' example, "12.50" gives 12.50.
                                                cmd.Parameters.AddWithValue("@Amount", Decimal.Parse(fields(2), System.Globalization.NumberStyles.Float, System.Globalization.CultureInfo.InvariantCulture))
                                                cmd.Parameters.AddWithValue("@AccountID", Integer.Parse(fields(3), System.Globalization.NumberStyles.Integer, System.Globalization.CultureInfo.InvariantCulture))
                                                ' Memo is field 4 through the last, rejoined, so
                                                ' memos may hold commas: fields 7, D, 12.50, 3,
                                                ' "rent", " part" give Memo "rent, part". With
                                                ' exactly four fields the count is 0 and Memo is
                                                ' empty. With fewer than four, an index lookup above
                                                ' throws first.
                                                cmd.Parameters.AddWithValue("@Memo", String.Join(",", fields, 4, fields.Length - 4))
                                                cmd.ExecuteNonQuery()
                                            Catch ex As Exception
                                                MessageBox.Show(ex.Message)
                                                Throw
                                            Finally
                                                cmd.Dispose()
                                            End Try
                                        End If

                                        ' Expense lines use the same layout and parsing as Income
                                        ' lines, only into the Expense columns.
                                        If values(0) = "Expense" Then
                                            strCommand = "insert into Expense (Expense_ID, Expense_Date, Expense_Amount, Expense_Account_ID, Expense_Memo) values (@ID, @Date, @Amount, @AccountID, @Memo)"

                                            cmd = New SqlCeCommand(strCommand, cn, myTrans)
                                            cmd.CommandText = strCommand

                                            Try
                                                cmd.Parameters.AddWithValue("@ID", Integer.Parse(fields(0), System.Globalization.NumberStyles.Integer, System.Globalization.CultureInfo.InvariantCulture))
                                                cmd.Parameters.AddWithValue("@Date", fields(1))
                                                cmd.Parameters.AddWithValue("@Amount", Decimal.Parse(fields(2), System.Globalization.NumberStyles.Float, System.Globalization.CultureInfo.InvariantCulture))
                                                cmd.Parameters.AddWithValue("@AccountID", Integer.Parse(fields(3), System.Globalization.NumberStyles.Integer, System.Globalization.CultureInfo.InvariantCulture))
                                                cmd.Parameters.AddWithValue("@Memo", String.Join(",", fields, 4, fields.Length - 4))
                                                cmd.ExecuteNonQuery()
                                            Catch ex As Exception
                                                MessageBox.Show(ex.Message)
                                                Throw
                                            Finally
                                                cmd.Dispose()
                                            End Try
                                        End If

                                        strCommand = ""

                                    End If
                                Loop While line IsNot Nothing

                                sr.Close()
                                'End of Using block will close the Reader and free any resources.

                                If pgBackup.Value < pgBackup.Maximum Then
                                    pgBackup.Value += pgBackup.Minimum
                                End If

                                If pgBackup.Value < pgBackup.Maximum Then
                                    pgBackup.Value += pgBackup.Minimum
                                End If

                                ' Value is set to Maximum whatever the guarded steps reached, then
                                ' the bar and label are hidden.
                                pgBackup.Value = pgBackup.Maximum
                                pgBackup.Visible = False
                                lblRstBkStat.Visible = False

                                ' This message appears before Commit below, so the transaction
                                ' stays open until the user dismisses it.
                                MessageBox.Show("Restore Successful.", "Success", MessageBoxButtons.OK, _
                                    MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)

                            End Using

                            'end transaction
                            myTrans.Commit()
                        Catch ex As OutOfMemoryException
                            ' Alert the user that sufficient memory is not available.
                            MessageBox.Show("There is no enough memory to complete this process. Close any other open application and retry.", "Error", _
                                MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
                            ' This handler must stay ahead of the general Catch, because VB takes
                            ' the first Catch whose type matches.
                            myTrans.Rollback()
                        Catch ex As Exception
                            ' Any other exception rolls back with no message of its own. Errors in
                            ' the row inserts have already shown theirs before being rethrown.
                            myTrans.Rollback()
                        Finally
                            ' The connection closes after a commit and after a rollback alike.
                            cn.Close()
                        End Try
                    End If
                End If
            Case Windows.Forms.DialogResult.No
        End Select

    End Sub

    ''' <summary>
    ''' Resets the transaction panel for a new income entry. It sets the date to today, loads the
    ''' accounts for "Income", clears the amount, and sets the form fields transtype and transid to
    ''' "Income" and 0.
    ''' </summary>
    Private Sub btnIncome_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnIncome.Click
        ShowPanel(pnlTrans)

        pnlInput.Visible = False

        dtTrans.Value = DateTime.Today
        gettransaccount(cmbTrans, "Income")
        lblTrans.Text = "Add Income"
        txtTransAmt.Text = ""
        btnTrans.Text = "Submit"
        transtype = "Income"
        transid = 0
    End Sub

    ''' <summary>
    ''' Mirrors btnIncome_Click with "Expense" in place of "Income"; the two differ only in that
    ''' string and the label.
    ''' </summary>
    Private Sub btnExpense_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExpense.Click
        ShowPanel(pnlTrans)

        pnlInput.Visible = False

        dtTrans.Value = DateTime.Today
        gettransaccount(cmbTrans, "Expense")
        lblTrans.Text = "Add Expense"
        txtTransAmt.Text = ""
        btnTrans.Text = "Submit"
        transtype = "Expense"
        transid = 0
    End Sub

    Private Sub mnuAbout_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuAbout.Click
        ShowPanel(pnlAbout)
    End Sub

    Private Sub mnuExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuExit.Click
        ' Button2 makes No the default, so Enter does not quit; Application.Exit runs only on Yes.
        Dim result As DialogResult = MessageBox.Show("Do you really want to quit?", "Exit eazyMoney", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2)

        Select Case result
            Case Windows.Forms.DialogResult.Yes
                Application.Exit()
            Case Windows.Forms.DialogResult.No
        End Select
    End Sub

End Class
