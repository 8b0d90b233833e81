' Declares every control of the application's single Windows Forms window: a main menu, a set of
' panels with their labels, inputs and buttons, a context menu, file dialogs and a typed data set.
' It also holds the SQL Server Compact data-access objects and the small pieces of state that the
' form's code shares between calls. The constructor runs InitializeComponent, which must finish
' before any control field is touched. Dispose releases the designer's component container and
' then the form itself.
Imports System.Data.SqlServerCe

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Unlike the menu items below, the main menu is private and not WithEvents, so no handler can
    ''' be attached to it with a Handles clause.
    ''' </summary>
    Private mainMenu1 As System.Windows.Forms.MainMenu
    ''' <summary>
    ''' The menu items are WithEvents so that methods declared with Handles on them are connected
    ''' automatically. Assigning a new object to one of these fields moves those handlers onto the
    ''' new object.
    ''' </summary>
    Friend WithEvents mnuTrans As System.Windows.Forms.MenuItem
    Friend WithEvents mnuReport As System.Windows.Forms.MenuItem
    Friend WithEvents mnuSetup As System.Windows.Forms.MenuItem
    Friend WithEvents mnuExit As System.Windows.Forms.MenuItem
    ''' <summary>
    ''' Each panel groups the controls for one screen of the form. They are all children of the same
    ''' window, so what the user sees depends on which panel is visible and on top.
    ''' </summary>
    Friend WithEvents pnlAbout As System.Windows.Forms.Panel
    Friend WithEvents pnlAccount As System.Windows.Forms.Panel
    Friend WithEvents mnuIncome As System.Windows.Forms.MenuItem
    Friend WithEvents mnuExpense As System.Windows.Forms.MenuItem
    Friend WithEvents mnuYearly As System.Windows.Forms.MenuItem
    Friend WithEvents mnuMonthly As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem3 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuGroup As System.Windows.Forms.MenuItem
    Friend WithEvents mnuAccount As System.Windows.Forms.MenuItem
    Friend WithEvents mnuAddAcc As System.Windows.Forms.MenuItem
    Friend WithEvents mnuModAcc As System.Windows.Forms.MenuItem
    Friend WithEvents mnuViewAcc As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem5 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuBackup As System.Windows.Forms.MenuItem
    Friend WithEvents mnuAbout As System.Windows.Forms.MenuItem
    Friend WithEvents lblAccName As System.Windows.Forms.Label
    Friend WithEvents lblAddAcc As System.Windows.Forms.Label
    Friend WithEvents cmbAccType As System.Windows.Forms.ComboBox
    Friend WithEvents lblAccType As System.Windows.Forms.Label
    Friend WithEvents txtAccountName As System.Windows.Forms.TextBox
    Friend WithEvents btnAddAcc As System.Windows.Forms.Button
    ''' <summary>
    ''' This is a strongly typed data set from the application's own namespace. It is declared
    ''' WithEvents, so its events can also be handled with Handles clauses.
    ''' </summary>
    Friend WithEvents EazymoneyDataSet As Global.eazymoney.eazymoneyDataSet
    Friend WithEvents pnlModAccount As System.Windows.Forms.Panel
    Friend WithEvents lblModAcc As System.Windows.Forms.Label
    Friend WithEvents lblModAccMsg As System.Windows.Forms.Label
    Friend WithEvents lblSelModAcc As System.Windows.Forms.Label
    Friend WithEvents cmbModAcc As System.Windows.Forms.ComboBox
    Friend WithEvents pnlModAcc As System.Windows.Forms.Panel
    Friend WithEvents btnModAcc As System.Windows.Forms.Button
    Friend WithEvents txtModAcc As System.Windows.Forms.TextBox
    Friend WithEvents lblEntAcc As System.Windows.Forms.Label
    Friend WithEvents pnlViewAccount As System.Windows.Forms.Panel
    Friend WithEvents btnDelAcc As System.Windows.Forms.Button
    Friend WithEvents trvAcc As System.Windows.Forms.TreeView
    Friend WithEvents lblViewAcc As System.Windows.Forms.Label
    Friend WithEvents pnlTrans As System.Windows.Forms.Panel
    Friend WithEvents lblTransAmt As System.Windows.Forms.Label
    Friend WithEvents lblTransDate As System.Windows.Forms.Label
    Friend WithEvents lblTrans As System.Windows.Forms.Label
    Friend WithEvents dtTrans As System.Windows.Forms.DateTimePicker
    Friend WithEvents lblTransMemo As System.Windows.Forms.Label
    Friend WithEvents lblTransAcc As System.Windows.Forms.Label
    Friend WithEvents txtTransMemo As System.Windows.Forms.TextBox
    Friend WithEvents cmbTrans As System.Windows.Forms.ComboBox
    Friend WithEvents txtTransAmt As System.Windows.Forms.TextBox
    Friend WithEvents btnTrans As System.Windows.Forms.Button
    Friend WithEvents pnlInput As System.Windows.Forms.Panel
    ''' <summary>
    ''' The digit buttons, btnC and btnOK are separate WithEvents fields. A handler meant for all of
    ''' them must list each field in its Handles clause.
    ''' </summary>
    Friend WithEvents btn3 As System.Windows.Forms.Button
    Friend WithEvents btn2 As System.Windows.Forms.Button
    Friend WithEvents btn1 As System.Windows.Forms.Button
    Friend WithEvents btn8 As System.Windows.Forms.Button
    Friend WithEvents btn7 As System.Windows.Forms.Button
    Friend WithEvents btn6 As System.Windows.Forms.Button
    Friend WithEvents btn5 As System.Windows.Forms.Button
    Friend WithEvents btn4 As System.Windows.Forms.Button
    Friend WithEvents btn0 As System.Windows.Forms.Button
    Friend WithEvents btn9 As System.Windows.Forms.Button
    Friend WithEvents btnC As System.Windows.Forms.Button
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents pnlReport As System.Windows.Forms.Panel
    Friend WithEvents cmbReport As System.Windows.Forms.ComboBox
    Friend WithEvents lblReport As System.Windows.Forms.Label
    Friend WithEvents rd1 As System.Windows.Forms.RadioButton
    Friend WithEvents rd3 As System.Windows.Forms.RadioButton
    Friend WithEvents rd2 As System.Windows.Forms.RadioButton
    Friend WithEvents lstReport As System.Windows.Forms.ListView
    Friend WithEvents dtReport2 As System.Windows.Forms.DateTimePicker
    Friend WithEvents dtReport1 As System.Windows.Forms.DateTimePicker
    Friend WithEvents btnReport As System.Windows.Forms.Button
    ''' <summary>
    ''' Context menu whose two items are declared WithEvents like the main menu items. It is not
    ''' shown unless it is assigned to a control or shown from code.
    ''' </summary>
    Friend WithEvents mnuContext As System.Windows.Forms.ContextMenu
    Friend WithEvents mnuContextUpdate As System.Windows.Forms.MenuItem
    Friend WithEvents mnuContextDelete As System.Windows.Forms.MenuItem
    Friend WithEvents lblAccTot As System.Windows.Forms.Label
    Friend WithEvents lblAccAmt As System.Windows.Forms.Label
    Friend WithEvents pnlmyReport As System.Windows.Forms.Panel
    Friend WithEvents lblmyReport As System.Windows.Forms.Label
    Friend WithEvents lblYear As System.Windows.Forms.Label
    Friend WithEvents cmbMonth As System.Windows.Forms.ComboBox
    Friend WithEvents lblMonth As System.Windows.Forms.Label
    Friend WithEvents cmbYear As System.Windows.Forms.ComboBox
    Friend WithEvents btnmyReport As System.Windows.Forms.Button
    Friend WithEvents wbReport As System.Windows.Forms.WebBrowser
    Friend WithEvents pgBar As System.Windows.Forms.ProgressBar
    Friend WithEvents lblPrRep As System.Windows.Forms.Label
    Friend WithEvents mnuSetCurrency As System.Windows.Forms.MenuItem
    Friend WithEvents pnlCurrency As System.Windows.Forms.Panel
    Friend WithEvents btnCurrency As System.Windows.Forms.Button
    Friend WithEvents cmbCurrency As System.Windows.Forms.ComboBox
    Friend WithEvents lblSetCurrency As System.Windows.Forms.Label
    Friend WithEvents lblcurrency As System.Windows.Forms.Label
    Friend WithEvents pnlBackup As System.Windows.Forms.Panel
    Friend WithEvents lblBkRst As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents btnBackup As System.Windows.Forms.Button
    Friend WithEvents lblBckTxt As System.Windows.Forms.Label
    Friend WithEvents pgBackup As System.Windows.Forms.ProgressBar
    Friend WithEvents chkBck As System.Windows.Forms.CheckBox
    Friend WithEvents lblRstBck As System.Windows.Forms.Label
    Friend WithEvents lblRestore As System.Windows.Forms.Label
    Friend WithEvents btnRestore As System.Windows.Forms.Button
    Friend WithEvents lblWarTxt As System.Windows.Forms.Label
    Friend WithEvents lblWarning As System.Windows.Forms.Label
    Friend WithEvents lblRstBkStat As System.Windows.Forms.Label
    ''' <summary>
    ''' Both file dialogs are created with the form. Their results are only valid after ShowDialog
    ''' returns OK.
    ''' </summary>
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents pctboxAbout As System.Windows.Forms.PictureBox
    Friend WithEvents pnlMain As System.Windows.Forms.Panel
    Friend WithEvents btnExpense As System.Windows.Forms.Button
    Friend WithEvents btnIncome As System.Windows.Forms.Button
    Friend WithEvents pctboxMain As System.Windows.Forms.PictureBox

#Region "declarations"

    ''' <summary>
    ''' These data-access fields live at form level, so every method that uses them works on the
    ''' same objects. A reader left open or a command left with old text or parameters by one method
    ''' is still there for the next. Only cmd is created when the form is constructed. The others
    ''' stay Nothing until some code assigns them.
    ''' </summary>
    Private cn As SqlCeConnection
    Private cmd As New SqlCeCommand
    Private dr As SqlCeDataReader
    Private da As SqlCeDataAdapter
    Private dt As DataTable
    Private mb As MessageBox
    ''' <summary>
    ''' The state fields below start as Nothing, 0 and False. Any code that reads them before they
    ''' are assigned sees those defaults.
    ''' </summary>
    Private strpanelname As String
    Private transtype As String
    Private lsttype As String
    Private transid As Integer
    Private loading As Boolean

    ''' <summary>
    ''' The string starts with a backslash and a file name rather than a Data Source key. So it is
    ''' only part of a connection string, and code must add the rest before using it to open a
    ''' connection.
    ''' </summary>
    Private conStr As String = "\eazymoney.sdf;password=YOUR_DATABASE_PASSWORD"
#End Region

    ''' <summary>
    ''' InitializeComponent creates and lays out all the control fields above. Code placed before it
    ''' in this constructor would see them as Nothing.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' disposing is True only when Dispose is called explicitly, not from the finalizer. Only
        ' then is it valid to release other managed objects such as the component container.
        If disposing Then
            ' components stays Nothing when the designer created nothing that needs the container,
            ' so the check avoids a null reference.
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        ' The base call runs whether or not disposing is True. It releases the form's own window
        ' resources.
        MyBase.Dispose(disposing)
    End Sub

End Class
