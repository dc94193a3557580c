Partial Class FrmJobCardReturnEntry
    Inherits System.Windows.Forms.Form

    Public WithEvents LblDoorNo As System.Windows.Forms.Label
    Friend WithEvents cusflx As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents CboJobCardNo As System.Windows.Forms.ComboBox
    Friend WithEvents TxtFinalAmt As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents DtpRDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents DtpReadyDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents DtpTranDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents FrameCustomer As System.Windows.Forms.GroupBox
    Public WithEvents Label6 As System.Windows.Forms.Label
    Public WithEvents TxtPanNo As System.Windows.Forms.TextBox
    Public WithEvents TxtCusCode As System.Windows.Forms.TextBox
    Public WithEvents LblCity As System.Windows.Forms.Label
    Public WithEvents TxtPhone As System.Windows.Forms.TextBox
    Public WithEvents TxtAddress3 As System.Windows.Forms.TextBox
    Public WithEvents TxtAddress2 As System.Windows.Forms.TextBox
    Public WithEvents CboCity As System.Windows.Forms.ComboBox
    Public WithEvents CboArea As System.Windows.Forms.ComboBox
    Public WithEvents TxtAddress1 As System.Windows.Forms.TextBox
    Public WithEvents TxtDoorNo As System.Windows.Forms.TextBox
    Public WithEvents TxtCo As System.Windows.Forms.TextBox
    Public WithEvents TxtName As System.Windows.Forms.TextBox
    Public WithEvents TxtPincode As System.Windows.Forms.TextBox
    Public WithEvents TxtCellNo As System.Windows.Forms.TextBox
    Public WithEvents LblCellNo As System.Windows.Forms.Label
    Public WithEvents LblPincode As System.Windows.Forms.Label
    Public WithEvents LblArea As System.Windows.Forms.Label
    Public WithEvents LblCo As System.Windows.Forms.Label
    Public WithEvents Label52 As System.Windows.Forms.Label
    Public WithEvents Label53 As System.Windows.Forms.Label
    Public WithEvents Label8 As System.Windows.Forms.Label
    Public WithEvents Label11 As System.Windows.Forms.Label
    Public WithEvents Label54 As System.Windows.Forms.Label
    Public WithEvents LblAddress As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents LblTrans As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents DtpToDate As System.Windows.Forms.DateTimePicker

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.cusflx = New C1.Win.C1FlexGrid.C1FlexGrid
        Me.GroupBox4 = New System.Windows.Forms.GroupBox
        Me.CmdAdd = New System.Windows.Forms.Button
        Me.CmdSave = New System.Windows.Forms.Button
        Me.CmdView = New System.Windows.Forms.Button
        Me.CmdExit = New System.Windows.Forms.Button
        Me.LblTrans = New System.Windows.Forms.Label
        Me.cboProject = New System.Windows.Forms.ComboBox
        Me.CboCashCounter = New System.Windows.Forms.ComboBox
        Me.CboBranch = New System.Windows.Forms.ComboBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.DtpTranDate = New System.Windows.Forms.DateTimePicker
        Me.Label2 = New System.Windows.Forms.Label
        Me.CboJobCardNo = New System.Windows.Forms.ComboBox
        Me.DtpRDate = New System.Windows.Forms.DateTimePicker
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
        Me.TxtPanNo = New System.Windows.Forms.TextBox
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.DtpReadyDate = New System.Windows.Forms.DateTimePicker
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
        Me.Label1 = New System.Windows.Forms.Label
        Me.DtpFrDate = New System.Windows.Forms.DateTimePicker
        Me.Label5 = New System.Windows.Forms.Label
        Me.DtpToDate = New System.Windows.Forms.DateTimePicker
        Me.ChkFilter = New System.Windows.Forms.CheckBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.Msf = New C1.Win.C1FlexGrid.C1FlexGrid
        Me.SkTimer = New System.Windows.Forms.Timer(Me.components)
        CType(Me.cusflx, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Msf, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox4.SuspendLayout()
        Me.FrameCustomer.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.SuspendLayout()
        '
        'cusflx
        '
        Me.cusflx.AllowEditing = False
        Me.cusflx.Location = New System.Drawing.Point(11, 71)
        Me.cusflx.Name = "cusflx"
        Me.cusflx.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.Row
        Me.cusflx.Size = New System.Drawing.Size(646, 217)
        Me.cusflx.TabIndex = 40
        Me.cusflx.Visible = False
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.CmdAdd)
        Me.GroupBox4.Controls.Add(Me.CmdSave)
        Me.GroupBox4.Controls.Add(Me.CmdView)
        Me.GroupBox4.Controls.Add(Me.CmdExit)
        Me.GroupBox4.Location = New System.Drawing.Point(3, 0)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(280, 32)
        Me.GroupBox4.TabIndex = 7
        Me.GroupBox4.TabStop = False
        '
        'CmdAdd
        '
        Me.CmdAdd.Location = New System.Drawing.Point(5, 9)
        Me.CmdAdd.Name = "CmdAdd"
        Me.CmdAdd.Size = New System.Drawing.Size(64, 20)
        Me.CmdAdd.TabIndex = 0
        Me.CmdAdd.Text = "&Add"
        '
        'CmdSave
        '
        Me.CmdSave.Location = New System.Drawing.Point(73, 9)
        Me.CmdSave.Name = "CmdSave"
        Me.CmdSave.Size = New System.Drawing.Size(64, 20)
        Me.CmdSave.TabIndex = 1
        Me.CmdSave.Text = "&Save"
        '
        'CmdView
        '
        Me.CmdView.Location = New System.Drawing.Point(141, 9)
        Me.CmdView.Name = "CmdView"
        Me.CmdView.Size = New System.Drawing.Size(64, 20)
        Me.CmdView.TabIndex = 2
        Me.CmdView.Text = "&View"
        '
        'CmdExit
        '
        Me.CmdExit.Location = New System.Drawing.Point(209, 9)
        Me.CmdExit.Name = "CmdExit"
        Me.CmdExit.Size = New System.Drawing.Size(64, 20)
        Me.CmdExit.TabIndex = 3
        Me.CmdExit.Text = "E&xit"
        '
        'LblTrans
        '
        Me.LblTrans.AutoSize = False
        Me.LblTrans.BackColor = System.Drawing.Color.Navy
        Me.LblTrans.Font = New System.Drawing.Font("Times New Roman", 14.25!)
        Me.LblTrans.ForeColor = System.Drawing.Color.White
        Me.LblTrans.Location = New System.Drawing.Point(289, 7)
        Me.LblTrans.Name = "LblTrans"
        Me.LblTrans.Size = New System.Drawing.Size(381, 22)
        Me.LblTrans.TabIndex = 30
        Me.LblTrans.Text = "JOB CARD RETURN"
        Me.LblTrans.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'cboProject
        '
        Me.cboProject.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboProject.Location = New System.Drawing.Point(340, 39)
        Me.cboProject.Name = "cboProject"
        Me.cboProject.Size = New System.Drawing.Size(107, 18)
        Me.cboProject.TabIndex = 0
        '
        'CboCashCounter
        '
        Me.CboCashCounter.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboCashCounter.Location = New System.Drawing.Point(450, 39)
        Me.CboCashCounter.Name = "CboCashCounter"
        Me.CboCashCounter.Size = New System.Drawing.Size(107, 18)
        Me.CboCashCounter.TabIndex = 1
        '
        'CboBranch
        '
        Me.CboBranch.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboBranch.Location = New System.Drawing.Point(561, 39)
        Me.CboBranch.Name = "CboBranch"
        Me.CboBranch.Size = New System.Drawing.Size(109, 18)
        Me.CboBranch.TabIndex = 2
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(340, 65)
        Me.Label3.Name = "Label3"
        Me.Label3.TabIndex = 31
        Me.Label3.Text = "DATE"
        '
        'DtpTranDate
        '
        Me.DtpTranDate.CustomFormat = "dd/MMM/yyyy"
        Me.DtpTranDate.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DtpTranDate.Location = New System.Drawing.Point(374, 61)
        Me.DtpTranDate.Name = "DtpTranDate"
        Me.DtpTranDate.Size = New System.Drawing.Size(162, 17)
        Me.DtpTranDate.TabIndex = 3
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(541, 65)
        Me.Label2.Name = "Label2"
        Me.Label2.TabIndex = 32
        Me.Label2.Text = "JOB NO"
        '
        'CboJobCardNo
        '
        Me.CboJobCardNo.Enabled = False
        Me.CboJobCardNo.Location = New System.Drawing.Point(580, 61)
        Me.CboJobCardNo.Name = "CboJobCardNo"
        Me.CboJobCardNo.Size = New System.Drawing.Size(90, 18)
        Me.CboJobCardNo.TabIndex = 4
        '
        'DtpRDate
        '
        Me.DtpRDate.CustomFormat = "dd/MMM/yyyy"
        Me.DtpRDate.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DtpRDate.Location = New System.Drawing.Point(374, 61)
        Me.DtpRDate.Name = "DtpRDate"
        Me.DtpRDate.Size = New System.Drawing.Size(17, 17)
        Me.DtpRDate.TabIndex = 34
        Me.DtpRDate.Visible = False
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
        Me.FrameCustomer.Controls.Add(Me.TxtPanNo)
        Me.FrameCustomer.Location = New System.Drawing.Point(3, 36)
        Me.FrameCustomer.Name = "FrameCustomer"
        Me.FrameCustomer.Size = New System.Drawing.Size(333, 262)
        Me.FrameCustomer.TabIndex = 5
        Me.FrameCustomer.TabStop = False
        Me.FrameCustomer.Text = "CUSTOMER"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(5, 17)
        Me.Label6.Name = "Label6"
        Me.Label6.TabIndex = 20
        Me.Label6.Text = "Name"
        '
        'TxtName
        '
        Me.TxtName.Location = New System.Drawing.Point(60, 14)
        Me.TxtName.Name = "TxtName"
        Me.TxtName.Size = New System.Drawing.Size(269, 17)
        Me.TxtName.TabIndex = 0
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(5, 39)
        Me.Label8.Name = "Label8"
        Me.Label8.TabIndex = 21
        Me.Label8.Text = "CusCode"
        '
        'TxtCusCode
        '
        Me.TxtCusCode.Location = New System.Drawing.Point(60, 36)
        Me.TxtCusCode.Name = "TxtCusCode"
        Me.TxtCusCode.Size = New System.Drawing.Size(76, 17)
        Me.TxtCusCode.TabIndex = 1
        '
        'LblCo
        '
        Me.LblCo.AutoSize = True
        Me.LblCo.Location = New System.Drawing.Point(141, 39)
        Me.LblCo.Name = "LblCo"
        Me.LblCo.TabIndex = 22
        Me.LblCo.Text = "C/o"
        '
        'TxtCo
        '
        Me.TxtCo.Location = New System.Drawing.Point(167, 36)
        Me.TxtCo.Name = "TxtCo"
        Me.TxtCo.Size = New System.Drawing.Size(162, 17)
        Me.TxtCo.TabIndex = 2
        '
        'LblDoorNo
        '
        Me.LblDoorNo.AutoSize = True
        Me.LblDoorNo.Location = New System.Drawing.Point(5, 61)
        Me.LblDoorNo.Name = "LblDoorNo"
        Me.LblDoorNo.TabIndex = 23
        Me.LblDoorNo.Text = "Door No"
        '
        'TxtDoorNo
        '
        Me.TxtDoorNo.Location = New System.Drawing.Point(60, 58)
        Me.TxtDoorNo.Name = "TxtDoorNo"
        Me.TxtDoorNo.Size = New System.Drawing.Size(76, 17)
        Me.TxtDoorNo.TabIndex = 3
        '
        'LblAddress
        '
        Me.LblAddress.AutoSize = True
        Me.LblAddress.Location = New System.Drawing.Point(141, 61)
        Me.LblAddress.Name = "LblAddress"
        Me.LblAddress.TabIndex = 24
        Me.LblAddress.Text = "Address"
        '
        'TxtAddress1
        '
        Me.TxtAddress1.Location = New System.Drawing.Point(184, 58)
        Me.TxtAddress1.Name = "TxtAddress1"
        Me.TxtAddress1.Size = New System.Drawing.Size(144, 17)
        Me.TxtAddress1.TabIndex = 4
        '
        'Label52
        '
        Me.Label52.AutoSize = True
        Me.Label52.Location = New System.Drawing.Point(5, 83)
        Me.Label52.Name = "Label52"
        Me.Label52.TabIndex = 25
        Me.Label52.Text = "Address1"
        '
        'TxtAddress2
        '
        Me.TxtAddress2.Location = New System.Drawing.Point(60, 80)
        Me.TxtAddress2.Name = "TxtAddress2"
        Me.TxtAddress2.Size = New System.Drawing.Size(269, 17)
        Me.TxtAddress2.TabIndex = 5
        '
        'Label53
        '
        Me.Label53.AutoSize = True
        Me.Label53.Location = New System.Drawing.Point(5, 105)
        Me.Label53.Name = "Label53"
        Me.Label53.TabIndex = 26
        Me.Label53.Text = "Address2"
        '
        'TxtAddress3
        '
        Me.TxtAddress3.Location = New System.Drawing.Point(60, 102)
        Me.TxtAddress3.Name = "TxtAddress3"
        Me.TxtAddress3.Size = New System.Drawing.Size(269, 17)
        Me.TxtAddress3.TabIndex = 6
        '
        'LblArea
        '
        Me.LblArea.AutoSize = True
        Me.LblArea.Location = New System.Drawing.Point(5, 128)
        Me.LblArea.Name = "LblArea"
        Me.LblArea.TabIndex = 27
        Me.LblArea.Text = "Area"
        '
        'CboArea
        '
        Me.CboArea.Location = New System.Drawing.Point(60, 124)
        Me.CboArea.Name = "CboArea"
        Me.CboArea.Size = New System.Drawing.Size(269, 18)
        Me.CboArea.TabIndex = 7
        '
        'LblCity
        '
        Me.LblCity.AutoSize = True
        Me.LblCity.Location = New System.Drawing.Point(5, 150)
        Me.LblCity.Name = "LblCity"
        Me.LblCity.TabIndex = 28
        Me.LblCity.Text = "City"
        '
        'CboCity
        '
        Me.CboCity.Location = New System.Drawing.Point(60, 146)
        Me.CboCity.Name = "CboCity"
        Me.CboCity.Size = New System.Drawing.Size(153, 18)
        Me.CboCity.TabIndex = 8
        '
        'LblPincode
        '
        Me.LblPincode.AutoSize = True
        Me.LblPincode.Location = New System.Drawing.Point(218, 150)
        Me.LblPincode.Name = "LblPincode"
        Me.LblPincode.TabIndex = 29
        Me.LblPincode.Text = "Pincode"
        '
        'TxtPincode
        '
        Me.TxtPincode.Location = New System.Drawing.Point(260, 146)
        Me.TxtPincode.Name = "TxtPincode"
        Me.TxtPincode.Size = New System.Drawing.Size(68, 17)
        Me.TxtPincode.TabIndex = 9
        '
        'LblCellNo
        '
        Me.LblCellNo.AutoSize = True
        Me.LblCellNo.Location = New System.Drawing.Point(5, 172)
        Me.LblCellNo.Name = "LblCellNo"
        Me.LblCellNo.TabIndex = 30
        Me.LblCellNo.Text = "Cell No"
        '
        'TxtCellNo
        '
        Me.TxtCellNo.Location = New System.Drawing.Point(60, 168)
        Me.TxtCellNo.Name = "TxtCellNo"
        Me.TxtCellNo.Size = New System.Drawing.Size(110, 17)
        Me.TxtCellNo.TabIndex = 10
        '
        'Label54
        '
        Me.Label54.AutoSize = True
        Me.Label54.Location = New System.Drawing.Point(175, 172)
        Me.Label54.Name = "Label54"
        Me.Label54.TabIndex = 31
        Me.Label54.Text = "Phone"
        '
        'TxtPhone
        '
        Me.TxtPhone.Location = New System.Drawing.Point(212, 168)
        Me.TxtPhone.Name = "TxtPhone"
        Me.TxtPhone.Size = New System.Drawing.Size(116, 17)
        Me.TxtPhone.TabIndex = 11
        '
        'TxtPanNo
        '
        Me.TxtPanNo.Location = New System.Drawing.Point(60, 190)
        Me.TxtPanNo.Name = "TxtPanNo"
        Me.TxtPanNo.Size = New System.Drawing.Size(110, 17)
        Me.TxtPanNo.TabIndex = 12
        Me.TxtPanNo.Visible = False
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.Label9)
        Me.GroupBox2.Controls.Add(Me.DtpReadyDate)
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
        Me.GroupBox2.Location = New System.Drawing.Point(340, 82)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(330, 216)
        Me.GroupBox2.TabIndex = 6
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "JOB"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(5, 17)
        Me.Label9.Name = "Label9"
        Me.Label9.TabIndex = 40
        Me.Label9.Text = "RETURN DATE"
        '
        'DtpReadyDate
        '
        Me.DtpReadyDate.CustomFormat = "dd/MMM/yyyy"
        Me.DtpReadyDate.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DtpReadyDate.Location = New System.Drawing.Point(85, 14)
        Me.DtpReadyDate.Name = "DtpReadyDate"
        Me.DtpReadyDate.Size = New System.Drawing.Size(238, 17)
        Me.DtpReadyDate.TabIndex = 0
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(5, 39)
        Me.Label20.Name = "Label20"
        Me.Label20.TabIndex = 41
        Me.Label20.Text = "BRAND"
        '
        'CboBrand
        '
        Me.CboBrand.Location = New System.Drawing.Point(85, 36)
        Me.CboBrand.Name = "CboBrand"
        Me.CboBrand.Size = New System.Drawing.Size(238, 18)
        Me.CboBrand.TabIndex = 1
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(5, 61)
        Me.Label21.Name = "Label21"
        Me.Label21.TabIndex = 42
        Me.Label21.Text = "MODEL"
        '
        'CboModel
        '
        Me.CboModel.Location = New System.Drawing.Point(85, 58)
        Me.CboModel.Name = "CboModel"
        Me.CboModel.Size = New System.Drawing.Size(238, 18)
        Me.CboModel.TabIndex = 2
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(5, 83)
        Me.Label10.Name = "Label10"
        Me.Label10.TabIndex = 43
        Me.Label10.Text = "IMEI NO"
        '
        'CboIMEINo
        '
        Me.CboIMEINo.Location = New System.Drawing.Point(85, 80)
        Me.CboIMEINo.Name = "CboIMEINo"
        Me.CboIMEINo.Size = New System.Drawing.Size(238, 18)
        Me.CboIMEINo.TabIndex = 3
        '
        'Label45
        '
        Me.Label45.AutoSize = True
        Me.Label45.Location = New System.Drawing.Point(5, 105)
        Me.Label45.Name = "Label45"
        Me.Label45.TabIndex = 44
        Me.Label45.Text = "COMPLAINTS"
        '
        'CboCompalaints
        '
        Me.CboCompalaints.Location = New System.Drawing.Point(85, 102)
        Me.CboCompalaints.Name = "CboCompalaints"
        Me.CboCompalaints.Size = New System.Drawing.Size(238, 18)
        Me.CboCompalaints.TabIndex = 4
        '
        'Label46
        '
        Me.Label46.AutoSize = True
        Me.Label46.Location = New System.Drawing.Point(5, 128)
        Me.Label46.Name = "Label46"
        Me.Label46.TabIndex = 45
        Me.Label46.Text = "OTHERS"
        '
        'CboRemarks
        '
        Me.CboRemarks.Location = New System.Drawing.Point(85, 124)
        Me.CboRemarks.Name = "CboRemarks"
        Me.CboRemarks.Size = New System.Drawing.Size(238, 18)
        Me.CboRemarks.TabIndex = 5
        '
        'Label55
        '
        Me.Label55.AutoSize = True
        Me.Label55.Location = New System.Drawing.Point(5, 150)
        Me.Label55.Name = "Label55"
        Me.Label55.TabIndex = 46
        Me.Label55.Text = "RETURN BY"
        '
        'CboStaff
        '
        Me.CboStaff.Location = New System.Drawing.Point(85, 146)
        Me.CboStaff.Name = "CboStaff"
        Me.CboStaff.Size = New System.Drawing.Size(238, 18)
        Me.CboStaff.TabIndex = 6
        '
        'Label40
        '
        Me.Label40.AutoSize = True
        Me.Label40.Location = New System.Drawing.Point(5, 172)
        Me.Label40.Name = "Label40"
        Me.Label40.TabIndex = 47
        Me.Label40.Text = "EST AMOUNT"
        '
        'TxtEstAmount
        '
        Me.TxtEstAmount.Location = New System.Drawing.Point(85, 168)
        Me.TxtEstAmount.Name = "TxtEstAmount"
        Me.TxtEstAmount.Size = New System.Drawing.Size(76, 17)
        Me.TxtEstAmount.TabIndex = 7
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.Location = New System.Drawing.Point(167, 172)
        Me.Label34.Name = "Label34"
        Me.Label34.TabIndex = 48
        Me.Label34.Text = "ADVANCE"
        '
        'TxtAdvance
        '
        Me.TxtAdvance.Location = New System.Drawing.Point(230, 168)
        Me.TxtAdvance.Name = "TxtAdvance"
        Me.TxtAdvance.Size = New System.Drawing.Size(94, 17)
        Me.TxtAdvance.TabIndex = 8
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(5, 194)
        Me.Label4.Name = "Label4"
        Me.Label4.TabIndex = 49
        Me.Label4.Text = "FINAL AMOUNT"
        '
        'TxtFinalAmt
        '
        Me.TxtFinalAmt.Location = New System.Drawing.Point(85, 190)
        Me.TxtFinalAmt.Name = "TxtFinalAmt"
        Me.TxtFinalAmt.Size = New System.Drawing.Size(238, 17)
        Me.TxtFinalAmt.TabIndex = 9
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Navy
        Me.Label1.ForeColor = System.Drawing.Color.White
        Me.Label1.Location = New System.Drawing.Point(255, 305)
        Me.Label1.Name = "Label1"
        Me.Label1.TabIndex = 12
        Me.Label1.Text = "FROM DATE"
        '
        'DtpFrDate
        '
        Me.DtpFrDate.CustomFormat = "dd/MMM/yyyy"
        Me.DtpFrDate.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DtpFrDate.Location = New System.Drawing.Point(314, 303)
        Me.DtpFrDate.Name = "DtpFrDate"
        Me.DtpFrDate.Size = New System.Drawing.Size(94, 17)
        Me.DtpFrDate.TabIndex = 9
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.Color.Navy
        Me.Label5.ForeColor = System.Drawing.Color.White
        Me.Label5.Location = New System.Drawing.Point(415, 305)
        Me.Label5.Name = "Label5"
        Me.Label5.TabIndex = 13
        Me.Label5.Text = "TO DATE"
        '
        'DtpToDate
        '
        Me.DtpToDate.CustomFormat = "dd/MMM/yyyy"
        Me.DtpToDate.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DtpToDate.Location = New System.Drawing.Point(464, 303)
        Me.DtpToDate.Name = "DtpToDate"
        Me.DtpToDate.Size = New System.Drawing.Size(94, 17)
        Me.DtpToDate.TabIndex = 10
        '
        'ChkFilter
        '
        Me.ChkFilter.BackColor = System.Drawing.Color.Navy
        Me.ChkFilter.ForeColor = System.Drawing.Color.White
        Me.ChkFilter.Location = New System.Drawing.Point(566, 304)
        Me.ChkFilter.Name = "ChkFilter"
        Me.ChkFilter.Size = New System.Drawing.Size(94, 14)
        Me.ChkFilter.TabIndex = 11
        Me.ChkFilter.Text = "FILTER VIEW"
        '
        'Label7
        '
        Me.Label7.AutoSize = False
        Me.Label7.BackColor = System.Drawing.Color.Navy
        Me.Label7.ForeColor = System.Drawing.Color.White
        Me.Label7.Location = New System.Drawing.Point(3, 301)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(666, 20)
        Me.Label7.TabIndex = 33
        Me.Label7.Text = "  JOB CARD RETURN VIEW DETAILS"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Msf
        '
        Me.Msf.AllowEditing = False
        Me.Msf.Location = New System.Drawing.Point(3, 325)
        Me.Msf.Name = "Msf"
        Me.Msf.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.Row
        Me.Msf.Size = New System.Drawing.Size(666, 170)
        Me.Msf.TabIndex = 8
        '
        'SkTimer
        '
        Me.SkTimer.Interval = 1000
        '
        'FrmJobCardReturnEntry
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(673, 498)
        Me.Controls.Add(Me.cusflx)
        Me.Controls.Add(Me.GroupBox4)
        Me.Controls.Add(Me.LblTrans)
        Me.Controls.Add(Me.cboProject)
        Me.Controls.Add(Me.CboCashCounter)
        Me.Controls.Add(Me.CboBranch)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.DtpTranDate)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.CboJobCardNo)
        Me.Controls.Add(Me.DtpRDate)
        Me.Controls.Add(Me.FrameCustomer)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.DtpFrDate)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.DtpToDate)
        Me.Controls.Add(Me.ChkFilter)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Msf)
        Me.Name = "FrmJobCardReturnEntry"
        Me.Text = "JOB CARD RETURN"
        CType(Me.cusflx, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Msf, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.FrameCustomer.ResumeLayout(False)
        Me.FrameCustomer.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
