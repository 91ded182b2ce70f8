Partial Public Class frmHome
    Inherits System.Windows.Forms.Form


#Region " Windows Form Designer generated code "

    'This call is required by the Win Form Designer.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmHome))
        Me.btnClearAllM = New System.Windows.Forms.Button
        Me.btnSelectAllM = New System.Windows.Forms.Button
        Me.cmbMaster = New System.Windows.Forms.ComboBox
        Me.chkMaster = New System.Windows.Forms.CheckedListBox
        Me.Picture = New System.Windows.Forms.PictureBox
        Me.txtServer = New System.Windows.Forms.TextBox
        Me.txtPath = New System.Windows.Forms.TextBox
        Me.btnDirectory = New System.Windows.Forms.Button
        Me.btnGenerate = New System.Windows.Forms.Button
        Me.btnExit = New System.Windows.Forms.Button
        Me.cmbDatabase = New System.Windows.Forms.ComboBox
        Me.txtPasswd = New System.Windows.Forms.TextBox
        Me.txtUser = New System.Windows.Forms.TextBox
        Me.lblPasswd = New System.Windows.Forms.Label
        Me.lblUser = New System.Windows.Forms.Label
        Me.PictureLogo = New System.Windows.Forms.PictureBox
        Me.grpDatabase = New System.Windows.Forms.GroupBox
        Me.btnDatabase = New System.Windows.Forms.Button
        Me.grpServer = New System.Windows.Forms.GroupBox
        Me.btnServerLogin = New System.Windows.Forms.Button
        Me.txtLogin = New System.Windows.Forms.TextBox
        Me.txtLoginPwd = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.grpData = New System.Windows.Forms.GroupBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.cmbDetail = New System.Windows.Forms.ComboBox
        Me.chkDetail = New System.Windows.Forms.CheckedListBox
        Me.btnSelectAllD = New System.Windows.Forms.Button
        Me.btnClearAllD = New System.Windows.Forms.Button
        Me.grpLayout = New System.Windows.Forms.GroupBox
        Me.lblL = New System.Windows.Forms.Label
        Me.cmbLayout = New System.Windows.Forms.ComboBox
        Me.PBHelp = New System.Windows.Forms.PictureBox
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.rbDetail = New System.Windows.Forms.RadioButton
        Me.rbMaster = New System.Windows.Forms.RadioButton
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.rbView = New System.Windows.Forms.RadioButton
        Me.rbEntry = New System.Windows.Forms.RadioButton
        Me.LinkLabel1 = New System.Windows.Forms.LinkLabel
        Me.Label1 = New System.Windows.Forms.Label
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.rbSQLServer = New System.Windows.Forms.RadioButton
        Me.rbWindows = New System.Windows.Forms.RadioButton
        Me.GroupBox4 = New System.Windows.Forms.GroupBox
        Me.SQLHelp = New System.Windows.Forms.PictureBox
        Me.rbStoredProc = New System.Windows.Forms.RadioButton
        Me.rbStatement = New System.Windows.Forms.RadioButton
        Me.ToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.grpDatabase.SuspendLayout()
        Me.grpServer.SuspendLayout()
        Me.grpData.SuspendLayout()
        Me.grpLayout.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnClearAllM
        '
        Me.btnClearAllM.BackColor = System.Drawing.Color.FromArgb(CType(255, Byte), CType(192, Byte), CType(128, Byte))
        Me.btnClearAllM.Font = New System.Drawing.Font("Comic Sans MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnClearAllM.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnClearAllM.Location = New System.Drawing.Point(9, 213)
        Me.btnClearAllM.Name = "btnClearAllM"
        Me.btnClearAllM.Size = New System.Drawing.Size(64, 20)
        Me.btnClearAllM.TabIndex = 2
        Me.btnClearAllM.Text = "&ClearAll"
        '
        'btnSelectAllM
        '
        Me.btnSelectAllM.BackColor = System.Drawing.Color.FromArgb(CType(255, Byte), CType(192, Byte), CType(128, Byte))
        Me.btnSelectAllM.Font = New System.Drawing.Font("Comic Sans MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSelectAllM.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnSelectAllM.Location = New System.Drawing.Point(91, 214)
        Me.btnSelectAllM.Name = "btnSelectAllM"
        Me.btnSelectAllM.Size = New System.Drawing.Size(64, 20)
        Me.btnSelectAllM.TabIndex = 3
        Me.btnSelectAllM.Text = "&SelectAll"
        '
        'cmbMaster
        '
        Me.cmbMaster.BackColor = System.Drawing.Color.PapayaWhip
        Me.cmbMaster.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbMaster.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbMaster.Location = New System.Drawing.Point(8, 33)
        Me.cmbMaster.Name = "cmbMaster"
        Me.cmbMaster.Size = New System.Drawing.Size(146, 21)
        Me.cmbMaster.Sorted = True
        Me.cmbMaster.TabIndex = 0
        '
        'chkMaster
        '
        Me.chkMaster.BackColor = System.Drawing.Color.PapayaWhip
        Me.chkMaster.CheckOnClick = True
        Me.chkMaster.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkMaster.Location = New System.Drawing.Point(8, 56)
        Me.chkMaster.Name = "chkMaster"
        Me.chkMaster.Size = New System.Drawing.Size(146, 154)
        Me.chkMaster.TabIndex = 1
        Me.chkMaster.ThreeDCheckBoxes = True
        '
        'Picture
        '
        Me.Picture.Location = New System.Drawing.Point(13, 51)
        Me.Picture.Name = "Picture"
        Me.Picture.Size = New System.Drawing.Size(377, 296)
        Me.Picture.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.Picture.TabIndex = 18
        Me.Picture.TabStop = False
        '
        'txtServer
        '
        Me.txtServer.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.txtServer.BackColor = System.Drawing.Color.PapayaWhip
        Me.txtServer.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtServer.Location = New System.Drawing.Point(8, 22)
        Me.txtServer.Name = "txtServer"
        Me.txtServer.Size = New System.Drawing.Size(136, 20)
        Me.txtServer.TabIndex = 0
        Me.txtServer.Text = "[Server Name]"
        '
        'txtPath
        '
        Me.txtPath.BackColor = System.Drawing.Color.PapayaWhip
        Me.txtPath.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPath.Location = New System.Drawing.Point(328, 416)
        Me.txtPath.Name = "txtPath"
        Me.txtPath.Size = New System.Drawing.Size(344, 20)
        Me.txtPath.TabIndex = 8
        Me.txtPath.TabStop = False
        Me.txtPath.Text = "[Path of  the FOLDER to SAVE code files]   [Step 9]"
        Me.txtPath.WordWrap = False
        '
        'btnDirectory
        '
        Me.btnDirectory.BackColor = System.Drawing.Color.FromArgb(CType(255, Byte), CType(192, Byte), CType(128, Byte))
        Me.btnDirectory.Font = New System.Drawing.Font("Comic Sans MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnDirectory.Location = New System.Drawing.Point(672, 416)
        Me.btnDirectory.Name = "btnDirectory"
        Me.btnDirectory.Size = New System.Drawing.Size(56, 20)
        Me.btnDirectory.TabIndex = 9
        Me.btnDirectory.Text = "&Browse"
        '
        'btnGenerate
        '
        Me.btnGenerate.BackColor = System.Drawing.Color.FromArgb(CType(255, Byte), CType(192, Byte), CType(128, Byte))
        Me.btnGenerate.Enabled = False
        Me.btnGenerate.Font = New System.Drawing.Font("Comic Sans MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnGenerate.Location = New System.Drawing.Point(544, 448)
        Me.btnGenerate.Name = "btnGenerate"
        Me.btnGenerate.Size = New System.Drawing.Size(168, 24)
        Me.btnGenerate.TabIndex = 10
        Me.btnGenerate.Text = "&Generate Code Files"
        '
        'btnExit
        '
        Me.btnExit.BackColor = System.Drawing.Color.FromArgb(CType(255, Byte), CType(192, Byte), CType(128, Byte))
        Me.btnExit.Font = New System.Drawing.Font("Comic Sans MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnExit.Location = New System.Drawing.Point(344, 448)
        Me.btnExit.Name = "btnExit"
        Me.btnExit.Size = New System.Drawing.Size(64, 24)
        Me.btnExit.TabIndex = 11
        Me.btnExit.Text = "E&xit"
        '
        'cmbDatabase
        '
        Me.cmbDatabase.BackColor = System.Drawing.Color.PapayaWhip
        Me.cmbDatabase.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbDatabase.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbDatabase.Location = New System.Drawing.Point(8, 22)
        Me.cmbDatabase.Name = "cmbDatabase"
        Me.cmbDatabase.Size = New System.Drawing.Size(136, 21)
        Me.cmbDatabase.Sorted = True
        Me.cmbDatabase.TabIndex = 0
        '
        'txtPasswd
        '
        Me.txtPasswd.BackColor = System.Drawing.Color.LightGray
        Me.txtPasswd.Enabled = False
        Me.txtPasswd.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPasswd.Location = New System.Drawing.Point(64, 62)
        Me.txtPasswd.Name = "txtPasswd"
        Me.txtPasswd.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtPasswd.Size = New System.Drawing.Size(54, 20)
        Me.txtPasswd.TabIndex = 2
        Me.txtPasswd.Text = ""
        '
        'txtUser
        '
        Me.txtUser.BackColor = System.Drawing.Color.LightGray
        Me.txtUser.Enabled = False
        Me.txtUser.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtUser.Location = New System.Drawing.Point(8, 62)
        Me.txtUser.Name = "txtUser"
        Me.txtUser.Size = New System.Drawing.Size(54, 20)
        Me.txtUser.TabIndex = 1
        Me.txtUser.Text = ""
        '
        'lblPasswd
        '
        Me.lblPasswd.Enabled = False
        Me.lblPasswd.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPasswd.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblPasswd.Location = New System.Drawing.Point(64, 46)
        Me.lblPasswd.Name = "lblPasswd"
        Me.lblPasswd.Size = New System.Drawing.Size(56, 16)
        Me.lblPasswd.TabIndex = 27
        Me.lblPasswd.Text = "Password"
        '
        'lblUser
        '
        Me.lblUser.Enabled = False
        Me.lblUser.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblUser.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblUser.Location = New System.Drawing.Point(8, 46)
        Me.lblUser.Name = "lblUser"
        Me.lblUser.Size = New System.Drawing.Size(56, 16)
        Me.lblUser.TabIndex = 28
        Me.lblUser.Text = "User"
        '
        'PictureLogo
        '
        Me.PictureLogo.Image = CType(resources.GetObject("PictureLogo.Image"), System.Drawing.Image)
        Me.PictureLogo.Location = New System.Drawing.Point(8, 0)
        Me.PictureLogo.Name = "PictureLogo"
        Me.PictureLogo.Size = New System.Drawing.Size(168, 40)
        Me.PictureLogo.TabIndex = 30
        Me.PictureLogo.TabStop = False
        '
        'grpDatabase
        '
        Me.grpDatabase.Controls.Add(Me.btnDatabase)
        Me.grpDatabase.Controls.Add(Me.txtPasswd)
        Me.grpDatabase.Controls.Add(Me.txtUser)
        Me.grpDatabase.Controls.Add(Me.cmbDatabase)
        Me.grpDatabase.Controls.Add(Me.lblPasswd)
        Me.grpDatabase.Controls.Add(Me.lblUser)
        Me.grpDatabase.Font = New System.Drawing.Font("Comic Sans MS", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpDatabase.ForeColor = System.Drawing.SystemColors.Desktop
        Me.grpDatabase.Location = New System.Drawing.Point(168, 93)
        Me.grpDatabase.Name = "grpDatabase"
        Me.grpDatabase.Size = New System.Drawing.Size(152, 85)
        Me.grpDatabase.TabIndex = 3
        Me.grpDatabase.TabStop = False
        Me.grpDatabase.Text = " Database  [Step 4]"
        '
        'btnDatabase
        '
        Me.btnDatabase.BackColor = System.Drawing.Color.FromArgb(CType(255, Byte), CType(192, Byte), CType(128, Byte))
        Me.btnDatabase.Font = New System.Drawing.Font("Comic Sans MS", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnDatabase.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnDatabase.Location = New System.Drawing.Point(120, 61)
        Me.btnDatabase.Name = "btnDatabase"
        Me.btnDatabase.Size = New System.Drawing.Size(24, 20)
        Me.btnDatabase.TabIndex = 3
        Me.btnDatabase.Text = ">>"
        '
        'grpServer
        '
        Me.grpServer.Controls.Add(Me.txtServer)
        Me.grpServer.Controls.Add(Me.btnServerLogin)
        Me.grpServer.Controls.Add(Me.txtLogin)
        Me.grpServer.Controls.Add(Me.txtLoginPwd)
        Me.grpServer.Controls.Add(Me.Label3)
        Me.grpServer.Controls.Add(Me.Label2)
        Me.grpServer.Font = New System.Drawing.Font("Comic Sans MS", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpServer.ForeColor = System.Drawing.SystemColors.Desktop
        Me.grpServer.Location = New System.Drawing.Point(8, 93)
        Me.grpServer.Name = "grpServer"
        Me.grpServer.Size = New System.Drawing.Size(152, 85)
        Me.grpServer.TabIndex = 2
        Me.grpServer.TabStop = False
        Me.grpServer.Text = " Server  [Step 3]"
        '
        'btnServerLogin
        '
        Me.btnServerLogin.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.btnServerLogin.BackColor = System.Drawing.Color.FromArgb(CType(255, Byte), CType(192, Byte), CType(128, Byte))
        Me.btnServerLogin.Font = New System.Drawing.Font("Comic Sans MS", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnServerLogin.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnServerLogin.Location = New System.Drawing.Point(120, 61)
        Me.btnServerLogin.Name = "btnServerLogin"
        Me.btnServerLogin.Size = New System.Drawing.Size(24, 20)
        Me.btnServerLogin.TabIndex = 3
        Me.btnServerLogin.Text = ">>"
        '
        'txtLogin
        '
        Me.txtLogin.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.txtLogin.BackColor = System.Drawing.Color.LightGray
        Me.txtLogin.Enabled = False
        Me.txtLogin.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLogin.Location = New System.Drawing.Point(8, 62)
        Me.txtLogin.Name = "txtLogin"
        Me.txtLogin.Size = New System.Drawing.Size(54, 20)
        Me.txtLogin.TabIndex = 1
        Me.txtLogin.Text = ""
        '
        'txtLoginPwd
        '
        Me.txtLoginPwd.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.txtLoginPwd.BackColor = System.Drawing.Color.LightGray
        Me.txtLoginPwd.Enabled = False
        Me.txtLoginPwd.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLoginPwd.Location = New System.Drawing.Point(64, 62)
        Me.txtLoginPwd.Name = "txtLoginPwd"
        Me.txtLoginPwd.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtLoginPwd.Size = New System.Drawing.Size(54, 20)
        Me.txtLoginPwd.TabIndex = 2
        Me.txtLoginPwd.Text = ""
        '
        'Label3
        '
        Me.Label3.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Label3.Enabled = False
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(64, 46)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(56, 16)
        Me.Label3.TabIndex = 35
        Me.Label3.Text = "Password"
        '
        'Label2
        '
        Me.Label2.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Label2.Enabled = False
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(8, 46)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(56, 16)
        Me.Label2.TabIndex = 36
        Me.Label2.Text = "Login"
        '
        'grpData
        '
        Me.grpData.Controls.Add(Me.Label5)
        Me.grpData.Controls.Add(Me.Label4)
        Me.grpData.Controls.Add(Me.cmbDetail)
        Me.grpData.Controls.Add(Me.chkDetail)
        Me.grpData.Controls.Add(Me.btnSelectAllD)
        Me.grpData.Controls.Add(Me.btnClearAllD)
        Me.grpData.Controls.Add(Me.cmbMaster)
        Me.grpData.Controls.Add(Me.chkMaster)
        Me.grpData.Controls.Add(Me.btnSelectAllM)
        Me.grpData.Controls.Add(Me.btnClearAllM)
        Me.grpData.Font = New System.Drawing.Font("Comic Sans MS", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpData.ForeColor = System.Drawing.SystemColors.Desktop
        Me.grpData.Location = New System.Drawing.Point(8, 232)
        Me.grpData.Name = "grpData"
        Me.grpData.Size = New System.Drawing.Size(312, 240)
        Me.grpData.TabIndex = 6
        Me.grpData.TabStop = False
        Me.grpData.Text = " Table(s) and  Fields  [Step 7]"
        '
        'Label5
        '
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Location = New System.Drawing.Point(192, 16)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(71, 12)
        Me.Label5.TabIndex = 38
        Me.Label5.Text = "Detail Table"
        '
        'Label4
        '
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(40, 16)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(72, 14)
        Me.Label4.TabIndex = 37
        Me.Label4.Text = "Master Table"
        '
        'cmbDetail
        '
        Me.cmbDetail.BackColor = System.Drawing.Color.PapayaWhip
        Me.cmbDetail.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbDetail.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbDetail.Location = New System.Drawing.Point(158, 33)
        Me.cmbDetail.Name = "cmbDetail"
        Me.cmbDetail.Size = New System.Drawing.Size(146, 21)
        Me.cmbDetail.Sorted = True
        Me.cmbDetail.TabIndex = 4
        '
        'chkDetail
        '
        Me.chkDetail.BackColor = System.Drawing.Color.PapayaWhip
        Me.chkDetail.CheckOnClick = True
        Me.chkDetail.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkDetail.Location = New System.Drawing.Point(158, 56)
        Me.chkDetail.Name = "chkDetail"
        Me.chkDetail.Size = New System.Drawing.Size(146, 154)
        Me.chkDetail.TabIndex = 5
        Me.chkDetail.ThreeDCheckBoxes = True
        '
        'btnSelectAllD
        '
        Me.btnSelectAllD.BackColor = System.Drawing.Color.FromArgb(CType(255, Byte), CType(192, Byte), CType(128, Byte))
        Me.btnSelectAllD.Font = New System.Drawing.Font("Comic Sans MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSelectAllD.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnSelectAllD.Location = New System.Drawing.Point(240, 214)
        Me.btnSelectAllD.Name = "btnSelectAllD"
        Me.btnSelectAllD.Size = New System.Drawing.Size(64, 20)
        Me.btnSelectAllD.TabIndex = 7
        Me.btnSelectAllD.Text = "Select&All"
        '
        'btnClearAllD
        '
        Me.btnClearAllD.BackColor = System.Drawing.Color.FromArgb(CType(255, Byte), CType(192, Byte), CType(128, Byte))
        Me.btnClearAllD.Font = New System.Drawing.Font("Comic Sans MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnClearAllD.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnClearAllD.Location = New System.Drawing.Point(159, 214)
        Me.btnClearAllD.Name = "btnClearAllD"
        Me.btnClearAllD.Size = New System.Drawing.Size(64, 20)
        Me.btnClearAllD.TabIndex = 6
        Me.btnClearAllD.Text = "C&learAll"
        '
        'grpLayout
        '
        Me.grpLayout.Controls.Add(Me.lblL)
        Me.grpLayout.Controls.Add(Me.cmbLayout)
        Me.grpLayout.Controls.Add(Me.Picture)
        Me.grpLayout.Controls.Add(Me.PBHelp)
        Me.grpLayout.Font = New System.Drawing.Font("Comic Sans MS", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpLayout.ForeColor = System.Drawing.SystemColors.Desktop
        Me.grpLayout.Location = New System.Drawing.Point(328, 48)
        Me.grpLayout.Name = "grpLayout"
        Me.grpLayout.Size = New System.Drawing.Size(400, 360)
        Me.grpLayout.TabIndex = 7
        Me.grpLayout.TabStop = False
        Me.grpLayout.Text = " Select GUI format  [Step 8]"
        '
        'lblL
        '
        Me.lblL.Font = New System.Drawing.Font("Comic Sans MS", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblL.ForeColor = System.Drawing.Color.FromArgb(CType(255, Byte), CType(128, Byte), CType(128, Byte))
        Me.lblL.Location = New System.Drawing.Point(196, 25)
        Me.lblL.Name = "lblL"
        Me.lblL.Size = New System.Drawing.Size(192, 16)
        Me.lblL.TabIndex = 28
        Me.lblL.Text = "Available in Licensed copy"
        Me.lblL.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'cmbLayout
        '
        Me.cmbLayout.BackColor = System.Drawing.Color.PapayaWhip
        Me.cmbLayout.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbLayout.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbLayout.Location = New System.Drawing.Point(11, 23)
        Me.cmbLayout.Name = "cmbLayout"
        Me.cmbLayout.Size = New System.Drawing.Size(154, 21)
        Me.cmbLayout.Sorted = True
        Me.cmbLayout.TabIndex = 0
        '
        'PBHelp
        '
        Me.PBHelp.Image = CType(resources.GetObject("PBHelp.Image"), System.Drawing.Image)
        Me.PBHelp.Location = New System.Drawing.Point(168, 24)
        Me.PBHelp.Name = "PBHelp"
        Me.PBHelp.Size = New System.Drawing.Size(24, 24)
        Me.PBHelp.TabIndex = 31
        Me.PBHelp.TabStop = False
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.rbDetail)
        Me.GroupBox1.Controls.Add(Me.rbMaster)
        Me.GroupBox1.Font = New System.Drawing.Font("Comic Sans MS", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox1.ForeColor = System.Drawing.SystemColors.Desktop
        Me.GroupBox1.Location = New System.Drawing.Point(168, 180)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(152, 50)
        Me.GroupBox1.TabIndex = 5
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = " GUI Type  [Step 6]"
        '
        'rbDetail
        '
        Me.rbDetail.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel, CType(0, Byte))
        Me.rbDetail.ForeColor = System.Drawing.SystemColors.ControlText
        Me.rbDetail.Location = New System.Drawing.Point(8, 32)
        Me.rbDetail.Name = "rbDetail"
        Me.rbDetail.Size = New System.Drawing.Size(136, 16)
        Me.rbDetail.TabIndex = 1
        Me.rbDetail.Text = "Master-&Detail / Transaction"
        '
        'rbMaster
        '
        Me.rbMaster.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel, CType(0, Byte))
        Me.rbMaster.ForeColor = System.Drawing.SystemColors.ControlText
        Me.rbMaster.Location = New System.Drawing.Point(8, 16)
        Me.rbMaster.Name = "rbMaster"
        Me.rbMaster.Size = New System.Drawing.Size(96, 16)
        Me.rbMaster.TabIndex = 0
        Me.rbMaster.Text = "&Master "
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.rbView)
        Me.GroupBox2.Controls.Add(Me.rbEntry)
        Me.GroupBox2.Font = New System.Drawing.Font("Comic Sans MS", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox2.ForeColor = System.Drawing.SystemColors.Desktop
        Me.GroupBox2.Location = New System.Drawing.Point(8, 180)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(152, 50)
        Me.GroupBox2.TabIndex = 4
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = " GUI  [Step 5]"
        '
        'rbView
        '
        Me.rbView.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel, CType(0, Byte))
        Me.rbView.ForeColor = System.Drawing.SystemColors.ControlText
        Me.rbView.Location = New System.Drawing.Point(8, 32)
        Me.rbView.Name = "rbView"
        Me.rbView.Size = New System.Drawing.Size(128, 16)
        Me.rbView.TabIndex = 1
        Me.rbView.Text = "&Views"
        '
        'rbEntry
        '
        Me.rbEntry.Checked = True
        Me.rbEntry.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel, CType(0, Byte))
        Me.rbEntry.ForeColor = System.Drawing.SystemColors.ControlText
        Me.rbEntry.Location = New System.Drawing.Point(8, 16)
        Me.rbEntry.Name = "rbEntry"
        Me.rbEntry.Size = New System.Drawing.Size(96, 16)
        Me.rbEntry.TabIndex = 0
        Me.rbEntry.TabStop = True
        Me.rbEntry.Text = "Data &Entry"
        '
        'LinkLabel1
        '
        Me.LinkLabel1.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LinkLabel1.Location = New System.Drawing.Point(600, 16)
        Me.LinkLabel1.Name = "LinkLabel1"
        Me.LinkLabel1.Size = New System.Drawing.Size(128, 24)
        Me.LinkLabel1.TabIndex = 0
        Me.LinkLabel1.TabStop = True
        Me.LinkLabel1.Text = "www.vendor.example"
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.OrangeRed
        Me.Label1.Location = New System.Drawing.Point(176, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(48, 40)
        Me.Label1.TabIndex = 32
        Me.Label1.Text = "2.3"
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.rbSQLServer)
        Me.GroupBox3.Controls.Add(Me.rbWindows)
        Me.GroupBox3.Font = New System.Drawing.Font("Comic Sans MS", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox3.ForeColor = System.Drawing.SystemColors.Desktop
        Me.GroupBox3.Location = New System.Drawing.Point(8, 48)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(152, 44)
        Me.GroupBox3.TabIndex = 0
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = " Authenticate  [Step 1]"
        '
        'rbSQLServer
        '
        Me.rbSQLServer.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel, CType(0, Byte))
        Me.rbSQLServer.ForeColor = System.Drawing.SystemColors.ControlText
        Me.rbSQLServer.Location = New System.Drawing.Point(72, 22)
        Me.rbSQLServer.Name = "rbSQLServer"
        Me.rbSQLServer.Size = New System.Drawing.Size(72, 16)
        Me.rbSQLServer.TabIndex = 1
        Me.rbSQLServer.Text = "SQL Server"
        '
        'rbWindows
        '
        Me.rbWindows.Checked = True
        Me.rbWindows.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel, CType(0, Byte))
        Me.rbWindows.ForeColor = System.Drawing.SystemColors.ControlText
        Me.rbWindows.Location = New System.Drawing.Point(8, 22)
        Me.rbWindows.Name = "rbWindows"
        Me.rbWindows.Size = New System.Drawing.Size(64, 16)
        Me.rbWindows.TabIndex = 0
        Me.rbWindows.TabStop = True
        Me.rbWindows.Text = "Windows"
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.SQLHelp)
        Me.GroupBox4.Controls.Add(Me.rbStoredProc)
        Me.GroupBox4.Controls.Add(Me.rbStatement)
        Me.GroupBox4.Font = New System.Drawing.Font("Comic Sans MS", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox4.ForeColor = System.Drawing.SystemColors.Desktop
        Me.GroupBox4.Location = New System.Drawing.Point(168, 48)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(152, 44)
        Me.GroupBox4.TabIndex = 1
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = " SQL [Step 2]"
        '
        'SQLHelp
        '
        Me.SQLHelp.Image = CType(resources.GetObject("SQLHelp.Image"), System.Drawing.Image)
        Me.SQLHelp.Location = New System.Drawing.Point(134, 8)
        Me.SQLHelp.Name = "SQLHelp"
        Me.SQLHelp.Size = New System.Drawing.Size(16, 16)
        Me.SQLHelp.TabIndex = 33
        Me.SQLHelp.TabStop = False
        '
        'rbStoredProc
        '
        Me.rbStoredProc.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel, CType(0, Byte))
        Me.rbStoredProc.ForeColor = System.Drawing.SystemColors.ControlText
        Me.rbStoredProc.Location = New System.Drawing.Point(72, 22)
        Me.rbStoredProc.Name = "rbStoredProc"
        Me.rbStoredProc.Size = New System.Drawing.Size(72, 16)
        Me.rbStoredProc.TabIndex = 1
        Me.rbStoredProc.Text = "Procedure"
        '
        'rbStatement
        '
        Me.rbStatement.Checked = True
        Me.rbStatement.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel, CType(0, Byte))
        Me.rbStatement.ForeColor = System.Drawing.SystemColors.ControlText
        Me.rbStatement.Location = New System.Drawing.Point(8, 22)
        Me.rbStatement.Name = "rbStatement"
        Me.rbStatement.Size = New System.Drawing.Size(64, 16)
        Me.rbStatement.TabIndex = 0
        Me.rbStatement.TabStop = True
        Me.rbStatement.Text = "Statement"
        '
        'ToolTip
        '
        Me.ToolTip.AutoPopDelay = 5000000
        Me.ToolTip.InitialDelay = 5
        Me.ToolTip.ReshowDelay = 5
        '
        'frmHome
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(6, 14)
        Me.BackColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.ClientSize = New System.Drawing.Size(744, 477)
        Me.Controls.Add(Me.GroupBox4)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.LinkLabel1)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.grpLayout)
        Me.Controls.Add(Me.grpData)
        Me.Controls.Add(Me.grpServer)
        Me.Controls.Add(Me.grpDatabase)
        Me.Controls.Add(Me.PictureLogo)
        Me.Controls.Add(Me.btnExit)
        Me.Controls.Add(Me.btnGenerate)
        Me.Controls.Add(Me.btnDirectory)
        Me.Controls.Add(Me.txtPath)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "frmHome"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "VB.Net 2003 + SQL Server 8.0 / MSDE 8.0 - Front-end GUI Code Generator"
        Me.grpDatabase.ResumeLayout(False)
        Me.grpServer.ResumeLayout(False)
        Me.grpData.ResumeLayout(False)
        Me.grpLayout.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox4.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

#End Region

End Class
