' Runs the account and transaction screens: it seeds default data at load, adds, renames, lists
' and deletes accounts, and saves income or expense amounts typed on an on-screen keypad. Each
' handler that touches the database opens a new SqlCeConnection from ApplicationLocation() and
' conStr into the shared cn field, and reuses the shared cmd and dr fields. An account's type is
' stored as the text 'Income' or 'Expense'. That same text names the transaction table and its
' column prefix, which links FillTree, btnDelAcc_Click and btnTrans_Click. The menu handlers set
' the shared transtype and transid, which btnTrans_Click reads to choose between an insert and an
' update.
Partial Public Class Form1

    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The connection stays open through both the currency seeding and the account-type
        ' seeding, and is closed just before the main panel is shown.
        cn = New SqlServerCe.SqlCeConnection("Data Source= " & ApplicationLocation() & conStr)
        cn.Open()

        ' When getCurrency returns "NA", a 'Rs' row is inserted into Defaultcurrency and
        ' getCurrency is called again to set the combo; otherwise the stored value is selected
        ' directly.
        If getCurrency() = "NA" Then
            Dim sql1 As String = "insert into Defaultcurrency (Currency) values ('Rs')"
            cmd = New SqlServerCe.SqlCeCommand(sql1, cn)
            cmd.CommandText = sql1
            Try
                cmd.ExecuteNonQuery()
                cmbCurrency.SelectedItem = getCurrency()
            Catch ex As Exception
                MessageBox.Show(ex.Message)
            Finally
                cmd.Dispose()
            End Try
        Else
            cmbCurrency.SelectedItem = getCurrency()
        End If

        Dim sqlString As String = "SELECT * FROM AccountType"
        cmd = New SqlServerCe.SqlCeCommand(sqlString, cn)
        cmd.CommandType = CommandType.Text
        ' Only whether AccountType has any row matters here. The reader is closed at once, and
        ' both group rows are seeded only when the table is empty, so later loads leave it
        ' untouched.
        dr = cmd.ExecuteReader(CommandBehavior.Default)

        If dr.Read Then
            dr.Close()
        Else
            dr.Close()
            Dim sql As String = "insert into AccountType (AccName) values ('Income')"
            cmd = New SqlServerCe.SqlCeCommand(sql, cn)
            cmd.CommandText = sql
            ' The two inserts have separate Try blocks, so if the 'Income' insert fails the error
            ' is shown and 'Expense' is still attempted.
            Try
                cmd.ExecuteNonQuery()
            Catch ex As Exception
                MessageBox.Show(ex.Message)
            Finally
                cmd.Dispose()
            End Try
            sql = ""
            sql = "insert into AccountType (AccName) values ('Expense')"
            cmd = New SqlServerCe.SqlCeCommand(sql, cn)
            cmd.CommandText = sql
            Try
                cmd.ExecuteNonQuery()
            Catch ex As Exception
                MessageBox.Show(ex.Message)
            Finally
                cmd.Dispose()
            End Try
        End If
        cn.Close()
        ShowPanel(pnlMain)
    End Sub

    Private Sub mnuAddAcc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuAddAcc.Click
        ShowPanel(pnlAccount)
        ' getgroup fills cmbAccType, whose SelectedValue btnAddAcc_Click stores as the new
        ' account's type text.
        getgroup(cmbAccType)
    End Sub

    Private Sub btnAddAcc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAddAcc.Click

        ' Trim runs before the comparison, so a name made only of spaces counts as empty.
        If Trim(txtAccountName.Text) = "" Then
            MessageBox.Show("Enter Account Name.", "Mandatory Field", MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
            Exit Sub
        End If

        cn = New SqlServerCe.SqlCeConnection("Data Source= " & ApplicationLocation() & conStr)
        cn.Open()
        Dim sqloption As String
        ' This exact-name lookup keeps Account_Name unique at insert time. sqlsafe is applied to
        ' the text before it goes into the quoted literal.
        sqloption = "SELECT * FROM Account where Account_Name='" & sqlsafe(txtAccountName.Text) & "'"

        cmd = New SqlServerCe.SqlCeCommand(sqloption, cn)
        cmd.CommandType = CommandType.Text
        dr = cmd.ExecuteReader(CommandBehavior.Default)
        If dr.Read Then
            MessageBox.Show("Account Name already exists.", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
            txtAccountName.Text = ""
            dr.Close()
            cn.Close()
            Exit Sub
        Else
            dr.Close()
            cmd.Dispose()
        End If
        Dim sql As String
        ' The new Account_ID comes from getMaxAccount and the type is stored as quoted text. An
        ' account typed 'Income' therefore appears under the Income node in FillTree, and
        ' btnDelAcc_Click checks the Income table for it.
        sql = "INSERT INTO Account (Account_ID, Account_Name, Account_Type) values (" & getMaxAccount() & ",'" & sqlsafe(txtAccountName.Text) & "','" & cmbAccType.SelectedValue & "')"

        cmd = New SqlServerCe.SqlCeCommand(sql, cn)
        cmd.CommandText = sql
        ' The Finally closes cn even when the Catch exits, so the success message and the clearing
        ' of the box run only after a successful insert.
        Try
            cmd.ExecuteNonQuery()
        Catch ex As Exception
            MessageBox.Show("Error in creating account " & ex.Message)
            Exit Sub
        Finally
            sql = ""
            sqloption = ""
            cn.Close()
        End Try
        MessageBox.Show("Account created.", "Success", MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)
        txtAccountName.Text = ""

    End Sub

    Private Sub mnuModAcc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuModAcc.Click
        ShowPanel(pnlModAccount)
        ' The edit panel stays hidden until cmbModAcc_SelectedIndexChanged finds an account with a
        ' positive ID.
        getallaccount(cmbModAcc)
        pnlModAcc.Visible = False
        txtModAcc.Text = ""
    End Sub

    Private Sub cmbModAcc_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbModAcc.SelectedIndexChanged
        pnlModAcc.Visible = False
        txtModAcc.Text = ""
        ' While the shared loading flag is set, the handler stops after hiding and clearing the
        ' edit panel.
        If loading Then
            Exit Sub
        End If

        ' With no selection, SelectedValue is Nothing and Convert.ToInt32 returns 0, so no lookup
        ' runs; an ID of 0 or below is skipped the same way.
        If Convert.ToInt32(cmbModAcc.SelectedValue) <= 0 Then
            Exit Sub
        End If

        Try
            cn = New SqlServerCe.SqlCeConnection("Data Source= " & ApplicationLocation() & conStr)
            cn.Open()
            Dim sqloption As String
            sqloption = "SELECT Account_Name FROM Account Where Account_ID=" & cmbModAcc.SelectedValue
            cmd = New SqlServerCe.SqlCeCommand(sqloption, cn)
            cmd.CommandType = CommandType.Text
            dr = cmd.ExecuteReader()
            ' If no row matches, dr.Item(0) throws and the Catch shows the message, so the edit
            ' panel stays hidden.
            dr.Read()
            txtModAcc.Text = dr.Item(0)
            dr.Close()
            cn.Close()
            pnlModAcc.Visible = True
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            cmd.Dispose()
        End Try
    End Sub

    Private Sub btnModAcc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnModAcc.Click

        If Trim(txtModAcc.Text) = "" Then
            MessageBox.Show("Enter Account name.", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
            getallaccount(cmbModAcc)
            Exit Sub
        End If
        cn = New SqlServerCe.SqlCeConnection("Data Source= " & ApplicationLocation() & conStr)
        cn.Open()
        Dim sqlcheck As String
        ' Any row with the entered name stops the update, including the account being edited, so
        ' the new name must differ from every stored name.
        sqlcheck = "SELECT Account_Name FROM Account where Account_Name='" & sqlsafe(txtModAcc.Text) & "'"
        cmd = New SqlServerCe.SqlCeCommand(sqlcheck, cn)
        cmd.CommandType = CommandType.Text
        dr = cmd.ExecuteReader(CommandBehavior.Default)
        If dr.Read Then
            MessageBox.Show("Another account with this name already exists.", "Re Enter Account", MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
            dr.Close()
            cn.Close()
            getallaccount(cmbModAcc)
            Exit Sub
        Else
            dr.Close()
        End If
        Dim sql As String
        ' The row is chosen by cmbModAcc.SelectedValue, the same ID that
        ' cmbModAcc_SelectedIndexChanged used to fill txtModAcc.
        sql = "update Account set Account_Name ='" & sqlsafe(txtModAcc.Text) & "' where Account_ID=" & cmbModAcc.SelectedValue
        cmd = New SqlServerCe.SqlCeCommand(sql, cn)
        cmd.CommandText = sql
        Try
            cmd.ExecuteNonQuery()
        Catch ex As Exception
            MessageBox.Show(ex.Message)
            cn.Close()
            Exit Sub
        Finally
            cmd.Dispose()
        End Try
        MessageBox.Show("Account Updated.", "Success", MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)
        pnlModAcc.Visible = False
        cn.Close()
        ' Reloading cmbModAcc makes the new name appear in the list.
        getallaccount(cmbModAcc)

    End Sub

    Private Sub FillTree()
        Dim Groupnode As TreeNode
        Dim AccountNode As TreeNode

        ' BeginUpdate and EndUpdate bracket the rebuild so the tree is redrawn once, with check
        ' boxes that btnDelAcc_Click reads.
        trvAcc.BeginUpdate()
        trvAcc.Nodes.Clear()
        trvAcc.CheckBoxes = True
        cn = New SqlServerCe.SqlCeConnection("Data Source= " & ApplicationLocation() & conStr)
        cn.Open()
        Groupnode = New TreeNode("Income")
        trvAcc.Nodes.Add(Groupnode)
        Dim sqloption As String
        sqloption = "SELECT Account_Name FROM Account where Account_Type='Income' order by Account_Name"
        cmd = New SqlServerCe.SqlCeCommand(sqloption, cn)
        cmd.CommandType = CommandType.Text
        Try
            dr = cmd.ExecuteReader(CommandBehavior.Default)
            Do While dr.Read
                AccountNode = New TreeNode(dr.Item("Account_Name").ToString)
                ' Nodes(0) is the Income group because the tree was just cleared and Income was
                ' added first. Nodes(1) further down relies on Expense being added second.
                trvAcc.Nodes(0).Nodes.Add(AccountNode)
            Loop
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        Finally
            dr.Close()
            cmd.Dispose()
        End Try
        Groupnode = New TreeNode("Expense")
        trvAcc.Nodes.Add(Groupnode)

        sqloption = "SELECT Account_Name FROM Account where Account_Type='Expense' order by Account_Name"
        cmd = New SqlServerCe.SqlCeCommand(sqloption, cn)
        cmd.CommandType = CommandType.Text
        Try
            dr = cmd.ExecuteReader(CommandBehavior.Default)
            Do While dr.Read
                AccountNode = New TreeNode(dr.Item("Account_Name").ToString)
                trvAcc.Nodes(1).Nodes.Add(AccountNode)
            Loop
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        Finally
            dr.Close()
            cmd.Dispose()
        End Try
        trvAcc.EndUpdate()
        cn.Close()
    End Sub

    Private Sub mnuViewAcc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuViewAcc.Click
        ShowPanel(pnlViewAccount)
        FillTree()
    End Sub

    ''' <summary>
    ''' Deletes each checked account that has no rows in its transaction table, then rebuilds the
    ''' tree.
    ''' </summary>
    Private Sub btnDelAcc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelAcc.Click
        Dim node As TreeNode
        Dim i As Integer
        Dim resp As Integer
        Dim checkCount As Integer
        Dim selString As String
        Dim delListLength As Integer
        Dim delList As String
        Dim delListArray() As String
        Dim accountID As Integer
        Dim tableName As String
        Dim delFail As Boolean

        checkCount = 0
        selString = ""

        ' Checked group nodes and checked account nodes are both collected. Since checkCount
        ' counts both, a checked group on its own still reaches the confirmation.
        For i = 0 To trvAcc.Nodes.Count - 1
            If trvAcc.Nodes.Item(i).Checked Then
                checkCount = checkCount + 1
                selString = selString & trvAcc.Nodes.Item(i).Text & "|"
            End If
            For Each node In trvAcc.Nodes.Item(i).Nodes
                If node.Checked Then
                    selString = selString & node.Text & "|"
                    checkCount = checkCount + 1
                End If
            Next
        Next

        If checkCount > 0 Then
            ' Button2 (No) is the default, so pressing Enter does not confirm the delete.
            resp = MessageBox.Show("This will delete the selected Account. Are you sure?", "Confirm Delete", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2)
            If resp = vbYes Then

                ' A "|" follows every collected name (names cannot hold one), so the last character
                ' is dropped before splitting. For example, "Income|Salary|" becomes "Income" and "Salary".
                delListLength = Len(selString)
                delList = Microsoft.VisualBasic.Left(selString, delListLength - 1)
                delListArray = Split(delList, "|")

                For Each accName As String In delListArray
                    ' Group names are refused one by one, so checking a group deletes only the
                    ' accounts checked individually under it.
                    If accName = "Income" Or accName = "Expense" Then
                        MessageBox.Show("Group cannot be deleted.", "Warning", MessageBoxButtons.OK, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button1)
                    Else
                        cn = New SqlServerCe.SqlCeConnection("Data Source= " & ApplicationLocation() & conStr)
                        cn.Open()
                        Dim sqlQuery As String
                        sqlQuery = "SELECT * FROM Account Where Account_Name=@accName"
                        cmd = New SqlServerCe.SqlCeCommand(sqlQuery, cn)
                        cmd.CommandType = CommandType.Text
                        cmd.Parameters.AddWithValue("@accName", accName)
                        Try
                            dr = cmd.ExecuteReader()
                            dr.Read()
                            ' Column 0 is taken as the account ID and column 2 as the type text,
                            ' which relies on the column order of the Account table.
                            accountID = dr.Item(0)
                            tableName = dr.Item(2)
                        Catch ex As Exception
                            MessageBox.Show(ex.Message)
                        Finally
                            dr.Close()
                            cmd.Dispose()
                        End Try
                        sqlQuery = ""
                        ' The type text names both the table and its column prefix. For an Expense
                        ' account with ID 7, the query is SELECT * FROM Expense Where
                        ' Expense_Account_ID=7.
                        sqlQuery = "SELECT * FROM " & tableName & " Where " & tableName & "_Account_ID=" & accountID
                        cmd = New SqlServerCe.SqlCeCommand(sqlQuery, cn)
                        cmd.CommandType = CommandType.Text
                        Try
                            dr = cmd.ExecuteReader()
                            ' Any transaction row blocks the delete with a warning. delFail
                            ' becomes True only when the table has no rows, and that True is what
                            ' lets the delete below run.
                            If dr.Read = True Then
                                MessageBox.Show("Delete all transactions first!", accName & " account not empty!", MessageBoxButtons.OK, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button1)
                                Exit Try
                            Else
                                delFail = True
                            End If
                        Catch ex As Exception
                            MessageBox.Show(ex.Message)
                        Finally
                            dr.Close()
                            cmd.Dispose()
                        End Try

                        If delFail Then
                            sqlQuery = ""
                            sqlQuery = "DELETE FROM Account Where Account_Name=@accName"
                            cmd = New SqlServerCe.SqlCeCommand(sqlQuery, cn)
                            cmd.CommandType = CommandType.Text
                            cmd.Parameters.AddWithValue("@accName", accName)
                            Try
                                cmd.ExecuteNonQuery()
                                MessageBox.Show("Account " & accName & " deleted.", "Success", MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)
                            Catch ex As Exception
                                MessageBox.Show(ex.Message)
                            Finally
                                dr.Close()
                                cmd.Dispose()
                            End Try
                            ' Resetting to False makes the next name in the list start unset; an
                            ' account that was blocked also leaves it False.
                            delFail = False
                        End If
                        ' A fresh connection is opened and closed for each name in the list.
                        cn.Close()
                    End If

                Next
            End If
        Else
            MessageBox.Show("Select any Account.", "Warning", MessageBoxButtons.OK, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button1)
        End If
        cn.Close()
        ' The tree is rebuilt whether or not anything was deleted, which also clears all check
        ' marks.
        FillTree()
    End Sub

    Private Sub mnuIncome_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuIncome.Click
        ShowPanel(pnlTrans)
        pnlInput.Visible = False
        dtTrans.Value = Date.Today
        ' Income and Expense entry share pnlTrans. The account list is filtered by the group text,
        ' transtype names the table btnTrans_Click writes to, and transid 0 makes it insert a new
        ' row.
        gettransaccount(cmbTrans, "Income")
        lblTrans.Text = "Add Income"
        txtTransAmt.Text = ""
        btnTrans.Text = "Submit"
        transtype = "Income"
        transid = 0
    End Sub

    Private Sub mnuExpense_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuExpense.Click
        ShowPanel(pnlTrans)
        pnlInput.Visible = False
        dtTrans.Value = Date.Today
        ' Same setup as mnuIncome_Click, with Expense as both the account group and the table.
        gettransaccount(cmbTrans, "Expense")
        lblTrans.Text = "Add Expense"
        txtTransAmt.Text = ""
        btnTrans.Text = "Submit"
        transtype = "Expense"
        transid = 0
    End Sub

    Private Sub txtTransAmt_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtTransAmt.GotFocus
        pnlInput.Visible = True
    End Sub

    Private Sub btn1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn1.Click
        ' Each digit button appends one character, 0 to 9, to the end of the amount text.
        txtTransAmt.Text = txtTransAmt.Text & "1"
    End Sub

    Private Sub btn2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn2.Click
        txtTransAmt.Text = txtTransAmt.Text & "2"
    End Sub

    Private Sub btn3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn3.Click
        txtTransAmt.Text = txtTransAmt.Text & "3"
    End Sub

    Private Sub btn4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn4.Click
        txtTransAmt.Text = txtTransAmt.Text & "4"
    End Sub

    Private Sub btn5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn5.Click
        txtTransAmt.Text = txtTransAmt.Text & "5"
    End Sub

    Private Sub btn6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn6.Click
        txtTransAmt.Text = txtTransAmt.Text & "6"
    End Sub

    Private Sub btn7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn7.Click
        txtTransAmt.Text = txtTransAmt.Text & "7"
    End Sub

    Private Sub btn8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn8.Click
        txtTransAmt.Text = txtTransAmt.Text & "8"
    End Sub

    Private Sub btn9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn9.Click
        txtTransAmt.Text = txtTransAmt.Text & "9"
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        pnlInput.Visible = False
    End Sub

    Private Sub btn0_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn0.Click
        txtTransAmt.Text = txtTransAmt.Text & "0"
    End Sub

    Private Sub btnC_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnC.Click
        Dim strAmt As String
        Dim lenAmt As Integer
        ' Removes the last character: "125" becomes "12", "5" becomes empty, and an empty box is
        ' left unchanged.
        strAmt = txtTransAmt.Text
        If strAmt = "" Then
            Exit Sub
        Else
            lenAmt = Len(strAmt)
            If lenAmt > 1 Then
                txtTransAmt.Text = Microsoft.VisualBasic.Left(strAmt, lenAmt - 1)
            Else
                txtTransAmt.Text = ""
            End If
        End If
    End Sub

    ''' <summary>
    ''' Stores the entry of pnlTrans in the transtype table: a new row numbered by getMaxTrans when
    ''' transid is 0, otherwise an update of row transid, after which the report is regenerated.
    ''' </summary>
    Private Sub btnTrans_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTrans.Click
        If Trim(txtTransAmt.Text) = "" Then
            MessageBox.Show("Enter Amount.", "Mandatory Field", MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
            Exit Sub
        End If
        ' With no selection, Convert.ToInt32 returns 0, so an account ID of at least 1 is
        ' required.
        If Convert.ToInt32(cmbTrans.SelectedValue) < 1 Then
            MessageBox.Show("Select Account. (If no account available, Go to 'Setup > Add Account')", "Mandatory Field", MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
            Exit Sub
        End If

        Dim sql As String
        If transid = 0 Then
            ' Table and column names come from transtype, while the values go in as parameters.
            ' With "Income", the insert targets the Income table with columns Income_ID,
            ' Income_Date, Income_Amount, Income_Account_ID and Income_Memo.
            sql = "insert into " & transtype & " (" & transtype & "_ID, " & transtype & "_Date, " & transtype & "_Amount, " & transtype & "_Account_ID, " & transtype & "_Memo) values (@ID, @Date, @Amount, @AccountID, @Memo)"
        Else
            sql = "update " & transtype & " set " & transtype & "_Date=@Date, " & transtype & "_Amount=@Amount, " & transtype & "_Account_ID=@AccountID, " & transtype & "_Memo=@Memo where " & transtype & "_ID=@ID"
        End If
        cn = New SqlServerCe.SqlCeConnection("Data Source= " & ApplicationLocation() & conStr)
        cn.Open()
        cmd = New SqlServerCe.SqlCeCommand(sql, cn)
        cmd.CommandText = sql
        Try
            ' A new row takes its ID from getMaxTrans for the same table. An edit keeps transid,
            ' so the where clause matches the existing row.
            cmd.Parameters.AddWithValue("@ID", If(transid = 0, getMaxTrans(transtype), transid))
            ' Only the date part is stored, so the time of day is dropped.
            cmd.Parameters.AddWithValue("@Date", dtTrans.Value.Date)
            ' CDec runs inside the Try, so text that does not parse, or exceeds the Decimal range,
            ' is reported as a save error and nothing is written.
            cmd.Parameters.AddWithValue("@Amount", CDec(txtTransAmt.Text))
            cmd.Parameters.AddWithValue("@AccountID", cmbTrans.SelectedValue)
            cmd.Parameters.AddWithValue("@Memo", txtTransMemo.Text)
            cmd.ExecuteNonQuery()
        Catch ex As Exception
            MessageBox.Show("Error in saving transaction " & ex.Message)
            Exit Sub
        Finally
            ' The Finally also runs on the error path, so cn is closed before the Exit Sub takes
            ' effect.
            cmd.Dispose()
            cn.Close()
        End Try
        MessageBox.Show("Transaction saved.", "Success", MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)
        ' Only an edit of an existing row switches to pnlReport and regenerates the report; after
        ' a new entry the form stays on pnlTrans with the fields as entered.
        If transid <> 0 Then
            ShowPanel(pnlReport)
            GenReport()
        End If
    End Sub


End Class
