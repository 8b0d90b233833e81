' Shared helpers for a SQL Server Compact database file that sits in the application's folder.
' Each method builds a new connection, runs one query and closes it in Finally. All methods reuse
' the same Shared cnn, cmd and drf fields, so each call replaces the objects left by the previous
' one. Query errors go to a message box, and the function then returns whatever it had assigned,
' usually Nothing. The methods supply next IDs, an account's type, summed income or expense
' amounts, and the default currency.
Imports System.Data.SqlServerCe
Imports System.IO
Imports System.Reflection

Public Class Common

    Dim Shared cmd As New SqlCeCommand
    Dim Shared cnn As SqlCeConnection
    Dim Shared drf As SqlCeDataReader
    Dim Shared da As SqlCeDataAdapter
    Dim Shared dt As DataTable
    ''' <summary>
    ''' Begins with a backslash so it can be appended directly to the folder from
    ''' ApplicationLocation to form the Data Source path.
    ''' </summary>
    Dim Shared connStr As String = "\eazymoney.sdf" & ";password=YOUR_DATABASE_PASSWORD"

    Public Shared Function ApplicationLocation() As String
        ' Takes the folder part of the running assembly's CodeBase. Every connection string below
        ' puts this in front of connStr.
        Return Path.GetDirectoryName(Assembly.GetExecutingAssembly().GetName().CodeBase.ToString())
    End Function
    ''' <summary>
    ''' Turns each apostrophe and pipe into a space, so "O'Neil|x" becomes "O Neil x". An empty
    ''' input skips the block and leaves the return value unset.
    ''' </summary>
    Public Shared Function sqlsafe(ByVal StringS As Object)
        If StringS <> "" Then
            StringS = Replace(StringS, "'", " ")
            StringS = Replace(StringS, "|", " ")
            sqlsafe = StringS
        End If

    End Function
    Public Shared Function getMaxAccount()
        Try
            cnn = New SqlCeConnection("Data Source= " & ApplicationLocation() & connStr)
            cnn.Open()
            Dim strMax As String
            Dim sqlst As String = "SELECT Max(Account_ID) FROM Account"
            cmd = New SqlCeCommand(sqlst, cnn)
            cmd.CommandType = CommandType.Text
            ' On an empty table Max gives DBNull, and Convert.ToString turns that into "", which
            ' is the case that yields 1 below.
            strMax = Convert.ToString(cmd.ExecuteScalar)
            If strMax = "" Then
                getMaxAccount = 1
            Else
                ' Next ID is one past the largest, so a maximum of 7 returns 8.
                getMaxAccount = Convert.ToInt32(strMax) + 1
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        Finally
            cnn.Close()
            cmd.Dispose()
        End Try

    End Function
    Public Shared Function getMaxTrans(ByVal acctyp As String)
        Try
            cnn = New SqlCeConnection("Data Source= " & ApplicationLocation() & connStr)
            cnn.Open()
            Dim strMax As String
            ' Doubling "]" keeps the whole name inside the brackets below. For example, "Income"
            ' gives SELECT Max([Income_ID]) FROM [Income].
            Dim safeTyp As String = Replace(acctyp, "]", "]]")
            ' Both the table and the ID column are derived from acctyp, so the table must have a
            ' column named acctyp followed by "_ID".
            Dim sqlst As String = "SELECT Max([" & safeTyp & "_ID]) FROM [" & safeTyp & "]"
            cmd = New SqlCeCommand(sqlst, cnn)
            cmd.CommandType = CommandType.Text
            strMax = Convert.ToString(cmd.ExecuteScalar)
            If strMax = "" Then
                getMaxTrans = 1
            Else
                getMaxTrans = Convert.ToInt32(strMax) + 1
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        Finally
            cnn.Close()
            cmd.Dispose()
        End Try
    End Function
    Public Shared Function getAccountGroup(ByVal acc As Integer)
        Try
            cnn = New SqlCeConnection("Data Source= " & ApplicationLocation() & connStr)
            cnn.Open()
            Dim strGroup As String
            Dim sqlst As String = "SELECT Account_Type from Account where Account_ID =" & acc
            cmd = New SqlCeCommand(sqlst, cnn)
            cmd.CommandType = CommandType.Text
            ' An unknown ID makes ExecuteScalar return Nothing, which Convert.ToString turns into
            ' "".
            strGroup = Convert.ToString(cmd.ExecuteScalar)
            getAccountGroup = strGroup
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        Finally
            cmd.Dispose()
            cnn.Close()
        End Try
    End Function
    Public Shared Function getIncomeBalance(ByVal AccId, ByVal fromdt, ByVal todt)
        Dim total As Double
        Try
            cnn = New SqlCeConnection("Data Source= " & ApplicationLocation() & connStr)
            cnn.Open()
            Dim sqlst As String
            ' The date filter applies only when both bounds are non-empty. With either bound
            ' blank, every row for the account is summed. BETWEEN includes both ends.
            If fromdt <> "" And todt <> "" Then
                sqlst = "SELECT income_amount FROM income where Income_Account_ID=@accId and (Income_Date between @fromdt and @todt)"
            Else
                sqlst = "SELECT income_amount FROM income where Income_Account_ID=@accId"
            End If
            cmd = New SqlCeCommand(sqlst, cnn)
            cmd.CommandType = CommandType.Text
            cmd.Parameters.AddWithValue("@accId", AccId)
            ' This uses the same test as the SQL choice, so parameters are added only when the
            ' text contains @fromdt and @todt.
            If fromdt <> "" And todt <> "" Then
                cmd.Parameters.AddWithValue("@fromdt", fromdt)
                cmd.Parameters.AddWithValue("@todt", todt)
            End If
            drf = cmd.ExecuteReader(CommandBehavior.Default)

            While drf.Read
                ' The total starts at 0, so an account with no rows returns 0. Amounts of 100 and
                ' 25.5 give 125.5.
                total = total + drf.Item("income_amount")
            End While
            getIncomeBalance = total
        Catch ex As Exception
            MessageBox.Show("getIncomeBalance" & ex.Message)
        Finally
            ' The check is needed because drf stays Nothing if the failure happens before
            ' ExecuteReader.
            If drf IsNot Nothing Then drf.Close()
            cmd.Dispose()
            cnn.Close()
        End Try
    End Function
    ''' <summary>
    ''' Same steps as getIncomeBalance, but it reads the Expense table and its columns.
    ''' </summary>
    Public Shared Function getExpenseBalance(ByVal AccId, ByVal fromdt, ByVal todt)
        Dim total As Double
        Try
            cnn = New SqlCeConnection("Data Source= " & ApplicationLocation() & connStr)
            cnn.Open()
            Dim sqlst As String
            If fromdt <> "" And todt <> "" Then
                sqlst = "SELECT Expense_amount FROM Expense where Expense_Account_ID=@accId and (Expense_Date between @fromdt and @todt)"
            Else
                sqlst = "SELECT Expense_amount FROM Expense where Expense_Account_ID=@accId"
            End If
            cmd = New SqlCeCommand(sqlst, cnn)
            cmd.CommandType = CommandType.Text
            cmd.Parameters.AddWithValue("@accId", AccId)
            If fromdt <> "" And todt <> "" Then
                cmd.Parameters.AddWithValue("@fromdt", fromdt)
                cmd.Parameters.AddWithValue("@todt", todt)
            End If
            drf = cmd.ExecuteReader(CommandBehavior.Default)
            While drf.Read
                total = total + drf.Item("Expense_amount")
            End While
            getExpenseBalance = total
        Catch ex As Exception
            MessageBox.Show("getExpenseBalance" & ex.Message)
        Finally
            If drf IsNot Nothing Then drf.Close()
            cmd.Dispose()
            cnn.Close()
        End Try
    End Function
    Public Shared Function getCurrency()
        Try
            cnn = New SqlCeConnection("Data Source= " & ApplicationLocation() & connStr)
            cnn.Open()
            Dim strCur As String
            Dim sqlst As String = "SELECT Currency FROM Defaultcurrency"
            cmd = New SqlCeCommand(sqlst, cnn)
            cmd.CommandType = CommandType.Text
            strCur = Convert.ToString(cmd.ExecuteScalar)
            ' A blank value and an empty table both give "NA".
            If strCur = "" Then
                getCurrency = "NA"
            Else
                getCurrency = strCur
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        Finally
            cnn.Close()
            cmd.Dispose()
        End Try
    End Function
    ''' <summary>
    ''' The connection opens outside the Try, so a failure to open reaches the caller instead of a
    ''' message box.
    ''' </summary>
    Public Shared Sub setCurrency(ByVal cur As String)
        cnn = New SqlCeConnection("Data Source= " & ApplicationLocation() & connStr)
        cnn.Open()
        ' There is no WHERE clause, so the new value is written to every row of Defaultcurrency.
        Dim sqlst As String = "update Defaultcurrency set currency=@cur"
        cmd = New SqlCeCommand(sqlst, cnn)
        cmd.CommandText = sqlst
        ' A Nothing argument is stored as "".
        cmd.Parameters.AddWithValue("@cur", If(cur, ""))
        Try
            cmd.ExecuteNonQuery()
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        Finally
            MessageBox.Show(cur & " set as default currency.", "Done", MessageBoxButtons.OK, MessageBoxIcon.Information)
            cmd.Dispose()
            cnn.Close()
        End Try
    End Sub

End Class
