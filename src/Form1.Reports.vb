' Builds and manages the transaction report shown in lstReport, plus the menu handlers that open
' the report panels. The menu handlers set lsttype and fill cmbReport, and GenReport reads both to
' pick the table, filter by date and fill the list. Each row keeps its record ID and table name in
' two zero-width leading columns. The edit and delete handlers read those two values back from the
' focused row to target the record. Each handler opens its own connection in the shared field cn
' and closes it before returning, so a call to GenReport from the delete handler does not clash
' with the delete's connection.
Imports System.Data.SqlServerCe

Partial Public Class Form1

#Region " Methods "

    ' generates the Account Report
    ' performs error checking
    ' filters transaction list
    ' adds columns to listview (column header, listview item, listview subitems
    ' implements new class to perform sorting
    ' shows context menu for edit or delete
    ' shows balance amount of the selected account 

#Region " Generate - Report "

    ''' <summary>
    ''' Checks the inputs, builds one SELECT from lsttype and whichever of rd1, rd2 or rd3 is
    ''' checked, and rebuilds the list's columns and rows from the reader. It then totals the amount
    ''' column and shows or hides the total labels. Results are sorted by date descending, then
    ''' amount ascending.
    ''' </summary>
    Private Sub GenReport()

        ' In Account mode the combo value is an account ID, so a value below 1 means no account is
        ' selected; Group mode skips this check.
        If lsttype = "Account" Then

            ' check mandatory field
            If Convert.ToInt32(cmbReport.SelectedValue) < 1 Then
                MessageBox.Show("Select Account. (If no account available, Go to 'Setup > Add Account')", "Mandatory Field", MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
                Exit Sub
            End If
        End If

        ' Sum starts at zero and gets each row's third column (the amount) added to it in the read
        ' loop.
        Dim Sum As Double
        Dim cd As SqlCeCommand
        Dim dt As Date
        Dim sdate, ldate As String
        Dim lvwItem As ListViewItem
        Dim totDays As Integer
        Dim i As Integer
        Dim m, y As Integer

        Dim genAccount As String

        If rd2.Checked = True Then
            ' DateDiff counts from the first picker to the second, so an end date one day before
            ' the start gives -1 and the report is refused; equal dates give 0 and pass.
            If DateDiff(DateInterval.Day, dtReport1.Value, dtReport2.Value) <= -1 Then
                MessageBox.Show("Start date cannot be greater than end date.", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
                Exit Sub
            End If
        End If

        lvwItem = New ListViewItem

        dt = Date.Now

        m = dt.Month
        y = dt.Year

        ' Gives the last day of the current month, so a 30-day month yields the range m/1/y to
        ' m/30/y.
        totDays = Date.DaysInMonth(y, m)

        ' get start and end date
        cn = New SqlCeConnection("Data Source= " & ApplicationLocation() & conStr)
        cn.Open()

        If rd1.Checked = True Then
            ' This branch always covers the whole current month and ignores both date pickers.
            sdate = m & "/" & 1 & "/" & y
            ldate = m & "/" & totDays & "/" & y

            If lsttype = "Account" Then
                ' In Account mode, getAccountGroup's result for the account ID serves as the table
                ' name and as the prefix of its columns (_Account_ID, _Date, _Amount), so the same
                ' table is named five times.
                genAccount = "Select * from " & getAccountGroup(Convert.ToInt32(cmbReport.SelectedValue)) & " where " & getAccountGroup(Convert.ToInt32(cmbReport.SelectedValue)) & "_Account_ID=" & Convert.ToInt32(cmbReport.SelectedValue) & " and (" & getAccountGroup(Convert.ToInt32(cmbReport.SelectedValue)) & "_Date between '" & sdate & "' and '" & ldate & "') order by " & getAccountGroup(Convert.ToInt32(cmbReport.SelectedValue)) & "_Date desc, " & getAccountGroup(Convert.ToInt32(cmbReport.SelectedValue)) & "_Amount"
            ElseIf lsttype = "Group" Then
                ' In Group mode the combo value itself is the table name. The join adds
                ' Account_Name after t.*, so the table's own columns keep their positions for the
                ' positional reads below.
                genAccount = "Select t.*, a.Account_Name from " & cmbReport.SelectedValue & " t inner join Account a on t." & cmbReport.SelectedValue & "_Account_ID = a.Account_ID where (t." & cmbReport.SelectedValue & "_Date between '" & sdate & "' and '" & ldate & "') order by " & cmbReport.SelectedValue & "_Date desc, " & cmbReport.SelectedValue & "_Amount"
            End If

        ElseIf rd2.Checked = True Then

            ' Equal start and end dates use an exact match on the date column instead of BETWEEN.
            If dtReport1.Value.Date.ToString = dtReport2.Value.Date.ToString Then

                MessageBox.Show(dtReport1.Value.Date.ToString & "-" & dtReport2.Value.Date.ToString)

                If lsttype = "Account" Then
                    ' The backslash makes the format put a literal slash between the parts instead
                    ' of the culture's date separator.
                    genAccount = "Select * from " & getAccountGroup(Convert.ToInt32(cmbReport.SelectedValue)) & " where " & getAccountGroup(Convert.ToInt32(cmbReport.SelectedValue)) & "_Account_ID=" & Convert.ToInt32(cmbReport.SelectedValue) & " and " & getAccountGroup(Convert.ToInt32(cmbReport.SelectedValue)) & "_Date = '" & Format(dtReport1.Value, "yyyy\/MM\/dd") & "' order by " & getAccountGroup(Convert.ToInt32(cmbReport.SelectedValue)) & "_Date desc, " & getAccountGroup(Convert.ToInt32(cmbReport.SelectedValue)) & "_Amount"
                ElseIf lsttype = "Group" Then
                    genAccount = "Select t.*, a.Account_Name from " & cmbReport.SelectedValue & " t inner join Account a on t." & cmbReport.SelectedValue & "_Account_ID = a.Account_ID where t." & cmbReport.SelectedValue & "_Date= '" & Format(dtReport1.Value, "yyyy\/MM\/dd") & "' order by " & cmbReport.SelectedValue & "_Date desc, " & cmbReport.SelectedValue & "_Amount"
                End If
            Else
                If lsttype = "Account" Then
                    genAccount = "Select * from " & getAccountGroup(Convert.ToInt32(cmbReport.SelectedValue)) & " where " & getAccountGroup(Convert.ToInt32(cmbReport.SelectedValue)) & "_Account_ID=" & Convert.ToInt32(cmbReport.SelectedValue) & " and (" & getAccountGroup(Convert.ToInt32(cmbReport.SelectedValue)) & "_Date between '" & Format(dtReport1.Value, "yyyy\/MM\/dd") & "' and '" & Format(dtReport2.Value, "yyyy\/MM\/dd") & "') order by " & getAccountGroup(Convert.ToInt32(cmbReport.SelectedValue)) & "_Date desc, " & getAccountGroup(Convert.ToInt32(cmbReport.SelectedValue)) & "_Amount"
                ElseIf lsttype = "Group" Then
                    genAccount = "Select t.*, a.Account_Name from " & cmbReport.SelectedValue & " t inner join Account a on t." & cmbReport.SelectedValue & "_Account_ID = a.Account_ID where (t." & cmbReport.SelectedValue & "_Date between '" & Format(dtReport1.Value, "yyyy\/MM\/dd") & "' and '" & Format(dtReport2.Value, "yyyy\/MM\/dd") & "') order by " & cmbReport.SelectedValue & "_Date desc, " & cmbReport.SelectedValue & "_Amount"
                End If
            End If
        ElseIf rd3.Checked = True Then

            If lsttype = "Account" Then
                ' This branch applies no date filter, so every record of the account or group is
                ' returned.
                genAccount = "Select * from " & getAccountGroup(Convert.ToInt32(cmbReport.SelectedValue)) & " where " & getAccountGroup(Convert.ToInt32(cmbReport.SelectedValue)) & "_Account_ID=" & Convert.ToInt32(cmbReport.SelectedValue) & " order by " & getAccountGroup(Convert.ToInt32(cmbReport.SelectedValue)) & "_Date desc, " & getAccountGroup(Convert.ToInt32(cmbReport.SelectedValue)) & "_Amount"
            ElseIf lsttype = "Group" Then
                genAccount = "Select t.*, a.Account_Name from " & cmbReport.SelectedValue & " t inner join Account a on t." & cmbReport.SelectedValue & "_Account_ID = a.Account_ID order by " & cmbReport.SelectedValue & "_Date desc, " & cmbReport.SelectedValue & "_Amount"
            End If

        End If

        cd = New SqlCeCommand(genAccount, cn)

        cd.CommandType = CommandType.Text

        dr = cd.ExecuteReader(CommandBehavior.Default)

        ' Clear drops the columns as well as the items, so the columns are rebuilt on every run
        ' and the ColHeader objects are new each time.
        lstReport.Clear()
        lstReport.FullRowSelect = True

        ' The two zero-width columns hold the record ID and the table name. The edit and delete
        ' handlers read them as SubItems(0) and SubItems(1), so these two must stay first and in
        ' this order.
        lstReport.Columns.Add(New ColHeader("", 0, HorizontalAlignment.Left, True))
        lstReport.Columns.Add(New ColHeader("", 0, HorizontalAlignment.Left, True))
        lstReport.Columns.Add(New ColHeader("Date", 58, HorizontalAlignment.Left, True))

        ' Group mode adds an Account column, so Amount and Memo shift one column right in that
        ' mode.
        If lsttype = "Group" Then
            lstReport.Columns.Add(New ColHeader("Account", 58, HorizontalAlignment.Left, True))
        End If

        lstReport.Columns.Add(New ColHeader("Amount", 58, HorizontalAlignment.Left, True))
        lstReport.Columns.Add(New ColHeader("Memo", 80, HorizontalAlignment.Left, True))
        lstReport.View = View.Details

        i = 0

        Do While dr.Read()
            ' The fixed positions read here assume column 0 is the ID, 1 the date, 2 the amount
            ' and 4 the memo; the update handler also reads column 3 as the account ID.
            Sum = Sum + dr(2)
            lvwItem = New ListViewItem(dr.Item(0).ToString)

            If lsttype = "Group" Then
                lvwItem.SubItems.Add(cmbReport.SelectedValue.ToString) 'account group
            ElseIf lsttype = "Account" Then
                lvwItem.SubItems.Add(getAccountGroup(Convert.ToInt32(cmbReport.SelectedValue)).ToString) 'account group
            End If

            lvwItem.SubItems.Add(FormatDateTime(dr(1).ToString, DateFormat.ShortDate)) 'date

            If lsttype = "Group" Then
                lvwItem.SubItems.Add(dr("Account_Name").ToString)
            End If

            lvwItem.SubItems.Add(dr(2).ToString) 'amount
            lvwItem.SubItems.Add(dr(4).ToString) 'memo
            lstReport.Items.Add(lvwItem)
            lvwItem = Nothing

            i += 1
        Loop
        ' GenReport runs on every report and after every delete. Removing the handler before
        ' adding it keeps a single subscription; with two, one click would toggle the sort
        ' direction twice and leave it unchanged.
        RemoveHandler lstReport.ColumnClick, AddressOf lstReport_ColumnClick
        AddHandler lstReport.ColumnClick, AddressOf lstReport_ColumnClick
        ' i counts the rows read. With no rows, edit and delete are disabled and the total labels
        ' are hidden.
        If i <= 0 Then
            MessageBox.Show("No transaction found.", "Notification", MessageBoxButtons.OK, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1)
            mnuContextUpdate.Enabled = False
            mnuContextDelete.Enabled = False
            lblAccTot.Visible = False
            lblAccAmt.Visible = False
        Else
            mnuContextUpdate.Enabled = True
            mnuContextDelete.Enabled = True
            lblAccAmt.Text = getCurrency() & " " & Sum
            lblAccTot.Visible = True
            lblAccAmt.Visible = True
        End If

        ' The reader is closed before its connection.
        dr.Close()

        cn.Close()

    End Sub

#End Region

#Region " Sort - List View "

    ' on column click of the sort list view item
    ' instantiance the ColHeader class 
    ' pass current and next column
    Private Sub lstReport_ColumnClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs)

        Dim sortcol As ColHeader
        ' The sort direction is kept on the clicked column's ColHeader, so each click on the same
        ' column reverses it, and clicking another column uses that column's own flag.
        sortcol = CType(lstReport.Columns(e.Column), ColHeader)
        sortcol.ascending = Not sortcol.ascending

        Dim sortArray As New ArrayList
        Dim x As Integer

        Dim itemCount As Integer
        itemCount = lstReport.Items.Count

        lstReport.BeginUpdate()

        ' Each item is wrapped together with the clicked column index so the comparer can compare
        ' that column's text.
        For x = 0 To itemCount - 1

            sortArray.Add(New SortWrapper(lstReport.Items(x), e.Column))

        Next

        sortArray.Sort(0, sortArray.Count, New SortWrapper.SortComparer(sortcol.ascending))

        ' The items are removed and re-added in sorted order between BeginUpdate and EndUpdate, so
        ' the list repaints once.
        lstReport.Items.Clear() 'faster than remove

        For x = 0 To itemCount - 1

            lstReport.Items.Add(CType(sortArray(x), SortWrapper).sortItem)

        Next

        lstReport.EndUpdate()

    End Sub

#End Region

#Region " Shortcut Menu - Edit "


    ' handles event of update context menu
    ' query table according radio buttons
    ' loads textbox with selected values
    Private Sub mnuContextUpdate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuContextUpdate.Click

        Dim sql As String

        Try

            cn = New SqlCeConnection("Data Source= " & ApplicationLocation() & conStr)

            cn.Open()
            Dim i As Integer
            i = 0
            ' The hidden columns give the table name and record ID. With no focused item,
            ' FocusedItem is Nothing, and the exception that follows is caught below as "No record
            ' selected."
            sql = "SELECT * from " & lstReport.FocusedItem.SubItems(1).Text & " where " & lstReport.FocusedItem.SubItems(1).Text & "_ID=" & lstReport.FocusedItem.SubItems(0).Text

            cmd = New SqlCeCommand(sql, cn)

            cmd.CommandType = CommandType.Text

            dr = cmd.ExecuteReader(CommandBehavior.Default)

            While (dr.Read)

                pnlInput.Visible = False

                gettransaccount(cmbTrans, lstReport.FocusedItem.SubItems(1).Text)

                ' transtype and transid are form-level state that the transaction panel's Update
                ' button works from.
                transtype = lstReport.FocusedItem.SubItems(1).Text
                lblTrans.Text = "Update " & lstReport.FocusedItem.SubItems(1).Text
                btnTrans.Text = "Update"
                transid = lstReport.FocusedItem.SubItems(0).Text
                ' The controls are filled by column position, matching the layout GenReport relies
                ' on: date, amount, account ID, memo.
                dtTrans.Value = dr(1)
                txtTransAmt.Text = dr(2)
                cmbTrans.SelectedValue = dr(3)
                txtTransMemo.Text = dr(4)

                ShowPanel(pnlTrans)

            End While

            dr.Close()

            cmd.Dispose()

            cn.Close()

        Catch ex As Exception

            ' Any failure, not only a missing selection, ends here with this same message.
            MessageBox.Show("No record selected.", "Notification", MessageBoxButtons.OK, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1)

            cn.Close()

        End Try

    End Sub

#End Region

#Region " Shortcut Menu - Delete "

    ' handles menu delet event
    ' query table for delete

    Private Sub mnuContextDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuContextDelete.Click

        Dim sql As String

        Try
            Dim conf As DialogResult
            ' Button2 makes No the default, so pressing Enter does not delete.
            conf = MessageBox.Show("Delete selected transaction. Are you sure?", "Confirm Delete", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2)

            Select Case conf
                Case DialogResult.Yes

                    cn = New SqlCeConnection("Data Source= " & ApplicationLocation() & conStr)

                    cn.Open()

                    ' The delete targets the focused row's table and ID, taken from the same
                    ' hidden columns the update handler reads.
                    sql = "delete from " & lstReport.FocusedItem.SubItems(1).Text & " where " & lstReport.FocusedItem.SubItems(1).Text & "_ID=" & lstReport.FocusedItem.SubItems(0).Text

                    cmd = New SqlCeCommand(sql, cn)

                    cmd.CommandType = CommandType.Text

                    cmd.ExecuteNonQuery()

                    MessageBox.Show("Transaction deleted.", "Success", MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)

                    cmd.Dispose()

                    ' The connection is closed before GenReport opens its own in cn. If the last
                    ' row was deleted, the refresh shows "No transaction found." and disables edit
                    ' and delete.
                    cn.Close()

                    GenReport()

            End Select

        Catch ex As Exception

            MessageBox.Show("No record selected.", "Notification", MessageBoxButtons.OK, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1)

            cn.Close()

        End Try
    End Sub

#End Region

#Region " Show Panel - Report "

    ' handles events of groupwise and accountwise menu items
    ' show panel for report options and fill the combo box that GenReport reads
    Private Sub mnuGroup_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuGroup.Click
        ShowPanel(pnlReport)
        lblReport.Text = "Groupwise Report"
        ' lsttype must be set before btnReport is clicked. GenReport branches on it and treats
        ' cmbReport's value as a table name in this mode, but as an account ID in Account mode.
        lsttype = "Group"
        getgroup(cmbReport)
    End Sub

    Private Sub mnuAccount_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuAccount.Click
        ShowPanel(pnlReport)
        lblReport.Text = "Accountwise Report"
        lsttype = "Account"
        getallaccount(cmbReport)
    End Sub

    Private Sub btnReport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnReport.Click
        GenReport()
    End Sub

    ' the two date pickers are used only while "Between Dates" is checked
    Private Sub rd2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rd2.CheckedChanged
        ' Only rd2 reads the pickers, so they are enabled only while it is checked.
        dtReport1.Enabled = rd2.Checked
        dtReport2.Enabled = rd2.Checked
    End Sub

#End Region

#Region " Show Panel - My Report "

    ' handles event of monthly menu item
    ' show panel for report options
    ' fill month and year combo boxes
    Private Sub mnuMonthly_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuMonthly.Click

        ShowPanel(pnlmyReport)
        lblmyReport.Text = "Monthly Report"
        ' transtype is the same form-level field the update handler sets to a table name, so
        ' opening this panel overwrites it.
        transtype = "Month"

        ' The month combo is re-enabled here because the Yearly handler disables it.
        cmbMonth.Enabled = True

        wbReport.Visible = False

        fillMonthCombo(cmbMonth)
        fillYearCombo(cmbYear, 0)

    End Sub

    ' handles event of yearly menu item
    ' show panel for report options
    ' fill month and year combo boxes
    Private Sub mnuYearly_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuYearly.Click

        ShowPanel(pnlmyReport)
        lblmyReport.Text = "Yearly Report"
        transtype = "Year"

        wbReport.Visible = False
        fillMonthCombo(cmbMonth)
        fillYearCombo(cmbYear, 0)

        ' The month combo is disabled for the yearly report.
        cmbMonth.Enabled = False


    End Sub

#End Region

#End Region

End Class
