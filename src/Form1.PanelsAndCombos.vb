' Switches which of the form's panels is visible and fills combo boxes with accounts, account
' types, years and months. Each database filler opens a SQL Server Compact connection built from
' ApplicationLocation() and conStr. It fills a DataTable through a data adapter, binds that table
' to the combo and closes the connection in Finally. The fillers reuse the shared cn, cmd, da and
' dt fields, so each call replaces what the previous call left in them. All fillers raise the
' shared loading flag while they work and lower it afterwards.
Imports System.Data.SqlServerCe
Imports System.Data
Imports System.Drawing
Imports System.Drawing.Printing
Partial Public Class Form1

#Region "Show Panel Method"
    ' Show and Hide Panels.
    Private Sub ShowPanel(ByVal PanelToShow As Panel)
        ' Every listed panel is hidden first, so the passed panel ends up as the only visible one
        ' among them.
        pnlAbout.Visible = False
        pnlAccount.Visible = False
        pnlModAccount.Visible = False
        pnlViewAccount.Visible = False
        pnlTrans.Visible = False
        pnlReport.Visible = False
        pnlmyReport.Visible = False
        pnlCurrency.Visible = False
        pnlBackup.Visible = False
        pnlMain.Visible = False
        PanelToShow.Visible = True
        ' The shown panel's name is kept in the shared strpanelname field.
        strpanelname = PanelToShow.Name
    End Sub
#End Region


#Region "Load Combo with Data"
    Private Sub getallaccount(ByVal ComboToFill As ComboBox)
        loading = True
        Try
            cn = New SqlCeConnection("Data Source=" & ApplicationLocation() & conStr)
            cn.Open()
            Dim sql As String = "SELECT Account_ID, Account_Name FROM Account order by Account_Name"
            cmd = New SqlCeCommand(sql, cn)
            cmd.CommandText = sql
            da = New SqlCeDataAdapter(cmd)
            dt = New DataTable("bTable")
            da.Fill(dt)
            ' The combo is hidden while it is rebound and shown again only after DisplayMember and
            ' ValueMember are set, so it reappears showing account names with Account_ID as each
            ' item's value.
            ComboToFill.Visible = False
            ComboToFill.DataSource = dt
            ComboToFill.DisplayMember = "Account_Name"
            ComboToFill.ValueMember = "Account_ID"
            ComboToFill.Visible = True
        Catch ex As SqlCeException
            MsgBox("Error in getallaccount " + ex.Message)
        Catch ex As Exception
            MsgBox("Error in getallaccount " + ex.Message)
        Finally
            ' Finally also runs after an error has been shown. The bound table stays usable
            ' because Fill has already copied the rows into dt.
            cmd.Dispose()
            cn.Close()
        End Try
        ' This sits after the Try block, so loading is reset even when the load failed.
        loading = False
    End Sub
    Private Sub getgroup(ByVal ComboToFill As ComboBox)
        loading = True
        Try
            cn = New SqlCeConnection("Data Source=" & ApplicationLocation() & conStr)
            cn.Open()
            Dim sql As String = "SELECT AccName FROM AccountType"
            cmd = New SqlCeCommand(sql, cn)
            cmd.CommandText = sql
            da = New SqlCeDataAdapter(cmd)
            dt = New DataTable("bTable")
            da.Fill(dt)
            ComboToFill.Visible = False
            ComboToFill.DataSource = dt
            ComboToFill.DisplayMember = "AccName"
            ' Both members are AccName, so SelectedValue is the type name itself, the kind of
            ' string gettransaccount takes as grp.
            ComboToFill.ValueMember = "AccName"
            ComboToFill.Visible = True
        Catch ex As SqlCeException
            MsgBox("Error in getgroup " + ex.Message)
        Catch ex As Exception
            MsgBox("Error in getgroup " + ex.Message)
        Finally
            cmd.Dispose()
            cn.Close()
        End Try
        loading = False
    End Sub
    Private Sub gettransaccount(ByVal ComboToFill As ComboBox, ByVal grp As String)
        loading = True
        Try
            cn = New SqlCeConnection("Data Source=" & ApplicationLocation() & conStr)
            cn.Open()
            Dim sql As String = "SELECT Account_ID, Account_Name FROM Account where Account_type=@grp order by Account_Name"
            cmd = New SqlCeCommand(sql, cn)
            cmd.CommandText = sql
            ' If(grp, "") turns Nothing into an empty string, so the parameter always has a value;
            ' only accounts whose Account_type equals grp are listed.
            cmd.Parameters.AddWithValue("@grp", If(grp, ""))
            da = New SqlCeDataAdapter(cmd)
            dt = New DataTable("bTable")
            da.Fill(dt)
            ComboToFill.Visible = False
            ComboToFill.DataSource = dt
            ComboToFill.DisplayMember = "Account_Name"
            ComboToFill.ValueMember = "Account_ID"
            ComboToFill.Visible = True
        Catch ex As SqlCeException
            MsgBox("Error in gettransaccount " + ex.Message)
        Catch ex As Exception
            MsgBox("Error in gettransaccount " + ex.Message)
        Finally
            cmd.Dispose()
            cn.Close()
        End Try
        loading = False
    End Sub
    ' Populate the combo box with reoccuring years
    Private Sub fillYearCombo(ByVal ComboToFill As ComboBox, ByVal yrs As Integer)
        loading = True
        Dim yr As Integer
        Dim thisYear As Integer = Year(Now)
        Dim firstYear As Integer
        Dim lastYear As Integer

        ' The list spans ten years either side of the current year, for example 2014 to 2034 in
        ' 2024, which is 21 entries.
        firstYear = thisYear - 10
        lastYear = thisYear + 10
        ComboToFill.Items.Clear()

        For yr = firstYear To lastYear
            ComboToFill.Items.Add(yr)
        Next
        ' A yrs of 0 means no year was given, so the current year is selected instead.
        If yrs <> 0 Then
            ComboToFill.SelectedItem = yrs
        Else
            ComboToFill.SelectedItem = thisYear
        End If
        loading = False
    End Sub
    ' Populate the combo box with Months
    Private Sub fillMonthCombo(ByVal ComboToFill As ComboBox)
        loading = True
        Dim mth As Integer = DateAndTime.Month(Now)
        ComboToFill.Items.Clear()
        ComboToFill.Items.Add("JAN")
        ComboToFill.Items.Add("FEB")
        ComboToFill.Items.Add("MAR")
        ComboToFill.Items.Add("APR")
        ComboToFill.Items.Add("MAY")
        ComboToFill.Items.Add("JUN")
        ComboToFill.Items.Add("JUL")
        ComboToFill.Items.Add("AUG")
        ComboToFill.Items.Add("SEP")
        ComboToFill.Items.Add("OCT")
        ComboToFill.Items.Add("NOV")
        ComboToFill.Items.Add("DEC")
        ' Month returns 1 to 12 while item indexes start at 0, so March (3) selects index 2,
        ' "MAR".
        ComboToFill.SelectedIndex = mth - 1
        loading = False
    End Sub
#End Region
End Class
