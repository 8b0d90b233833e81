''' <summary>
''' The typed DataSet of the Income and Expense tables that the table adapters fill and update.
''' </summary>
<Global.System.ComponentModel.DesignerCategoryAttribute("code")> _
Partial Public Class eazymoneyDataSet
    Inherits Global.System.Data.DataSet

    Public Sub New()
        MyBase.New()
        Me.Tables.Add(New ExpenseDataTable())
        Me.Tables.Add(New IncomeDataTable())
    End Sub

    ' Both tables have the same columns, named after the table: ID, date, amount, account ID, memo.
    Private Shared Sub AddColumns(ByVal table As Global.System.Data.DataTable)
        table.Columns.Add(table.TableName & "_ID", GetType(Integer))
        table.Columns.Add(table.TableName & "_Date", GetType(Date))
        table.Columns.Add(table.TableName & "_Amount", GetType(Decimal))
        table.Columns.Add(table.TableName & "_Account_ID", GetType(Integer))
        table.Columns.Add(table.TableName & "_Memo", GetType(String))
    End Sub

    Public Class ExpenseDataTable
        Inherits Global.System.Data.DataTable

        Public Sub New()
            MyBase.New("Expense")
            AddColumns(Me)
        End Sub
    End Class

    Public Class IncomeDataTable
        Inherits Global.System.Data.DataTable

        Public Sub New()
            MyBase.New("Income")
            AddColumns(Me)
        End Sub
    End Class
End Class
