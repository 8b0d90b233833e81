Imports System.Reflection
Imports System.IO
Imports System.Windows.Forms
Imports System.Data.SqlServerCe
Imports Xunit

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Drives Form1 as a user would: a fresh database beside the exe, the form shown, and each message
''' box or file dialog that a handler opens answered in turn by a timer ticking in its modal loop.
''' </summary>
Public MustInherit Class Ui
    Implements IDisposable

    Protected Window As Form1

    Protected Sub New()
        For Each f As String In Directory.GetFiles(Common.ApplicationLocation().Substring(5), "eazymoney.sdf*")
            File.Delete(f)
        Next
        Window = New Form1()
        Window.Show()
    End Sub

    ''' <summary>Closes the program and starts it again on the same database.</summary>
    Protected Sub Restart()
        Window.Dispose()
        Window = New Form1()
        Window.Show()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Window.Dispose()
    End Sub

    ''' <summary>Setup > Add Account..., name and type, Submit.</summary>
    Protected Function AddAccount(ByVal name As String, ByVal type As String) As List(Of String)
        Window.mnuAddAcc.PerformClick()
        Window.txtAccountName.Text = name
        Window.cmbAccType.SelectedValue = type
        Return Answer(AddressOf Window.btnAddAcc.PerformClick, "OK")
    End Function

    ''' <summary>Transaction > Income... or Expense..., then the entry and Submit.</summary>
    Protected Sub AddTransaction(ByVal menu As MenuItem, ByVal account As Integer, ByVal day As Date, ByVal amount As String, ByVal memo As String)
        menu.PerformClick()
        Window.cmbTrans.SelectedValue = account
        Window.dtTrans.Value = day
        Window.txtTransAmt.Text = amount
        Window.txtTransMemo.Text = memo
        Assert.Equal({"Transaction saved."}, Answer(AddressOf Window.btnTrans.PerformClick, "OK"))
    End Sub

    ''' <summary>The report's rows: each visible column's text joined by "|".</summary>
    Protected Function Listed() As List(Of String)
        Return Window.lstReport.Items.Cast(Of ListViewItem)().Select(Function(i) String.Join("|", i.SubItems.Cast(Of ListViewItem.ListViewSubItem)().Skip(2).Select(Function(c) c.Text))).ToList()
    End Function

    ''' <summary>
    ''' Runs act; each message box is answered with the next reply (a button's text) and each file
    ''' dialog with the next reply as the file name, or Cancel. A message box with no reply left is
    ''' answered with its first button. Returns the messages shown.
    ''' </summary>
    Protected Shared Function Answer(ByVal act As Action, ByVal ParamArray replies() As String) As List(Of String)
        Dim said As New List(Of String)
        Dim left As New Queue(Of String)(replies)
        Using t As New Timer With {.Interval = 20}
            AddHandler t.Tick, Sub() Reply(said, left)
            t.Start()
            act()
        End Using
        Assert.Empty(left)
        Return said
    End Function

    Private Shared Sub Reply(ByVal said As List(Of String), ByVal left As Queue(Of String))
        For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
            If f.GetType().Name = "MessageBoxForm" Then
                said.Add(CStr(Field(f, "msgbox_text")))
                Dim text As String = If(left.Count = 0, Nothing, left.Dequeue())
                f.Controls.OfType(Of Button)().First(Function(b) text Is Nothing OrElse b.Text = text).PerformClick()
            ElseIf f.GetType().Name = "DialogForm" Then
                Dim dialog As Object = Field(f, "owner")
                Dim name As String = left.Dequeue()
                CType(Field(dialog, "fileNameComboBox"), ComboBox).Text = name
                CType(Field(dialog, If(name = "Cancel", "cancelButton", "openSaveButton")), Button).PerformClick()
            End If
        Next
    End Sub

    Private Shared Function Field(ByVal o As Object, ByVal name As String) As Object
        Dim t As Type = o.GetType()
        Do Until t.GetField(name, BindingFlags.NonPublic Or BindingFlags.Instance) IsNot Nothing
            t = t.BaseType
        Loop
        Return t.GetField(name, BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(o)
    End Function

    ''' <summary>Reads a query's rows from the program's database, each row's values joined by "|".</summary>
    Protected Shared Function Rows(ByVal sql As String) As List(Of String)
        Dim list As New List(Of String)
        Dim cn As New SqlCeConnection("Data Source= " & Common.ApplicationLocation() & "\eazymoney.sdf")
        cn.Open()
        Dim dr As SqlCeDataReader = New SqlCeCommand(sql, cn).ExecuteReader()
        While dr.Read()
            Dim values(dr.FieldCount - 1) As Object
            dr.GetValues(values)
            list.Add(String.Join("|", values.Select(Function(v) If(TypeOf v Is Date, CDate(v).ToString("yyyy-MM-dd"), Convert.ToString(v)))))
        End While
        cn.Close()
        Return list
    End Function
End Class
