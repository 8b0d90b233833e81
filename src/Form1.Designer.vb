Partial Class Form1
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form1))
        Me.mainMenu1 = New System.Windows.Forms.MainMenu
        Me.mnuTrans = New System.Windows.Forms.MenuItem
        Me.mnuIncome = New System.Windows.Forms.MenuItem
        Me.mnuExpense = New System.Windows.Forms.MenuItem
        Me.mnuReport = New System.Windows.Forms.MenuItem
        Me.mnuYearly = New System.Windows.Forms.MenuItem
        Me.mnuMonthly = New System.Windows.Forms.MenuItem
        Me.MenuItem3 = New System.Windows.Forms.MenuItem
        Me.mnuGroup = New System.Windows.Forms.MenuItem
        Me.mnuAccount = New System.Windows.Forms.MenuItem
        Me.mnuSetup = New System.Windows.Forms.MenuItem
        Me.mnuAddAcc = New System.Windows.Forms.MenuItem
        Me.mnuModAcc = New System.Windows.Forms.MenuItem
        Me.mnuViewAcc = New System.Windows.Forms.MenuItem
        Me.MenuItem5 = New System.Windows.Forms.MenuItem
        Me.mnuSetCurrency = New System.Windows.Forms.MenuItem
        Me.mnuBackup = New System.Windows.Forms.MenuItem
        Me.mnuAbout = New System.Windows.Forms.MenuItem
        Me.mnuExit = New System.Windows.Forms.MenuItem
        Me.pnlAbout = New System.Windows.Forms.Panel
        Me.pctboxAbout = New System.Windows.Forms.PictureBox
        Me.pnlAccount = New System.Windows.Forms.Panel
        Me.btnAddAcc = New System.Windows.Forms.Button
        Me.cmbAccType = New System.Windows.Forms.ComboBox
        Me.lblAccType = New System.Windows.Forms.Label
        Me.txtAccountName = New System.Windows.Forms.TextBox
        Me.lblAccName = New System.Windows.Forms.Label
        Me.lblAddAcc = New System.Windows.Forms.Label
        Me.pnlModAccount = New System.Windows.Forms.Panel
        Me.pnlModAcc = New System.Windows.Forms.Panel
        Me.btnModAcc = New System.Windows.Forms.Button
        Me.txtModAcc = New System.Windows.Forms.TextBox
        Me.lblEntAcc = New System.Windows.Forms.Label
        Me.cmbModAcc = New System.Windows.Forms.ComboBox
        Me.lblModAccMsg = New System.Windows.Forms.Label
        Me.lblSelModAcc = New System.Windows.Forms.Label
        Me.lblModAcc = New System.Windows.Forms.Label
        Me.pnlViewAccount = New System.Windows.Forms.Panel
        Me.btnDelAcc = New System.Windows.Forms.Button
        Me.trvAcc = New System.Windows.Forms.TreeView
        Me.lblViewAcc = New System.Windows.Forms.Label
        Me.pnlTrans = New System.Windows.Forms.Panel
        Me.pnlInput = New System.Windows.Forms.Panel
        Me.btnC = New System.Windows.Forms.Button
        Me.btnOK = New System.Windows.Forms.Button
        Me.btn0 = New System.Windows.Forms.Button
        Me.btn9 = New System.Windows.Forms.Button
        Me.btn8 = New System.Windows.Forms.Button
        Me.btn7 = New System.Windows.Forms.Button
        Me.btn6 = New System.Windows.Forms.Button
        Me.btn5 = New System.Windows.Forms.Button
        Me.btn4 = New System.Windows.Forms.Button
        Me.btn3 = New System.Windows.Forms.Button
        Me.btn2 = New System.Windows.Forms.Button
        Me.btn1 = New System.Windows.Forms.Button
        Me.btnTrans = New System.Windows.Forms.Button
        Me.txtTransMemo = New System.Windows.Forms.TextBox
        Me.cmbTrans = New System.Windows.Forms.ComboBox
        Me.txtTransAmt = New System.Windows.Forms.TextBox
        Me.dtTrans = New System.Windows.Forms.DateTimePicker
        Me.lblTransMemo = New System.Windows.Forms.Label
        Me.lblTransAcc = New System.Windows.Forms.Label
        Me.lblTransAmt = New System.Windows.Forms.Label
        Me.lblTransDate = New System.Windows.Forms.Label
        Me.lblTrans = New System.Windows.Forms.Label
        Me.pnlReport = New System.Windows.Forms.Panel
        Me.lblAccAmt = New System.Windows.Forms.Label
        Me.lblAccTot = New System.Windows.Forms.Label
        Me.btnReport = New System.Windows.Forms.Button
        Me.dtReport2 = New System.Windows.Forms.DateTimePicker
        Me.dtReport1 = New System.Windows.Forms.DateTimePicker
        Me.lstReport = New System.Windows.Forms.ListView
        Me.mnuContext = New System.Windows.Forms.ContextMenu
        Me.mnuContextUpdate = New System.Windows.Forms.MenuItem
        Me.mnuContextDelete = New System.Windows.Forms.MenuItem
        Me.rd3 = New System.Windows.Forms.RadioButton
        Me.rd2 = New System.Windows.Forms.RadioButton
        Me.rd1 = New System.Windows.Forms.RadioButton
        Me.cmbReport = New System.Windows.Forms.ComboBox
        Me.lblReport = New System.Windows.Forms.Label
        Me.pnlmyReport = New System.Windows.Forms.Panel
        Me.lblPrRep = New System.Windows.Forms.Label
        Me.pgBar = New System.Windows.Forms.ProgressBar
        Me.wbReport = New System.Windows.Forms.WebBrowser
        Me.btnmyReport = New System.Windows.Forms.Button
        Me.cmbYear = New System.Windows.Forms.ComboBox
        Me.lblYear = New System.Windows.Forms.Label
        Me.cmbMonth = New System.Windows.Forms.ComboBox
        Me.lblMonth = New System.Windows.Forms.Label
        Me.lblmyReport = New System.Windows.Forms.Label
        Me.pnlCurrency = New System.Windows.Forms.Panel
        Me.lblcurrency = New System.Windows.Forms.Label
        Me.btnCurrency = New System.Windows.Forms.Button
        Me.cmbCurrency = New System.Windows.Forms.ComboBox
        Me.lblSetCurrency = New System.Windows.Forms.Label
        Me.EazymoneyDataSet = New eazymoneyDataSet
        Me.pnlBackup = New System.Windows.Forms.Panel
        Me.lblRstBkStat = New System.Windows.Forms.Label
        Me.btnRestore = New System.Windows.Forms.Button
        Me.lblWarTxt = New System.Windows.Forms.Label
        Me.lblWarning = New System.Windows.Forms.Label
        Me.lblRstBck = New System.Windows.Forms.Label
        Me.lblRestore = New System.Windows.Forms.Label
        Me.pgBackup = New System.Windows.Forms.ProgressBar
        Me.chkBck = New System.Windows.Forms.CheckBox
        Me.btnBackup = New System.Windows.Forms.Button
        Me.lblBckTxt = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.lblBkRst = New System.Windows.Forms.Label
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog
        Me.pnlMain = New System.Windows.Forms.Panel
        Me.btnExpense = New System.Windows.Forms.Button
        Me.btnIncome = New System.Windows.Forms.Button
        Me.pctboxMain = New System.Windows.Forms.PictureBox
        Me.pnlAbout.SuspendLayout()
        Me.pnlAccount.SuspendLayout()
        Me.pnlModAccount.SuspendLayout()
        Me.pnlModAcc.SuspendLayout()
        Me.pnlViewAccount.SuspendLayout()
        Me.pnlTrans.SuspendLayout()
        Me.pnlInput.SuspendLayout()
        Me.pnlReport.SuspendLayout()
        Me.pnlmyReport.SuspendLayout()
        Me.pnlCurrency.SuspendLayout()
        Me.pnlBackup.SuspendLayout()
        Me.pnlMain.SuspendLayout()
        Me.SuspendLayout()
        '
        'mainMenu1
        '
        Me.mainMenu1.MenuItems.Add(Me.mnuTrans)
        Me.mainMenu1.MenuItems.Add(Me.mnuReport)
        Me.mainMenu1.MenuItems.Add(Me.mnuSetup)
        Me.mainMenu1.MenuItems.Add(Me.mnuExit)
        '
        'mnuTrans
        '
        Me.mnuTrans.MenuItems.Add(Me.mnuIncome)
        Me.mnuTrans.MenuItems.Add(Me.mnuExpense)
        Me.mnuTrans.Text = "Transaction"
        '
        'mnuIncome
        '
        Me.mnuIncome.Text = "Income..."
        '
        'mnuExpense
        '
        Me.mnuExpense.Text = "Expense..."
        '
        'mnuReport
        '
        Me.mnuReport.MenuItems.Add(Me.mnuYearly)
        Me.mnuReport.MenuItems.Add(Me.mnuMonthly)
        Me.mnuReport.MenuItems.Add(Me.MenuItem3)
        Me.mnuReport.MenuItems.Add(Me.mnuGroup)
        Me.mnuReport.MenuItems.Add(Me.mnuAccount)
        Me.mnuReport.Text = "Report"
        '
        'mnuYearly
        '
        Me.mnuYearly.Text = "Yearly..."
        '
        'mnuMonthly
        '
        Me.mnuMonthly.Text = "Monthly..."
        '
        'MenuItem3
        '
        Me.MenuItem3.Text = "-"
        '
        'mnuGroup
        '
        Me.mnuGroup.Text = "Groupwise..."
        '
        'mnuAccount
        '
        Me.mnuAccount.Text = "Accountwise..."
        '
        'mnuSetup
        '
        Me.mnuSetup.MenuItems.Add(Me.mnuAddAcc)
        Me.mnuSetup.MenuItems.Add(Me.mnuModAcc)
        Me.mnuSetup.MenuItems.Add(Me.mnuViewAcc)
        Me.mnuSetup.MenuItems.Add(Me.MenuItem5)
        Me.mnuSetup.MenuItems.Add(Me.mnuSetCurrency)
        Me.mnuSetup.MenuItems.Add(Me.mnuBackup)
        Me.mnuSetup.MenuItems.Add(Me.mnuAbout)
        Me.mnuSetup.Text = "Setup"
        '
        'mnuAddAcc
        '
        Me.mnuAddAcc.Text = "Add Account..."
        '
        'mnuModAcc
        '
        Me.mnuModAcc.Text = "Modify Account..."
        '
        'mnuViewAcc
        '
        Me.mnuViewAcc.Text = "View/Delete Account..."
        '
        'MenuItem5
        '
        Me.MenuItem5.Text = "-"
        '
        'mnuSetCurrency
        '
        Me.mnuSetCurrency.Text = "Set Currency..."
        '
        'mnuBackup
        '
        Me.mnuBackup.Text = "Restore/Backup..."
        '
        'mnuAbout
        '
        Me.mnuAbout.Text = "About..."
        '
        'mnuExit
        '
        Me.mnuExit.Text = "Exit"
        '
        'pnlAbout
        '
        Me.pnlAbout.Controls.Add(Me.pctboxAbout)
        Me.pnlAbout.Location = New System.Drawing.Point(0, 0)
        Me.pnlAbout.Name = "pnlAbout"
        Me.pnlAbout.Size = New System.Drawing.Size(240, 268)
        Me.pnlAbout.Visible = False
        '
        'pctboxAbout
        '
        Me.pctboxAbout.Image = CType(resources.GetObject("pctboxAbout.Image"), System.Drawing.Image)
        Me.pctboxAbout.Location = New System.Drawing.Point(13, 14)
        Me.pctboxAbout.Name = "pctboxAbout"
        Me.pctboxAbout.Size = New System.Drawing.Size(215, 240)
        '
        'pnlAccount
        '
        Me.pnlAccount.Controls.Add(Me.btnAddAcc)
        Me.pnlAccount.Controls.Add(Me.cmbAccType)
        Me.pnlAccount.Controls.Add(Me.lblAccType)
        Me.pnlAccount.Controls.Add(Me.txtAccountName)
        Me.pnlAccount.Controls.Add(Me.lblAccName)
        Me.pnlAccount.Controls.Add(Me.lblAddAcc)
        Me.pnlAccount.Location = New System.Drawing.Point(0, 0)
        Me.pnlAccount.Name = "pnlAccount"
        Me.pnlAccount.Size = New System.Drawing.Size(240, 268)
        Me.pnlAccount.Visible = False
        '
        'btnAddAcc
        '
        Me.btnAddAcc.Location = New System.Drawing.Point(103, 79)
        Me.btnAddAcc.Name = "btnAddAcc"
        Me.btnAddAcc.Size = New System.Drawing.Size(72, 20)
        Me.btnAddAcc.TabIndex = 5
        Me.btnAddAcc.Text = "Submit"
        '
        'cmbAccType
        '
        Me.cmbAccType.Location = New System.Drawing.Point(103, 56)
        Me.cmbAccType.Name = "cmbAccType"
        Me.cmbAccType.Size = New System.Drawing.Size(131, 19)
        Me.cmbAccType.TabIndex = 4
        '
        'lblAccType
        '
        Me.lblAccType.Location = New System.Drawing.Point(11, 58)
        Me.lblAccType.Name = "lblAccType"
        Me.lblAccType.Size = New System.Drawing.Size(88, 20)
        Me.lblAccType.Text = "Account Type :"
        '
        'txtAccountName
        '
        Me.txtAccountName.Location = New System.Drawing.Point(103, 32)
        Me.txtAccountName.MaxLength = 100
        Me.txtAccountName.Name = "txtAccountName"
        Me.txtAccountName.Size = New System.Drawing.Size(131, 20)
        Me.txtAccountName.TabIndex = 2
        '
        'lblAccName
        '
        Me.lblAccName.Location = New System.Drawing.Point(8, 34)
        Me.lblAccName.Name = "lblAccName"
        Me.lblAccName.Size = New System.Drawing.Size(92, 20)
        Me.lblAccName.Text = "Account Name :"
        '
        'lblAddAcc
        '
        Me.lblAddAcc.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Bold)
        Me.lblAddAcc.ForeColor = System.Drawing.Color.DarkMagenta
        Me.lblAddAcc.Location = New System.Drawing.Point(4, 4)
        Me.lblAddAcc.Name = "lblAddAcc"
        Me.lblAddAcc.Size = New System.Drawing.Size(76, 14)
        Me.lblAddAcc.Text = "Add Account"
        '
        'pnlModAccount
        '
        Me.pnlModAccount.Controls.Add(Me.pnlModAcc)
        Me.pnlModAccount.Controls.Add(Me.cmbModAcc)
        Me.pnlModAccount.Controls.Add(Me.lblModAccMsg)
        Me.pnlModAccount.Controls.Add(Me.lblSelModAcc)
        Me.pnlModAccount.Controls.Add(Me.lblModAcc)
        Me.pnlModAccount.Location = New System.Drawing.Point(0, 0)
        Me.pnlModAccount.Name = "pnlModAccount"
        Me.pnlModAccount.Size = New System.Drawing.Size(240, 268)
        Me.pnlModAccount.Visible = False
        '
        'pnlModAcc
        '
        Me.pnlModAcc.Controls.Add(Me.btnModAcc)
        Me.pnlModAcc.Controls.Add(Me.txtModAcc)
        Me.pnlModAcc.Controls.Add(Me.lblEntAcc)
        Me.pnlModAcc.Location = New System.Drawing.Point(4, 107)
        Me.pnlModAcc.Name = "pnlModAcc"
        Me.pnlModAcc.Size = New System.Drawing.Size(233, 51)
        Me.pnlModAcc.Visible = False
        '
        'btnModAcc
        '
        Me.btnModAcc.Location = New System.Drawing.Point(144, 24)
        Me.btnModAcc.Name = "btnModAcc"
        Me.btnModAcc.Size = New System.Drawing.Size(72, 21)
        Me.btnModAcc.TabIndex = 2
        Me.btnModAcc.Text = "Modify"
        '
        'txtModAcc
        '
        Me.txtModAcc.Location = New System.Drawing.Point(0, 24)
        Me.txtModAcc.Name = "txtModAcc"
        Me.txtModAcc.Size = New System.Drawing.Size(137, 20)
        Me.txtModAcc.TabIndex = 1
        '
        'lblEntAcc
        '
        Me.lblEntAcc.Location = New System.Drawing.Point(0, 2)
        Me.lblEntAcc.Name = "lblEntAcc"
        Me.lblEntAcc.Size = New System.Drawing.Size(144, 20)
        Me.lblEntAcc.Text = "Re Enter Account Name"
        '
        'cmbModAcc
        '
        Me.cmbModAcc.Location = New System.Drawing.Point(4, 78)
        Me.cmbModAcc.Name = "cmbModAcc"
        Me.cmbModAcc.Size = New System.Drawing.Size(137, 19)
        Me.cmbModAcc.TabIndex = 3
        '
        'lblModAccMsg
        '
        Me.lblModAccMsg.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular)
        Me.lblModAccMsg.ForeColor = System.Drawing.Color.DarkSlateBlue
        Me.lblModAccMsg.Location = New System.Drawing.Point(4, 45)
        Me.lblModAccMsg.Name = "lblModAccMsg"
        Me.lblModAccMsg.Size = New System.Drawing.Size(233, 24)
        Me.lblModAccMsg.Text = "Dropdown box below will be empty, if there is no user created Account."
        '
        'lblSelModAcc
        '
        Me.lblSelModAcc.Location = New System.Drawing.Point(4, 25)
        Me.lblSelModAcc.Name = "lblSelModAcc"
        Me.lblSelModAcc.Size = New System.Drawing.Size(148, 20)
        Me.lblSelModAcc.Text = "Select Account to Modify :"
        '
        'lblModAcc
        '
        Me.lblModAcc.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Bold)
        Me.lblModAcc.ForeColor = System.Drawing.Color.DarkMagenta
        Me.lblModAcc.Location = New System.Drawing.Point(4, 4)
        Me.lblModAcc.Name = "lblModAcc"
        Me.lblModAcc.Size = New System.Drawing.Size(89, 14)
        Me.lblModAcc.Text = "Modify Account"
        '
        'pnlViewAccount
        '
        Me.pnlViewAccount.Controls.Add(Me.btnDelAcc)
        Me.pnlViewAccount.Controls.Add(Me.trvAcc)
        Me.pnlViewAccount.Controls.Add(Me.lblViewAcc)
        Me.pnlViewAccount.Location = New System.Drawing.Point(0, 0)
        Me.pnlViewAccount.Name = "pnlViewAccount"
        Me.pnlViewAccount.Size = New System.Drawing.Size(240, 268)
        Me.pnlViewAccount.Visible = False
        '
        'btnDelAcc
        '
        Me.btnDelAcc.Location = New System.Drawing.Point(3, 245)
        Me.btnDelAcc.Name = "btnDelAcc"
        Me.btnDelAcc.Size = New System.Drawing.Size(72, 20)
        Me.btnDelAcc.TabIndex = 2
        Me.btnDelAcc.Text = "Delete"
        '
        'trvAcc
        '
        Me.trvAcc.Location = New System.Drawing.Point(3, 22)
        Me.trvAcc.Name = "trvAcc"
        Me.trvAcc.Size = New System.Drawing.Size(235, 221)
        Me.trvAcc.TabIndex = 1
        '
        'lblViewAcc
        '
        Me.lblViewAcc.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Bold)
        Me.lblViewAcc.ForeColor = System.Drawing.Color.DarkMagenta
        Me.lblViewAcc.Location = New System.Drawing.Point(4, 4)
        Me.lblViewAcc.Name = "lblViewAcc"
        Me.lblViewAcc.Size = New System.Drawing.Size(135, 14)
        Me.lblViewAcc.Text = "View or Delete Account"
        '
        'pnlTrans
        '
        Me.pnlTrans.Controls.Add(Me.pnlInput)
        Me.pnlTrans.Controls.Add(Me.btnTrans)
        Me.pnlTrans.Controls.Add(Me.txtTransMemo)
        Me.pnlTrans.Controls.Add(Me.cmbTrans)
        Me.pnlTrans.Controls.Add(Me.txtTransAmt)
        Me.pnlTrans.Controls.Add(Me.dtTrans)
        Me.pnlTrans.Controls.Add(Me.lblTransMemo)
        Me.pnlTrans.Controls.Add(Me.lblTransAcc)
        Me.pnlTrans.Controls.Add(Me.lblTransAmt)
        Me.pnlTrans.Controls.Add(Me.lblTransDate)
        Me.pnlTrans.Controls.Add(Me.lblTrans)
        Me.pnlTrans.Location = New System.Drawing.Point(0, 0)
        Me.pnlTrans.Name = "pnlTrans"
        Me.pnlTrans.Size = New System.Drawing.Size(240, 268)
        Me.pnlTrans.Visible = False
        '
        'pnlInput
        '
        Me.pnlInput.BackColor = System.Drawing.Color.WhiteSmoke
        Me.pnlInput.Controls.Add(Me.btnC)
        Me.pnlInput.Controls.Add(Me.btnOK)
        Me.pnlInput.Controls.Add(Me.btn0)
        Me.pnlInput.Controls.Add(Me.btn9)
        Me.pnlInput.Controls.Add(Me.btn8)
        Me.pnlInput.Controls.Add(Me.btn7)
        Me.pnlInput.Controls.Add(Me.btn6)
        Me.pnlInput.Controls.Add(Me.btn5)
        Me.pnlInput.Controls.Add(Me.btn4)
        Me.pnlInput.Controls.Add(Me.btn3)
        Me.pnlInput.Controls.Add(Me.btn2)
        Me.pnlInput.Controls.Add(Me.btn1)
        Me.pnlInput.Location = New System.Drawing.Point(91, 72)
        Me.pnlInput.Name = "pnlInput"
        Me.pnlInput.Size = New System.Drawing.Size(121, 144)
        Me.pnlInput.Visible = False
        '
        'btnC
        '
        Me.btnC.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Bold)
        Me.btnC.Location = New System.Drawing.Point(82, 108)
        Me.btnC.Name = "btnC"
        Me.btnC.Size = New System.Drawing.Size(35, 32)
        Me.btnC.TabIndex = 11
        Me.btnC.Text = "C"
        '
        'btnOK
        '
        Me.btnOK.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Bold)
        Me.btnOK.Location = New System.Drawing.Point(4, 108)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(35, 32)
        Me.btnOK.TabIndex = 10
        Me.btnOK.Text = "OK"
        '
        'btn0
        '
        Me.btn0.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Bold)
        Me.btn0.Location = New System.Drawing.Point(43, 108)
        Me.btn0.Name = "btn0"
        Me.btn0.Size = New System.Drawing.Size(35, 32)
        Me.btn0.TabIndex = 9
        Me.btn0.Text = "0"
        '
        'btn9
        '
        Me.btn9.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Bold)
        Me.btn9.Location = New System.Drawing.Point(82, 73)
        Me.btn9.Name = "btn9"
        Me.btn9.Size = New System.Drawing.Size(35, 32)
        Me.btn9.TabIndex = 8
        Me.btn9.Text = "9"
        '
        'btn8
        '
        Me.btn8.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Bold)
        Me.btn8.Location = New System.Drawing.Point(43, 73)
        Me.btn8.Name = "btn8"
        Me.btn8.Size = New System.Drawing.Size(35, 32)
        Me.btn8.TabIndex = 7
        Me.btn8.Text = "8"
        '
        'btn7
        '
        Me.btn7.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Bold)
        Me.btn7.Location = New System.Drawing.Point(4, 73)
        Me.btn7.Name = "btn7"
        Me.btn7.Size = New System.Drawing.Size(35, 32)
        Me.btn7.TabIndex = 6
        Me.btn7.Text = "7"
        '
        'btn6
        '
        Me.btn6.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Bold)
        Me.btn6.Location = New System.Drawing.Point(82, 38)
        Me.btn6.Name = "btn6"
        Me.btn6.Size = New System.Drawing.Size(35, 32)
        Me.btn6.TabIndex = 5
        Me.btn6.Text = "6"
        '
        'btn5
        '
        Me.btn5.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Bold)
        Me.btn5.Location = New System.Drawing.Point(43, 38)
        Me.btn5.Name = "btn5"
        Me.btn5.Size = New System.Drawing.Size(35, 32)
        Me.btn5.TabIndex = 4
        Me.btn5.Text = "5"
        '
        'btn4
        '
        Me.btn4.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Bold)
        Me.btn4.Location = New System.Drawing.Point(4, 38)
        Me.btn4.Name = "btn4"
        Me.btn4.Size = New System.Drawing.Size(35, 32)
        Me.btn4.TabIndex = 3
        Me.btn4.Text = "4"
        '
        'btn3
        '
        Me.btn3.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Bold)
        Me.btn3.Location = New System.Drawing.Point(82, 3)
        Me.btn3.Name = "btn3"
        Me.btn3.Size = New System.Drawing.Size(35, 32)
        Me.btn3.TabIndex = 2
        Me.btn3.Text = "3"
        '
        'btn2
        '
        Me.btn2.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Bold)
        Me.btn2.Location = New System.Drawing.Point(43, 3)
        Me.btn2.Name = "btn2"
        Me.btn2.Size = New System.Drawing.Size(35, 32)
        Me.btn2.TabIndex = 1
        Me.btn2.Text = "2"
        '
        'btn1
        '
        Me.btn1.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Bold)
        Me.btn1.Location = New System.Drawing.Point(4, 3)
        Me.btn1.Name = "btn1"
        Me.btn1.Size = New System.Drawing.Size(35, 32)
        Me.btn1.TabIndex = 0
        Me.btn1.Text = "1"
        '
        'btnTrans
        '
        Me.btnTrans.Location = New System.Drawing.Point(91, 146)
        Me.btnTrans.Name = "btnTrans"
        Me.btnTrans.Size = New System.Drawing.Size(72, 20)
        Me.btnTrans.TabIndex = 5
        Me.btnTrans.Text = "Submit"
        '
        'txtTransMemo
        '
        Me.txtTransMemo.Location = New System.Drawing.Point(91, 95)
        Me.txtTransMemo.MaxLength = 255
        Me.txtTransMemo.Multiline = True
        Me.txtTransMemo.Name = "txtTransMemo"
        Me.txtTransMemo.Size = New System.Drawing.Size(121, 49)
        Me.txtTransMemo.TabIndex = 4
        '
        'cmbTrans
        '
        Me.cmbTrans.Location = New System.Drawing.Point(91, 73)
        Me.cmbTrans.Name = "cmbTrans"
        Me.cmbTrans.Size = New System.Drawing.Size(121, 19)
        Me.cmbTrans.TabIndex = 3
        '
        'txtTransAmt
        '
        Me.txtTransAmt.Location = New System.Drawing.Point(91, 50)
        Me.txtTransAmt.MaxLength = 25
        Me.txtTransAmt.Name = "txtTransAmt"
        Me.txtTransAmt.Size = New System.Drawing.Size(121, 20)
        Me.txtTransAmt.TabIndex = 2
        '
        'dtTrans
        '
        Me.dtTrans.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtTrans.Location = New System.Drawing.Point(91, 26)
        Me.dtTrans.Name = "dtTrans"
        Me.dtTrans.Size = New System.Drawing.Size(121, 21)
        Me.dtTrans.TabIndex = 1
        Me.dtTrans.Value = New Date(2009, 5, 21, 0, 0, 0, 0)
        '
        'lblTransMemo
        '
        Me.lblTransMemo.Location = New System.Drawing.Point(42, 110)
        Me.lblTransMemo.Name = "lblTransMemo"
        Me.lblTransMemo.Size = New System.Drawing.Size(46, 20)
        Me.lblTransMemo.Text = "Memo :"
        '
        'lblTransAcc
        '
        Me.lblTransAcc.Location = New System.Drawing.Point(30, 76)
        Me.lblTransAcc.Name = "lblTransAcc"
        Me.lblTransAcc.Size = New System.Drawing.Size(56, 20)
        Me.lblTransAcc.Text = "Account :"
        '
        'lblTransAmt
        '
        Me.lblTransAmt.Location = New System.Drawing.Point(32, 51)
        Me.lblTransAmt.Name = "lblTransAmt"
        Me.lblTransAmt.Size = New System.Drawing.Size(55, 20)
        Me.lblTransAmt.Text = "Amount :"
        '
        'lblTransDate
        '
        Me.lblTransDate.Location = New System.Drawing.Point(50, 28)
        Me.lblTransDate.Name = "lblTransDate"
        Me.lblTransDate.Size = New System.Drawing.Size(38, 20)
        Me.lblTransDate.Text = "Date : "
        '
        'lblTrans
        '
        Me.lblTrans.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Bold)
        Me.lblTrans.ForeColor = System.Drawing.Color.DarkMagenta
        Me.lblTrans.Location = New System.Drawing.Point(4, 4)
        Me.lblTrans.Name = "lblTrans"
        Me.lblTrans.Size = New System.Drawing.Size(100, 14)
        '
        'pnlReport
        '
        Me.pnlReport.Controls.Add(Me.lblAccAmt)
        Me.pnlReport.Controls.Add(Me.lblAccTot)
        Me.pnlReport.Controls.Add(Me.btnReport)
        Me.pnlReport.Controls.Add(Me.dtReport2)
        Me.pnlReport.Controls.Add(Me.dtReport1)
        Me.pnlReport.Controls.Add(Me.lstReport)
        Me.pnlReport.Controls.Add(Me.rd3)
        Me.pnlReport.Controls.Add(Me.rd2)
        Me.pnlReport.Controls.Add(Me.rd1)
        Me.pnlReport.Controls.Add(Me.cmbReport)
        Me.pnlReport.Controls.Add(Me.lblReport)
        Me.pnlReport.Location = New System.Drawing.Point(0, 0)
        Me.pnlReport.Name = "pnlReport"
        Me.pnlReport.Size = New System.Drawing.Size(240, 268)
        Me.pnlReport.Visible = False
        '
        'lblAccAmt
        '
        Me.lblAccAmt.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Bold)
        Me.lblAccAmt.Location = New System.Drawing.Point(150, 250)
        Me.lblAccAmt.Name = "lblAccAmt"
        Me.lblAccAmt.Size = New System.Drawing.Size(92, 14)
        '
        'lblAccTot
        '
        Me.lblAccTot.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Bold)
        Me.lblAccTot.Location = New System.Drawing.Point(63, 250)
        Me.lblAccTot.Name = "lblAccTot"
        Me.lblAccTot.Size = New System.Drawing.Size(88, 15)
        Me.lblAccTot.Text = "Total Amount :"
        '
        'btnReport
        '
        Me.btnReport.Location = New System.Drawing.Point(194, 44)
        Me.btnReport.Name = "btnReport"
        Me.btnReport.Size = New System.Drawing.Size(42, 22)
        Me.btnReport.TabIndex = 8
        Me.btnReport.Text = "GO"
        '
        'dtReport2
        '
        Me.dtReport2.Enabled = False
        Me.dtReport2.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtReport2.Location = New System.Drawing.Point(99, 44)
        Me.dtReport2.Name = "dtReport2"
        Me.dtReport2.Size = New System.Drawing.Size(92, 21)
        Me.dtReport2.TabIndex = 7
        '
        'dtReport1
        '
        Me.dtReport1.Enabled = False
        Me.dtReport1.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtReport1.Location = New System.Drawing.Point(4, 44)
        Me.dtReport1.Name = "dtReport1"
        Me.dtReport1.Size = New System.Drawing.Size(92, 21)
        Me.dtReport1.TabIndex = 6
        '
        'lstReport
        '
        Me.lstReport.ContextMenu = Me.mnuContext
        Me.lstReport.Location = New System.Drawing.Point(4, 69)
        Me.lstReport.Name = "lstReport"
        Me.lstReport.Size = New System.Drawing.Size(232, 178)
        Me.lstReport.TabIndex = 5
        '
        'mnuContext
        '
        Me.mnuContext.MenuItems.Add(Me.mnuContextUpdate)
        Me.mnuContext.MenuItems.Add(Me.mnuContextDelete)
        '
        'mnuContextUpdate
        '
        Me.mnuContextUpdate.Text = "Update..."
        '
        'mnuContextDelete
        '
        Me.mnuContextDelete.Text = "Delete"
        '
        'rd3
        '
        Me.rd3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular)
        Me.rd3.Location = New System.Drawing.Point(201, 25)
        Me.rd3.Name = "rd3"
        Me.rd3.Size = New System.Drawing.Size(36, 20)
        Me.rd3.TabIndex = 4
        Me.rd3.TabStop = False
        Me.rd3.Text = "All"
        '
        'rd2
        '
        Me.rd2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular)
        Me.rd2.Location = New System.Drawing.Point(101, 25)
        Me.rd2.Name = "rd2"
        Me.rd2.Size = New System.Drawing.Size(96, 20)
        Me.rd2.TabIndex = 3
        Me.rd2.TabStop = False
        Me.rd2.Text = "Between Dates"
        '
        'rd1
        '
        Me.rd1.Checked = True
        Me.rd1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular)
        Me.rd1.Location = New System.Drawing.Point(4, 25)
        Me.rd1.Name = "rd1"
        Me.rd1.Size = New System.Drawing.Size(93, 20)
        Me.rd1.TabIndex = 2
        Me.rd1.Text = "Current Month"
        '
        'cmbReport
        '
        Me.cmbReport.Location = New System.Drawing.Point(149, 3)
        Me.cmbReport.Name = "cmbReport"
        Me.cmbReport.Size = New System.Drawing.Size(87, 19)
        Me.cmbReport.TabIndex = 1
        '
        'lblReport
        '
        Me.lblReport.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Bold)
        Me.lblReport.ForeColor = System.Drawing.Color.DarkMagenta
        Me.lblReport.Location = New System.Drawing.Point(4, 5)
        Me.lblReport.Name = "lblReport"
        Me.lblReport.Size = New System.Drawing.Size(145, 14)
        '
        'pnlmyReport
        '
        Me.pnlmyReport.Controls.Add(Me.lblPrRep)
        Me.pnlmyReport.Controls.Add(Me.pgBar)
        Me.pnlmyReport.Controls.Add(Me.wbReport)
        Me.pnlmyReport.Controls.Add(Me.btnmyReport)
        Me.pnlmyReport.Controls.Add(Me.cmbYear)
        Me.pnlmyReport.Controls.Add(Me.lblYear)
        Me.pnlmyReport.Controls.Add(Me.cmbMonth)
        Me.pnlmyReport.Controls.Add(Me.lblMonth)
        Me.pnlmyReport.Controls.Add(Me.lblmyReport)
        Me.pnlmyReport.Location = New System.Drawing.Point(0, 0)
        Me.pnlmyReport.Name = "pnlmyReport"
        Me.pnlmyReport.Size = New System.Drawing.Size(240, 268)
        Me.pnlmyReport.Visible = False
        '
        'lblPrRep
        '
        Me.lblPrRep.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular)
        Me.lblPrRep.Location = New System.Drawing.Point(6, 121)
        Me.lblPrRep.Name = "lblPrRep"
        Me.lblPrRep.Size = New System.Drawing.Size(167, 15)
        Me.lblPrRep.Text = "Generating Report, Please wait..."
        Me.lblPrRep.Visible = False
        '
        'pgBar
        '
        Me.pgBar.Location = New System.Drawing.Point(7, 137)
        Me.pgBar.Name = "pgBar"
        Me.pgBar.Size = New System.Drawing.Size(227, 9)
        Me.pgBar.Visible = False
        '
        'wbReport
        '
        Me.wbReport.Location = New System.Drawing.Point(1, 45)
        Me.wbReport.Name = "wbReport"
        Me.wbReport.Size = New System.Drawing.Size(238, 223)
        Me.wbReport.Visible = False
        '
        'btnmyReport
        '
        Me.btnmyReport.Location = New System.Drawing.Point(202, 20)
        Me.btnmyReport.Name = "btnmyReport"
        Me.btnmyReport.Size = New System.Drawing.Size(34, 20)
        Me.btnmyReport.TabIndex = 5
        Me.btnmyReport.Text = "GO"
        '
        'cmbYear
        '
        Me.cmbYear.Location = New System.Drawing.Point(147, 20)
        Me.cmbYear.Name = "cmbYear"
        Me.cmbYear.Size = New System.Drawing.Size(52, 19)
        Me.cmbYear.TabIndex = 4
        '
        'lblYear
        '
        Me.lblYear.Location = New System.Drawing.Point(109, 23)
        Me.lblYear.Name = "lblYear"
        Me.lblYear.Size = New System.Drawing.Size(37, 13)
        Me.lblYear.Text = "Year :"
        '
        'cmbMonth
        '
        Me.cmbMonth.Enabled = False
        Me.cmbMonth.Location = New System.Drawing.Point(52, 20)
        Me.cmbMonth.Name = "cmbMonth"
        Me.cmbMonth.Size = New System.Drawing.Size(52, 19)
        Me.cmbMonth.TabIndex = 2
        '
        'lblMonth
        '
        Me.lblMonth.Location = New System.Drawing.Point(4, 23)
        Me.lblMonth.Name = "lblMonth"
        Me.lblMonth.Size = New System.Drawing.Size(47, 13)
        Me.lblMonth.Text = "Month :"
        '
        'lblmyReport
        '
        Me.lblmyReport.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Bold)
        Me.lblmyReport.ForeColor = System.Drawing.Color.DarkMagenta
        Me.lblmyReport.Location = New System.Drawing.Point(4, 4)
        Me.lblmyReport.Name = "lblmyReport"
        Me.lblmyReport.Size = New System.Drawing.Size(100, 14)
        '
        'pnlCurrency
        '
        Me.pnlCurrency.Controls.Add(Me.lblcurrency)
        Me.pnlCurrency.Controls.Add(Me.btnCurrency)
        Me.pnlCurrency.Controls.Add(Me.cmbCurrency)
        Me.pnlCurrency.Controls.Add(Me.lblSetCurrency)
        Me.pnlCurrency.Location = New System.Drawing.Point(0, 0)
        Me.pnlCurrency.Name = "pnlCurrency"
        Me.pnlCurrency.Size = New System.Drawing.Size(240, 268)
        Me.pnlCurrency.Visible = False
        '
        'lblcurrency
        '
        Me.lblcurrency.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular)
        Me.lblcurrency.ForeColor = System.Drawing.SystemColors.ControlDark
        Me.lblcurrency.Location = New System.Drawing.Point(26, 28)
        Me.lblcurrency.Name = "lblcurrency"
        Me.lblcurrency.Size = New System.Drawing.Size(164, 14)
        Me.lblcurrency.Text = "Select your default currency."
        '
        'btnCurrency
        '
        Me.btnCurrency.Location = New System.Drawing.Point(91, 50)
        Me.btnCurrency.Name = "btnCurrency"
        Me.btnCurrency.Size = New System.Drawing.Size(125, 20)
        Me.btnCurrency.TabIndex = 2
        Me.btnCurrency.Text = "Set Currency"
        '
        'cmbCurrency
        '
        Me.cmbCurrency.Items.Add("Rs")
        Me.cmbCurrency.Items.Add("$")
        Me.cmbCurrency.Items.Add("£")
        Me.cmbCurrency.Items.Add("¥")
        Me.cmbCurrency.Items.Add("₤")
        Me.cmbCurrency.Items.Add("€")
        Me.cmbCurrency.Items.Add("¤")
        Me.cmbCurrency.Location = New System.Drawing.Point(28, 50)
        Me.cmbCurrency.Name = "cmbCurrency"
        Me.cmbCurrency.Size = New System.Drawing.Size(58, 19)
        Me.cmbCurrency.TabIndex = 1
        '
        'lblSetCurrency
        '
        Me.lblSetCurrency.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Bold)
        Me.lblSetCurrency.ForeColor = System.Drawing.Color.DarkMagenta
        Me.lblSetCurrency.Location = New System.Drawing.Point(4, 4)
        Me.lblSetCurrency.Name = "lblSetCurrency"
        Me.lblSetCurrency.Size = New System.Drawing.Size(76, 14)
        Me.lblSetCurrency.Text = "Set Currency"
        '
        'EazymoneyDataSet
        '
        Me.EazymoneyDataSet.DataSetName = "eazymoneyDataSet"
        Me.EazymoneyDataSet.Prefix = ""
        Me.EazymoneyDataSet.SchemaSerializationMode = System.Data.SchemaSerializationMode.IncludeSchema
        '
        'pnlBackup
        '
        Me.pnlBackup.Controls.Add(Me.lblRstBkStat)
        Me.pnlBackup.Controls.Add(Me.btnRestore)
        Me.pnlBackup.Controls.Add(Me.lblWarTxt)
        Me.pnlBackup.Controls.Add(Me.lblWarning)
        Me.pnlBackup.Controls.Add(Me.lblRstBck)
        Me.pnlBackup.Controls.Add(Me.lblRestore)
        Me.pnlBackup.Controls.Add(Me.pgBackup)
        Me.pnlBackup.Controls.Add(Me.chkBck)
        Me.pnlBackup.Controls.Add(Me.btnBackup)
        Me.pnlBackup.Controls.Add(Me.lblBckTxt)
        Me.pnlBackup.Controls.Add(Me.Label1)
        Me.pnlBackup.Controls.Add(Me.lblBkRst)
        Me.pnlBackup.Location = New System.Drawing.Point(0, 0)
        Me.pnlBackup.Name = "pnlBackup"
        Me.pnlBackup.Size = New System.Drawing.Size(240, 268)
        Me.pnlBackup.Visible = False
        '
        'lblRstBkStat
        '
        Me.lblRstBkStat.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular)
        Me.lblRstBkStat.Location = New System.Drawing.Point(4, 103)
        Me.lblRstBkStat.Name = "lblRstBkStat"
        Me.lblRstBkStat.Size = New System.Drawing.Size(112, 16)
        '
        'btnRestore
        '
        Me.btnRestore.Location = New System.Drawing.Point(78, 239)
        Me.btnRestore.Name = "btnRestore"
        Me.btnRestore.Size = New System.Drawing.Size(83, 23)
        Me.btnRestore.TabIndex = 10
        Me.btnRestore.Text = "Restore"
        '
        'lblWarTxt
        '
        Me.lblWarTxt.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular)
        Me.lblWarTxt.ForeColor = System.Drawing.Color.DarkBlue
        Me.lblWarTxt.Location = New System.Drawing.Point(4, 196)
        Me.lblWarTxt.Name = "lblWarTxt"
        Me.lblWarTxt.Size = New System.Drawing.Size(233, 41)
        Me.lblWarTxt.Text = "This will overwrite the existing data. Make sure that you have created the backup" & _
            " of your current data before restoring."
        '
        'lblWarning
        '
        Me.lblWarning.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Bold)
        Me.lblWarning.ForeColor = System.Drawing.Color.MidnightBlue
        Me.lblWarning.Location = New System.Drawing.Point(4, 182)
        Me.lblWarning.Name = "lblWarning"
        Me.lblWarning.Size = New System.Drawing.Size(55, 17)
        Me.lblWarning.Text = "Warning:"
        '
        'lblRstBck
        '
        Me.lblRstBck.Location = New System.Drawing.Point(4, 149)
        Me.lblRstBck.Name = "lblRstBck"
        Me.lblRstBck.Size = New System.Drawing.Size(233, 31)
        Me.lblRstBck.Text = "Tap 'Restore' button below to restore from the backup file."
        '
        'lblRestore
        '
        Me.lblRestore.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle))
        Me.lblRestore.ForeColor = System.Drawing.Color.MediumBlue
        Me.lblRestore.Location = New System.Drawing.Point(4, 131)
        Me.lblRestore.Name = "lblRestore"
        Me.lblRestore.Size = New System.Drawing.Size(100, 15)
        Me.lblRestore.Text = "Restore from file"
        '
        'pgBackup
        '
        Me.pgBackup.Location = New System.Drawing.Point(4, 119)
        Me.pgBackup.Name = "pgBackup"
        Me.pgBackup.Size = New System.Drawing.Size(233, 8)
        Me.pgBackup.Visible = False
        '
        'chkBck
        '
        Me.chkBck.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular)
        Me.chkBck.Location = New System.Drawing.Point(82, 79)
        Me.chkBck.Name = "chkBck"
        Me.chkBck.Size = New System.Drawing.Size(160, 20)
        Me.chkBck.TabIndex = 4
        Me.chkBck.Text = "Backup and clear database"
        '
        'btnBackup
        '
        Me.btnBackup.Location = New System.Drawing.Point(6, 77)
        Me.btnBackup.Name = "btnBackup"
        Me.btnBackup.Size = New System.Drawing.Size(72, 23)
        Me.btnBackup.TabIndex = 3
        Me.btnBackup.Text = "Backup"
        '
        'lblBckTxt
        '
        Me.lblBckTxt.Location = New System.Drawing.Point(4, 44)
        Me.lblBckTxt.Name = "lblBckTxt"
        Me.lblBckTxt.Size = New System.Drawing.Size(233, 34)
        Me.lblBckTxt.Text = "Tap 'Backup' button below to create the complete backup of your accounts."
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle))
        Me.Label1.ForeColor = System.Drawing.Color.MediumBlue
        Me.Label1.Location = New System.Drawing.Point(4, 26)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(90, 14)
        Me.Label1.Text = "Create Backup"
        '
        'lblBkRst
        '
        Me.lblBkRst.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Bold)
        Me.lblBkRst.ForeColor = System.Drawing.Color.DarkMagenta
        Me.lblBkRst.Location = New System.Drawing.Point(4, 4)
        Me.lblBkRst.Name = "lblBkRst"
        Me.lblBkRst.Size = New System.Drawing.Size(100, 14)
        Me.lblBkRst.Text = "Restore / Backup"
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'pnlMain
        '
        Me.pnlMain.Controls.Add(Me.btnExpense)
        Me.pnlMain.Controls.Add(Me.btnIncome)
        Me.pnlMain.Controls.Add(Me.pctboxMain)
        Me.pnlMain.Location = New System.Drawing.Point(0, 0)
        Me.pnlMain.Name = "pnlMain"
        Me.pnlMain.Size = New System.Drawing.Size(240, 268)
        Me.pnlMain.Visible = False
        '
        'btnExpense
        '
        Me.btnExpense.Location = New System.Drawing.Point(23, 165)
        Me.btnExpense.Name = "btnExpense"
        Me.btnExpense.Size = New System.Drawing.Size(115, 26)
        Me.btnExpense.TabIndex = 2
        Me.btnExpense.Text = "Add Expense"
        '
        'btnIncome
        '
        Me.btnIncome.Location = New System.Drawing.Point(23, 129)
        Me.btnIncome.Name = "btnIncome"
        Me.btnIncome.Size = New System.Drawing.Size(115, 26)
        Me.btnIncome.TabIndex = 1
        Me.btnIncome.Text = "Add Income"
        '
        'pctboxMain
        '
        Me.pctboxMain.Image = CType(resources.GetObject("pctboxMain.Image"), System.Drawing.Image)
        Me.pctboxMain.Location = New System.Drawing.Point(13, 14)
        Me.pctboxMain.Name = "pctboxMain"
        Me.pctboxMain.Size = New System.Drawing.Size(215, 240)
        '
        'Form1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.AutoScroll = True
        Me.ClientSize = New System.Drawing.Size(240, 268)
        Me.Controls.Add(Me.pnlMain)
        Me.Controls.Add(Me.pnlBackup)
        Me.Controls.Add(Me.pnlCurrency)
        Me.Controls.Add(Me.pnlmyReport)
        Me.Controls.Add(Me.pnlReport)
        Me.Controls.Add(Me.pnlTrans)
        Me.Controls.Add(Me.pnlViewAccount)
        Me.Controls.Add(Me.pnlModAccount)
        Me.Controls.Add(Me.pnlAccount)
        Me.Controls.Add(Me.pnlAbout)
        Me.Menu = Me.mainMenu1
        Me.Name = "Form1"
        Me.Text = "eazyMoney"
        Me.pnlAbout.ResumeLayout(False)
        Me.pnlAccount.ResumeLayout(False)
        Me.pnlModAccount.ResumeLayout(False)
        Me.pnlModAcc.ResumeLayout(False)
        Me.pnlViewAccount.ResumeLayout(False)
        Me.pnlTrans.ResumeLayout(False)
        Me.pnlInput.ResumeLayout(False)
        Me.pnlReport.ResumeLayout(False)
        Me.pnlmyReport.ResumeLayout(False)
        Me.pnlCurrency.ResumeLayout(False)
        Me.pnlBackup.ResumeLayout(False)
        Me.pnlMain.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

#End Region
End Class
