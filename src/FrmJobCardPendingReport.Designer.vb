Partial Class FrmJobCardPendingReport
    Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
	Friend WithEvents TxtBalance As System.Windows.Forms.TextBox
    Public WithEvents CmdSave As System.Windows.Forms.Button
	Friend WithEvents LblTrans As System.Windows.Forms.Label
	Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents CboStaff As System.Windows.Forms.ComboBox
    Public WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents CboBrand As System.Windows.Forms.ComboBox
    Public WithEvents CmdAdd As System.Windows.Forms.Button
	Friend WithEvents Label34 As System.Windows.Forms.Label
    Friend WithEvents CboCompalaints As System.Windows.Forms.ComboBox
	Friend WithEvents Label20 As System.Windows.Forms.Label
    Public WithEvents Label54 As System.Windows.Forms.Label
    Friend WithEvents Label46 As System.Windows.Forms.Label
    Public WithEvents LblAddress As System.Windows.Forms.Label
    Friend WithEvents CboRemarks As System.Windows.Forms.ComboBox
    Public WithEvents CmdEdit As System.Windows.Forms.Button
	Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents CboIMEINo As System.Windows.Forms.ComboBox
	Friend WithEvents Label10 As System.Windows.Forms.Label
    Public WithEvents CmdDelete As System.Windows.Forms.Button
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents Label55 As System.Windows.Forms.Label
	Friend WithEvents Label5 As System.Windows.Forms.Label
	Friend WithEvents TxtAdvance As System.Windows.Forms.TextBox
    Public WithEvents cmdMain As System.Windows.Forms.Button
	Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents TxtEstAmount As System.Windows.Forms.TextBox
    Friend WithEvents CboModel As System.Windows.Forms.ComboBox
    Friend WithEvents Label40 As System.Windows.Forms.Label
	Friend WithEvents Label45 As System.Windows.Forms.Label
    Public WithEvents Label8 As System.Windows.Forms.Label
    Public WithEvents Label53 As System.Windows.Forms.Label
    Friend WithEvents cusflx As C1.Win.C1FlexGrid.C1FlexGrid
    Public WithEvents Label52 As System.Windows.Forms.Label
    Public WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents CboJobCardNo As System.Windows.Forms.ComboBox
    Friend WithEvents Msf As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents TxtFinalAmt As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents LblUserName As System.Windows.Forms.Label
    Friend WithEvents DtpRDate As System.Windows.Forms.DateTimePicker
    Public WithEvents TxtCusCode As System.Windows.Forms.TextBox
    Public WithEvents TxtPanNo As System.Windows.Forms.TextBox
    Friend WithEvents ChkFilter As System.Windows.Forms.CheckBox
    Friend WithEvents DtpDeliveryDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label9 As System.Windows.Forms.Label

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.GroupBox4 = New System.Windows.Forms.GroupBox
        Me.CmdAdd = New System.Windows.Forms.Button
        Me.CmdView = New System.Windows.Forms.Button
        Me.CmdExit = New System.Windows.Forms.Button
        Me.CmdSave = New System.Windows.Forms.Button
        Me.LblTrans = New System.Windows.Forms.Label
        Me.cboProject = New System.Windows.Forms.ComboBox
        Me.CboCashCounter = New System.Windows.Forms.ComboBox
        Me.CboBranch = New System.Windows.Forms.ComboBox
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.cusflx = New C1.Win.C1FlexGrid.C1FlexGrid
        Me.Label3 = New System.Windows.Forms.Label
        Me.DtpTranDate = New System.Windows.Forms.DateTimePicker
        Me.Label2 = New System.Windows.Forms.Label
        Me.CboJobCardNo = New System.Windows.Forms.ComboBox
        Me.FrameCustomer = New System.Windows.Forms.GroupBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.TxtName = New System.Windows.Forms.TextBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.TxtCusCode = New System.Windows.Forms.TextBox
        Me.LblCo = New System.Windows.Forms.Label
        Me.TxtCo = New System.Windows.Forms.TextBox
        Me.LblDoorNo = New System.Windows.Forms.Label
        Me.TxtDoorNo = New System.Windows.Forms.TextBox
        Me.LblAddress = New System.Windows.Forms.Label
        Me.TxtAddress1 = New System.Windows.Forms.TextBox
        Me.Label52 = New System.Windows.Forms.Label
        Me.TxtAddress2 = New System.Windows.Forms.TextBox
        Me.Label53 = New System.Windows.Forms.Label
        Me.TxtAddress3 = New System.Windows.Forms.TextBox
        Me.LblArea = New System.Windows.Forms.Label
        Me.CboArea = New System.Windows.Forms.ComboBox
        Me.LblCity = New System.Windows.Forms.Label
        Me.CboCity = New System.Windows.Forms.ComboBox
        Me.LblPincode = New System.Windows.Forms.Label
        Me.TxtPincode = New System.Windows.Forms.TextBox
        Me.LblCellNo = New System.Windows.Forms.Label
        Me.TxtCellNo = New System.Windows.Forms.TextBox
        Me.Label54 = New System.Windows.Forms.Label
        Me.TxtPhone = New System.Windows.Forms.TextBox
        Me.Label11 = New System.Windows.Forms.Label
        Me.TxtPanNo = New System.Windows.Forms.TextBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.DtpDeliveryDate = New System.Windows.Forms.DateTimePicker
        Me.Label20 = New System.Windows.Forms.Label
        Me.CboBrand = New System.Windows.Forms.ComboBox
        Me.Label21 = New System.Windows.Forms.Label
        Me.CboModel = New System.Windows.Forms.ComboBox
        Me.Label10 = New System.Windows.Forms.Label
        Me.CboIMEINo = New System.Windows.Forms.ComboBox
        Me.Label45 = New System.Windows.Forms.Label
        Me.CboCompalaints = New System.Windows.Forms.ComboBox
        Me.Label46 = New System.Windows.Forms.Label
        Me.CboRemarks = New System.Windows.Forms.ComboBox
        Me.Label55 = New System.Windows.Forms.Label
        Me.CboStaff = New System.Windows.Forms.ComboBox
        Me.Label40 = New System.Windows.Forms.Label
        Me.TxtEstAmount = New System.Windows.Forms.TextBox
        Me.Label34 = New System.Windows.Forms.Label
        Me.TxtAdvance = New System.Windows.Forms.TextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.TxtFinalAmt = New System.Windows.Forms.TextBox
        Me.DtpRDate = New System.Windows.Forms.DateTimePicker
        Me.CheckBox1 = New System.Windows.Forms.CheckBox
        Me.DtpFrDate = New System.Windows.Forms.DateTimePicker
        Me.Label5 = New System.Windows.Forms.Label
        Me.DtpToDate = New System.Windows.Forms.DateTimePicker
        Me.Label7 = New System.Windows.Forms.Label
        Me.Msf = New C1.Win.C1FlexGrid.C1FlexGrid
        Me.SkTimer = New System.Windows.Forms.Timer(Me.components)
        CType(Me.cusflx, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Msf, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.FrameCustomer.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.CmdAdd)
        Me.GroupBox4.Controls.Add(Me.CmdView)
        Me.GroupBox4.Controls.Add(Me.CmdExit)
        Me.GroupBox4.Controls.Add(Me.CmdSave)
        Me.GroupBox4.Location = New System.Drawing.Point(4, 0)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(250, 32)
        Me.GroupBox4.TabIndex = 0
        Me.GroupBox4.TabStop = False
        '
        'CmdAdd
        '
        Me.CmdAdd.Location = New System.Drawing.Point(4, 8)
        Me.CmdAdd.Name = "CmdAdd"
        Me.CmdAdd.Size = New System.Drawing.Size(80, 22)
        Me.CmdAdd.TabIndex = 1
        Me.CmdAdd.Text = "&Add"
        Me.CmdAdd.UseVisualStyleBackColor = True
        '
        'CmdView
        '
        Me.CmdView.Location = New System.Drawing.Point(86, 8)
        Me.CmdView.Name = "CmdView"
        Me.CmdView.Size = New System.Drawing.Size(80, 22)
        Me.CmdView.TabIndex = 2
        Me.CmdView.Text = "&View"
        Me.CmdView.UseVisualStyleBackColor = True
        '
        'CmdExit
        '
        Me.CmdExit.Location = New System.Drawing.Point(168, 8)
        Me.CmdExit.Name = "CmdExit"
        Me.CmdExit.Size = New System.Drawing.Size(80, 22)
        Me.CmdExit.TabIndex = 3
        Me.CmdExit.Text = "E&xit"
        Me.CmdExit.UseVisualStyleBackColor = True
        '
        'CmdSave
        '
        Me.CmdSave.Location = New System.Drawing.Point(4, 8)
        Me.CmdSave.Name = "CmdSave"
        Me.CmdSave.Size = New System.Drawing.Size(80, 22)
        Me.CmdSave.TabIndex = 4
        Me.CmdSave.Text = "&Save"
        Me.CmdSave.UseVisualStyleBackColor = True
        Me.CmdSave.Visible = False
        '
        'LblTrans
        '
        Me.LblTrans.BackColor = System.Drawing.Color.Navy
        Me.LblTrans.ForeColor = System.Drawing.Color.White
        Me.LblTrans.Location = New System.Drawing.Point(260, 6)
        Me.LblTrans.Name = "LblTrans"
        Me.LblTrans.Size = New System.Drawing.Size(416, 22)
        Me.LblTrans.TabIndex = 5
        Me.LblTrans.Text = "JOB CARD PENDING"
        Me.LblTrans.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'cboProject
        '
        Me.cboProject.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboProject.Location = New System.Drawing.Point(4, 36)
        Me.cboProject.Name = "cboProject"
        Me.cboProject.Size = New System.Drawing.Size(220, 21)
        Me.cboProject.TabIndex = 6
        '
        'CboCashCounter
        '
        Me.CboCashCounter.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboCashCounter.Location = New System.Drawing.Point(228, 36)
        Me.CboCashCounter.Name = "CboCashCounter"
        Me.CboCashCounter.Size = New System.Drawing.Size(220, 21)
        Me.CboCashCounter.TabIndex = 7
        '
        'CboBranch
        '
        Me.CboBranch.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboBranch.Location = New System.Drawing.Point(452, 36)
        Me.CboBranch.Name = "CboBranch"
        Me.CboBranch.Size = New System.Drawing.Size(224, 21)
        Me.CboBranch.TabIndex = 8
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.cusflx)
        Me.GroupBox2.Controls.Add(Me.Label3)
        Me.GroupBox2.Controls.Add(Me.DtpTranDate)
        Me.GroupBox2.Controls.Add(Me.Label2)
        Me.GroupBox2.Controls.Add(Me.CboJobCardNo)
        Me.GroupBox2.Controls.Add(Me.FrameCustomer)
        Me.GroupBox2.Controls.Add(Me.Label9)
        Me.GroupBox2.Controls.Add(Me.DtpDeliveryDate)
        Me.GroupBox2.Controls.Add(Me.Label20)
        Me.GroupBox2.Controls.Add(Me.CboBrand)
        Me.GroupBox2.Controls.Add(Me.Label21)
        Me.GroupBox2.Controls.Add(Me.CboModel)
        Me.GroupBox2.Controls.Add(Me.Label10)
        Me.GroupBox2.Controls.Add(Me.CboIMEINo)
        Me.GroupBox2.Controls.Add(Me.Label45)
        Me.GroupBox2.Controls.Add(Me.CboCompalaints)
        Me.GroupBox2.Controls.Add(Me.Label46)
        Me.GroupBox2.Controls.Add(Me.CboRemarks)
        Me.GroupBox2.Controls.Add(Me.Label55)
        Me.GroupBox2.Controls.Add(Me.CboStaff)
        Me.GroupBox2.Controls.Add(Me.Label40)
        Me.GroupBox2.Controls.Add(Me.TxtEstAmount)
        Me.GroupBox2.Controls.Add(Me.Label34)
        Me.GroupBox2.Controls.Add(Me.TxtAdvance)
        Me.GroupBox2.Controls.Add(Me.Label4)
        Me.GroupBox2.Controls.Add(Me.TxtFinalAmt)
        Me.GroupBox2.Controls.Add(Me.DtpRDate)
        Me.GroupBox2.Location = New System.Drawing.Point(4, 60)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(672, 244)
        Me.GroupBox2.TabIndex = 9
        Me.GroupBox2.TabStop = False
        '
        'cusflx
        '
        Me.cusflx.AllowEditing = False
        Me.cusflx.Location = New System.Drawing.Point(13, 83)
        Me.cusflx.Name = "cusflx"
        Me.cusflx.Size = New System.Drawing.Size(600, 150)
        Me.cusflx.TabIndex = 10
        Me.cusflx.Visible = False
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(6, 13)
        Me.Label3.Name = "Label3"
        Me.Label3.Text = "DATE"
        '
        'DtpTranDate
        '
        Me.DtpTranDate.CustomFormat = "dd/MMM/yyyy"
        Me.DtpTranDate.Enabled = False
        Me.DtpTranDate.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DtpTranDate.Location = New System.Drawing.Point(40, 10)
        Me.DtpTranDate.Name = "DtpTranDate"
        Me.DtpTranDate.Size = New System.Drawing.Size(170, 20)
        Me.DtpTranDate.TabIndex = 11
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(216, 13)
        Me.Label2.Name = "Label2"
        Me.Label2.Text = "JOB NO"
        '
        'CboJobCardNo
        '
        Me.CboJobCardNo.Enabled = False
        Me.CboJobCardNo.Location = New System.Drawing.Point(260, 10)
        Me.CboJobCardNo.Name = "CboJobCardNo"
        Me.CboJobCardNo.Size = New System.Drawing.Size(74, 21)
        Me.CboJobCardNo.TabIndex = 12
        '
        'FrameCustomer
        '
        Me.FrameCustomer.Controls.Add(Me.Label6)
        Me.FrameCustomer.Controls.Add(Me.TxtName)
        Me.FrameCustomer.Controls.Add(Me.Label8)
        Me.FrameCustomer.Controls.Add(Me.TxtCusCode)
        Me.FrameCustomer.Controls.Add(Me.LblCo)
        Me.FrameCustomer.Controls.Add(Me.TxtCo)
        Me.FrameCustomer.Controls.Add(Me.LblDoorNo)
        Me.FrameCustomer.Controls.Add(Me.TxtDoorNo)
        Me.FrameCustomer.Controls.Add(Me.LblAddress)
        Me.FrameCustomer.Controls.Add(Me.TxtAddress1)
        Me.FrameCustomer.Controls.Add(Me.Label52)
        Me.FrameCustomer.Controls.Add(Me.TxtAddress2)
        Me.FrameCustomer.Controls.Add(Me.Label53)
        Me.FrameCustomer.Controls.Add(Me.TxtAddress3)
        Me.FrameCustomer.Controls.Add(Me.LblArea)
        Me.FrameCustomer.Controls.Add(Me.CboArea)
        Me.FrameCustomer.Controls.Add(Me.LblCity)
        Me.FrameCustomer.Controls.Add(Me.CboCity)
        Me.FrameCustomer.Controls.Add(Me.LblPincode)
        Me.FrameCustomer.Controls.Add(Me.TxtPincode)
        Me.FrameCustomer.Controls.Add(Me.LblCellNo)
        Me.FrameCustomer.Controls.Add(Me.TxtCellNo)
        Me.FrameCustomer.Controls.Add(Me.Label54)
        Me.FrameCustomer.Controls.Add(Me.TxtPhone)
        Me.FrameCustomer.Controls.Add(Me.Label11)
        Me.FrameCustomer.Controls.Add(Me.TxtPanNo)
        Me.FrameCustomer.Location = New System.Drawing.Point(4, 30)
        Me.FrameCustomer.Name = "FrameCustomer"
        Me.FrameCustomer.Size = New System.Drawing.Size(332, 210)
        Me.FrameCustomer.TabIndex = 13
        Me.FrameCustomer.TabStop = False
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(3, 11)
        Me.Label6.Name = "Label6"
        Me.Label6.Text = "Name"
        '
        'TxtName
        '
        Me.TxtName.Location = New System.Drawing.Point(58, 8)
        Me.TxtName.Name = "TxtName"
        Me.TxtName.Size = New System.Drawing.Size(268, 20)
        Me.TxtName.TabIndex = 14
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(3, 33)
        Me.Label8.Name = "Label8"
        Me.Label8.Text = "CusCode"
        '
        'TxtCusCode
        '
        Me.TxtCusCode.Location = New System.Drawing.Point(58, 30)
        Me.TxtCusCode.Name = "TxtCusCode"
        Me.TxtCusCode.Size = New System.Drawing.Size(80, 20)
        Me.TxtCusCode.TabIndex = 15
        '
        'LblCo
        '
        Me.LblCo.AutoSize = True
        Me.LblCo.Location = New System.Drawing.Point(142, 33)
        Me.LblCo.Name = "LblCo"
        Me.LblCo.Text = "C/o"
        '
        'TxtCo
        '
        Me.TxtCo.Location = New System.Drawing.Point(166, 30)
        Me.TxtCo.Name = "TxtCo"
        Me.TxtCo.Size = New System.Drawing.Size(160, 20)
        Me.TxtCo.TabIndex = 16
        '
        'LblDoorNo
        '
        Me.LblDoorNo.AutoSize = True
        Me.LblDoorNo.Location = New System.Drawing.Point(3, 55)
        Me.LblDoorNo.Name = "LblDoorNo"
        Me.LblDoorNo.Text = "Door No"
        '
        'TxtDoorNo
        '
        Me.TxtDoorNo.Location = New System.Drawing.Point(58, 52)
        Me.TxtDoorNo.Name = "TxtDoorNo"
        Me.TxtDoorNo.Size = New System.Drawing.Size(80, 20)
        Me.TxtDoorNo.TabIndex = 17
        '
        'LblAddress
        '
        Me.LblAddress.AutoSize = True
        Me.LblAddress.Location = New System.Drawing.Point(142, 55)
        Me.LblAddress.Name = "LblAddress"
        Me.LblAddress.Text = "Address"
        '
        'TxtAddress1
        '
        Me.TxtAddress1.Location = New System.Drawing.Point(188, 52)
        Me.TxtAddress1.Name = "TxtAddress1"
        Me.TxtAddress1.Size = New System.Drawing.Size(138, 20)
        Me.TxtAddress1.TabIndex = 18
        '
        'Label52
        '
        Me.Label52.AutoSize = True
        Me.Label52.Location = New System.Drawing.Point(3, 77)
        Me.Label52.Name = "Label52"
        Me.Label52.Text = "Address1"
        '
        'TxtAddress2
        '
        Me.TxtAddress2.Location = New System.Drawing.Point(58, 74)
        Me.TxtAddress2.Name = "TxtAddress2"
        Me.TxtAddress2.Size = New System.Drawing.Size(268, 20)
        Me.TxtAddress2.TabIndex = 19
        '
        'Label53
        '
        Me.Label53.AutoSize = True
        Me.Label53.Location = New System.Drawing.Point(3, 99)
        Me.Label53.Name = "Label53"
        Me.Label53.Text = "Address2"
        '
        'TxtAddress3
        '
        Me.TxtAddress3.Location = New System.Drawing.Point(58, 96)
        Me.TxtAddress3.Name = "TxtAddress3"
        Me.TxtAddress3.Size = New System.Drawing.Size(268, 20)
        Me.TxtAddress3.TabIndex = 20
        '
        'LblArea
        '
        Me.LblArea.AutoSize = True
        Me.LblArea.Location = New System.Drawing.Point(3, 121)
        Me.LblArea.Name = "LblArea"
        Me.LblArea.Text = "Area"
        '
        'CboArea
        '
        Me.CboArea.Location = New System.Drawing.Point(58, 118)
        Me.CboArea.Name = "CboArea"
        Me.CboArea.Size = New System.Drawing.Size(268, 21)
        Me.CboArea.TabIndex = 21
        '
        'LblCity
        '
        Me.LblCity.AutoSize = True
        Me.LblCity.Location = New System.Drawing.Point(3, 143)
        Me.LblCity.Name = "LblCity"
        Me.LblCity.Text = "City"
        '
        'CboCity
        '
        Me.CboCity.Location = New System.Drawing.Point(58, 140)
        Me.CboCity.Name = "CboCity"
        Me.CboCity.Size = New System.Drawing.Size(120, 21)
        Me.CboCity.TabIndex = 22
        '
        'LblPincode
        '
        Me.LblPincode.AutoSize = True
        Me.LblPincode.Location = New System.Drawing.Point(182, 143)
        Me.LblPincode.Name = "LblPincode"
        Me.LblPincode.Text = "Pincode"
        '
        'TxtPincode
        '
        Me.TxtPincode.Location = New System.Drawing.Point(226, 140)
        Me.TxtPincode.Name = "TxtPincode"
        Me.TxtPincode.Size = New System.Drawing.Size(100, 20)
        Me.TxtPincode.TabIndex = 23
        '
        'LblCellNo
        '
        Me.LblCellNo.AutoSize = True
        Me.LblCellNo.Location = New System.Drawing.Point(3, 165)
        Me.LblCellNo.Name = "LblCellNo"
        Me.LblCellNo.Text = "Cell No"
        '
        'TxtCellNo
        '
        Me.TxtCellNo.Location = New System.Drawing.Point(58, 162)
        Me.TxtCellNo.Name = "TxtCellNo"
        Me.TxtCellNo.Size = New System.Drawing.Size(120, 20)
        Me.TxtCellNo.TabIndex = 24
        '
        'Label54
        '
        Me.Label54.AutoSize = True
        Me.Label54.Location = New System.Drawing.Point(182, 165)
        Me.Label54.Name = "Label54"
        Me.Label54.Text = "Phone"
        '
        'TxtPhone
        '
        Me.TxtPhone.Location = New System.Drawing.Point(226, 162)
        Me.TxtPhone.Name = "TxtPhone"
        Me.TxtPhone.Size = New System.Drawing.Size(100, 20)
        Me.TxtPhone.TabIndex = 25
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(3, 187)
        Me.Label11.Name = "Label11"
        Me.Label11.Text = "PanNo"
        '
        'TxtPanNo
        '
        Me.TxtPanNo.Location = New System.Drawing.Point(58, 184)
        Me.TxtPanNo.Name = "TxtPanNo"
        Me.TxtPanNo.Size = New System.Drawing.Size(120, 20)
        Me.TxtPanNo.TabIndex = 26
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(340, 13)
        Me.Label9.Name = "Label9"
        Me.Label9.Text = "DUE DATE"
        '
        'DtpDeliveryDate
        '
        Me.DtpDeliveryDate.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DtpDeliveryDate.Location = New System.Drawing.Point(428, 10)
        Me.DtpDeliveryDate.Name = "DtpDeliveryDate"
        Me.DtpDeliveryDate.ShowCheckBox = True
        Me.DtpDeliveryDate.Size = New System.Drawing.Size(200, 20)
        Me.DtpDeliveryDate.TabIndex = 27
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(340, 35)
        Me.Label20.Name = "Label20"
        Me.Label20.Text = "BRAND"
        '
        'CboBrand
        '
        Me.CboBrand.Location = New System.Drawing.Point(428, 32)
        Me.CboBrand.Name = "CboBrand"
        Me.CboBrand.Size = New System.Drawing.Size(238, 21)
        Me.CboBrand.TabIndex = 28
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(340, 57)
        Me.Label21.Name = "Label21"
        Me.Label21.Text = "MODEL"
        '
        'CboModel
        '
        Me.CboModel.Location = New System.Drawing.Point(428, 54)
        Me.CboModel.Name = "CboModel"
        Me.CboModel.Size = New System.Drawing.Size(238, 21)
        Me.CboModel.TabIndex = 29
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(340, 79)
        Me.Label10.Name = "Label10"
        Me.Label10.Text = "IMEI NO"
        '
        'CboIMEINo
        '
        Me.CboIMEINo.Location = New System.Drawing.Point(428, 76)
        Me.CboIMEINo.Name = "CboIMEINo"
        Me.CboIMEINo.Size = New System.Drawing.Size(238, 21)
        Me.CboIMEINo.TabIndex = 30
        '
        'Label45
        '
        Me.Label45.AutoSize = True
        Me.Label45.Location = New System.Drawing.Point(340, 101)
        Me.Label45.Name = "Label45"
        Me.Label45.Text = "COMPLAINTS"
        '
        'CboCompalaints
        '
        Me.CboCompalaints.Location = New System.Drawing.Point(428, 98)
        Me.CboCompalaints.Name = "CboCompalaints"
        Me.CboCompalaints.Size = New System.Drawing.Size(238, 21)
        Me.CboCompalaints.TabIndex = 31
        '
        'Label46
        '
        Me.Label46.AutoSize = True
        Me.Label46.Location = New System.Drawing.Point(340, 123)
        Me.Label46.Name = "Label46"
        Me.Label46.Text = "OTHERS"
        '
        'CboRemarks
        '
        Me.CboRemarks.Location = New System.Drawing.Point(428, 120)
        Me.CboRemarks.Name = "CboRemarks"
        Me.CboRemarks.Size = New System.Drawing.Size(238, 21)
        Me.CboRemarks.TabIndex = 32
        '
        'Label55
        '
        Me.Label55.AutoSize = True
        Me.Label55.Location = New System.Drawing.Point(340, 145)
        Me.Label55.Name = "Label55"
        Me.Label55.Text = "STAFF"
        '
        'CboStaff
        '
        Me.CboStaff.Location = New System.Drawing.Point(428, 142)
        Me.CboStaff.Name = "CboStaff"
        Me.CboStaff.Size = New System.Drawing.Size(238, 21)
        Me.CboStaff.TabIndex = 33
        '
        'Label40
        '
        Me.Label40.AutoSize = True
        Me.Label40.Location = New System.Drawing.Point(340, 167)
        Me.Label40.Name = "Label40"
        Me.Label40.Text = "EST AMOUNT"
        '
        'TxtEstAmount
        '
        Me.TxtEstAmount.Location = New System.Drawing.Point(428, 164)
        Me.TxtEstAmount.Name = "TxtEstAmount"
        Me.TxtEstAmount.Size = New System.Drawing.Size(80, 20)
        Me.TxtEstAmount.TabIndex = 34
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.Location = New System.Drawing.Point(512, 167)
        Me.Label34.Name = "Label34"
        Me.Label34.Text = "ADVANCE"
        '
        'TxtAdvance
        '
        Me.TxtAdvance.Location = New System.Drawing.Point(566, 164)
        Me.TxtAdvance.Name = "TxtAdvance"
        Me.TxtAdvance.Size = New System.Drawing.Size(100, 20)
        Me.TxtAdvance.TabIndex = 35
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(340, 189)
        Me.Label4.Name = "Label4"
        Me.Label4.Text = "FINAL AMOUNT"
        '
        'TxtFinalAmt
        '
        Me.TxtFinalAmt.Location = New System.Drawing.Point(428, 186)
        Me.TxtFinalAmt.Name = "TxtFinalAmt"
        Me.TxtFinalAmt.Size = New System.Drawing.Size(80, 20)
        Me.TxtFinalAmt.TabIndex = 36
        '
        'DtpRDate
        '
        Me.DtpRDate.CustomFormat = "dd/MMM/yyyy"
        Me.DtpRDate.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DtpRDate.Location = New System.Drawing.Point(600, 186)
        Me.DtpRDate.Name = "DtpRDate"
        Me.DtpRDate.Size = New System.Drawing.Size(20, 20)
        Me.DtpRDate.TabIndex = 37
        Me.DtpRDate.Visible = False
        '
        'CheckBox1
        '
        Me.CheckBox1.AutoSize = True
        Me.CheckBox1.Location = New System.Drawing.Point(6, 310)
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.TabIndex = 38
        Me.CheckBox1.Text = "DATE FILTER"
        Me.CheckBox1.UseVisualStyleBackColor = True
        '
        'DtpFrDate
        '
        Me.DtpFrDate.CustomFormat = "dd/MMM/yyyy"
        Me.DtpFrDate.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DtpFrDate.Location = New System.Drawing.Point(110, 308)
        Me.DtpFrDate.Name = "DtpFrDate"
        Me.DtpFrDate.Size = New System.Drawing.Size(100, 20)
        Me.DtpFrDate.TabIndex = 39
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(216, 311)
        Me.Label5.Name = "Label5"
        Me.Label5.Text = "TO"
        '
        'DtpToDate
        '
        Me.DtpToDate.CustomFormat = "dd/MMM/yyyy"
        Me.DtpToDate.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DtpToDate.Location = New System.Drawing.Point(240, 308)
        Me.DtpToDate.Name = "DtpToDate"
        Me.DtpToDate.Size = New System.Drawing.Size(100, 20)
        Me.DtpToDate.TabIndex = 40
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.Color.Navy
        Me.Label7.ForeColor = System.Drawing.Color.White
        Me.Label7.Location = New System.Drawing.Point(4, 332)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(672, 18)
        Me.Label7.TabIndex = 41
        Me.Label7.Text = "  JOB CARD PENDING VIEW DETAILS"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Msf
        '
        Me.Msf.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Msf.AllowEditing = False
        Me.Msf.Location = New System.Drawing.Point(4, 352)
        Me.Msf.Name = "Msf"
        Me.Msf.Size = New System.Drawing.Size(672, 128)
        Me.Msf.TabIndex = 42
        '
        'SkTimer
        '
        Me.SkTimer.Interval = 1000
        '
        'FrmJobCardPendingReport
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(680, 484)
        Me.Controls.Add(Me.GroupBox4)
        Me.Controls.Add(Me.LblTrans)
        Me.Controls.Add(Me.cboProject)
        Me.Controls.Add(Me.CboCashCounter)
        Me.Controls.Add(Me.CboBranch)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.CheckBox1)
        Me.Controls.Add(Me.DtpFrDate)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.DtpToDate)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Msf)
        Me.KeyPreview = True
        Me.Name = "FrmJobCardPendingReport"
        Me.Text = "JOB CARD PENDING REPORT"
        CType(Me.cusflx, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Msf, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.FrameCustomer.ResumeLayout(False)
        Me.FrameCustomer.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
#End Region
End Class
