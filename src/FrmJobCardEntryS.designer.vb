Partial Class FrmJobCardEntryS
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmJobCardEntryS))
        Me.Label6 = New System.Windows.Forms.Label()
        Me.TxtPanNo = New System.Windows.Forms.TextBox()
        Me.TxtCusCode = New System.Windows.Forms.TextBox()
        Me.LblCity = New System.Windows.Forms.Label()
        Me.CboBrand = New System.Windows.Forms.ComboBox()
        Me.TxtPhone = New System.Windows.Forms.TextBox()
        Me.TxtAddress3 = New System.Windows.Forms.TextBox()
        Me.CboCity = New System.Windows.Forms.ComboBox()
        Me.CboArea = New System.Windows.Forms.ComboBox()
        Me.TxtAddress1 = New System.Windows.Forms.TextBox()
        Me.LblTrans = New System.Windows.Forms.Label()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.Label40 = New System.Windows.Forms.Label()
        Me.Label45 = New System.Windows.Forms.Label()
        Me.CmdSave = New System.Windows.Forms.Button()
        Me.CmdAdd = New System.Windows.Forms.Button()
        Me.TxtAddress2 = New System.Windows.Forms.TextBox()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.CmdView = New System.Windows.Forms.Button()
        Me.CmdEdit = New System.Windows.Forms.Button()
        Me.CmdDelete = New System.Windows.Forms.Button()
        Me.CmdExit = New System.Windows.Forms.Button()
        Me.cmdMain = New System.Windows.Forms.Button()
        Me.SkTimer = New System.Windows.Forms.Timer(Me.components)
        Me.cboProject = New System.Windows.Forms.ComboBox()
        Me.TxtDoorNo = New System.Windows.Forms.TextBox()
        Me.TxtCo = New System.Windows.Forms.TextBox()
        Me.CboCashCounter = New System.Windows.Forms.ComboBox()
        Me.TxtName = New System.Windows.Forms.TextBox()
        Me.ChkFilter = New System.Windows.Forms.CheckBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.TxtPincode = New System.Windows.Forms.TextBox()
        Me.TxtCellNo = New System.Windows.Forms.TextBox()
        Me.CboBranch = New System.Windows.Forms.ComboBox()
        Me.LblCellNo = New System.Windows.Forms.Label()
        Me.SKSaveFileDialog = New System.Windows.Forms.SaveFileDialog()
        Me.SKPrint = New System.Drawing.Printing.PrintDocument()
        Me.LblPincode = New System.Windows.Forms.Label()
        Me.DtpToDate = New System.Windows.Forms.DateTimePicker()
        Me.LblArea = New System.Windows.Forms.Label()
        Me.LblDoorNo = New System.Windows.Forms.Label()
        Me.LblCo = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label52 = New System.Windows.Forms.Label()
        Me.Msf = New C1.Win.C1FlexGrid.C1FlexGrid()
        Me.LblUserName = New System.Windows.Forms.Label()
        Me.Label53 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.CboModel = New System.Windows.Forms.ComboBox()
        Me.DtpFrDate = New System.Windows.Forms.DateTimePicker()
        Me.TxtEstAmount = New System.Windows.Forms.TextBox()
        Me.DtpRDate = New System.Windows.Forms.DateTimePicker()
        Me.DtpDueDate = New System.Windows.Forms.DateTimePicker()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.cusflx = New C1.Win.C1FlexGrid.C1FlexGrid()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.TxtJobCardNo = New System.Windows.Forms.TextBox()
        Me.DtpTranDate = New System.Windows.Forms.DateTimePicker()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.PhotoPicture1 = New System.Windows.Forms.PictureBox()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.cmdFile = New System.Windows.Forms.Button()
        Me.cmdSnap = New System.Windows.Forms.Button()
        Me.cmdphotoclear = New System.Windows.Forms.Button()
        Me.cmdCamara = New System.Windows.Forms.Button()
        Me.cmdCloseCamara = New System.Windows.Forms.Button()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.TxtBookNo = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.TxtFineness = New System.Windows.Forms.TextBox()
        Me.TxtModel = New System.Windows.Forms.TextBox()
        Me.FrameCustomer = New System.Windows.Forms.GroupBox()
        Me.PhotoPicture = New System.Windows.Forms.PictureBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label54 = New System.Windows.Forms.Label()
        Me.LblAddress = New System.Windows.Forms.Label()
        Me.CboIMEINo = New System.Windows.Forms.ComboBox()
        Me.Label55 = New System.Windows.Forms.Label()
        Me.CboStaff = New System.Windows.Forms.ComboBox()
        Me.TxtAdvance = New System.Windows.Forms.TextBox()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.CboRemarks = New System.Windows.Forms.ComboBox()
        Me.Label46 = New System.Windows.Forms.Label()
        Me.CboCompalaints = New System.Windows.Forms.ComboBox()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.TxtSNo = New System.Windows.Forms.TextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.TxtFiness = New System.Windows.Forms.TextBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.CboImport = New System.Windows.Forms.ComboBox()
        Me.CboModel1 = New System.Windows.Forms.ComboBox()
        Me.SKPrintDialog = New System.Windows.Forms.PrintDialog()
        Me.SKOpenFileDialog = New System.Windows.Forms.OpenFileDialog()
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog()
        Me.TxtPictPath = New System.Windows.Forms.TextBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.TxtBookNoV = New System.Windows.Forms.TextBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.TxtSNoV = New System.Windows.Forms.TextBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.TxtCellV = New System.Windows.Forms.TextBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.TxtNameV = New System.Windows.Forms.TextBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.TxtModelV = New System.Windows.Forms.TextBox()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.chkPreDefinedPaper = New System.Windows.Forms.CheckBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.TxtFineV = New System.Windows.Forms.TextBox()
        Me.GroupBox4.SuspendLayout()
        CType(Me.Msf, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cusflx, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox2.SuspendLayout()
        CType(Me.PhotoPicture1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel2.SuspendLayout()
        Me.FrameCustomer.SuspendLayout()
        CType(Me.PhotoPicture, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label6.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.Blue
        Me.Label6.Location = New System.Drawing.Point(-1, 16)
        Me.Label6.Name = "Label6"
        Me.Label6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label6.Size = New System.Drawing.Size(42, 16)
        Me.Label6.TabIndex = 63
        Me.Label6.Text = "Name"
        '
        'TxtPanNo
        '
        Me.TxtPanNo.AcceptsReturn = True
        Me.TxtPanNo.BackColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TxtPanNo.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TxtPanNo.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtPanNo.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TxtPanNo.Location = New System.Drawing.Point(339, 248)
        Me.TxtPanNo.MaxLength = 0
        Me.TxtPanNo.Name = "TxtPanNo"
        Me.TxtPanNo.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TxtPanNo.Size = New System.Drawing.Size(197, 26)
        Me.TxtPanNo.TabIndex = 61
        Me.TxtPanNo.Visible = False
        '
        'TxtCusCode
        '
        Me.TxtCusCode.AcceptsReturn = True
        Me.TxtCusCode.BackColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TxtCusCode.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TxtCusCode.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtCusCode.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TxtCusCode.Location = New System.Drawing.Point(60, 40)
        Me.TxtCusCode.MaxLength = 0
        Me.TxtCusCode.Name = "TxtCusCode"
        Me.TxtCusCode.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TxtCusCode.Size = New System.Drawing.Size(128, 26)
        Me.TxtCusCode.TabIndex = 8
        Me.TxtCusCode.Visible = False
        '
        'LblCity
        '
        Me.LblCity.AutoSize = True
        Me.LblCity.BackColor = System.Drawing.Color.Transparent
        Me.LblCity.Cursor = System.Windows.Forms.Cursors.Default
        Me.LblCity.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblCity.ForeColor = System.Drawing.Color.Blue
        Me.LblCity.Location = New System.Drawing.Point(-1, 191)
        Me.LblCity.Name = "LblCity"
        Me.LblCity.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LblCity.Size = New System.Drawing.Size(31, 16)
        Me.LblCity.TabIndex = 53
        Me.LblCity.Text = "City"
        Me.LblCity.Visible = False
        '
        'CboBrand
        '
        Me.CboBrand.BackColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.CboBrand.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboBrand.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CboBrand.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CboBrand.FormattingEnabled = True
        Me.CboBrand.Location = New System.Drawing.Point(642, 19)
        Me.CboBrand.Name = "CboBrand"
        Me.CboBrand.Size = New System.Drawing.Size(348, 28)
        Me.CboBrand.TabIndex = 20
        '
        'TxtPhone
        '
        Me.TxtPhone.AcceptsReturn = True
        Me.TxtPhone.BackColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TxtPhone.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TxtPhone.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtPhone.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TxtPhone.Location = New System.Drawing.Point(388, 215)
        Me.TxtPhone.MaxLength = 0
        Me.TxtPhone.Name = "TxtPhone"
        Me.TxtPhone.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TxtPhone.Size = New System.Drawing.Size(148, 26)
        Me.TxtPhone.TabIndex = 18
        Me.TxtPhone.Visible = False
        '
        'TxtAddress3
        '
        Me.TxtAddress3.AcceptsReturn = True
        Me.TxtAddress3.BackColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TxtAddress3.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TxtAddress3.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtAddress3.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TxtAddress3.Location = New System.Drawing.Point(60, 127)
        Me.TxtAddress3.MaxLength = 0
        Me.TxtAddress3.Name = "TxtAddress3"
        Me.TxtAddress3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TxtAddress3.Size = New System.Drawing.Size(476, 26)
        Me.TxtAddress3.TabIndex = 13
        Me.TxtAddress3.Visible = False
        '
        'CboCity
        '
        Me.CboCity.BackColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.CboCity.Cursor = System.Windows.Forms.Cursors.Default
        Me.CboCity.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CboCity.ForeColor = System.Drawing.SystemColors.WindowText
        Me.CboCity.Location = New System.Drawing.Point(60, 187)
        Me.CboCity.Name = "CboCity"
        Me.CboCity.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CboCity.Size = New System.Drawing.Size(272, 25)
        Me.CboCity.TabIndex = 15
        Me.CboCity.Visible = False
        '
        'CboArea
        '
        Me.CboArea.BackColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.CboArea.Cursor = System.Windows.Forms.Cursors.Default
        Me.CboArea.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CboArea.ForeColor = System.Drawing.SystemColors.WindowText
        Me.CboArea.Location = New System.Drawing.Point(60, 156)
        Me.CboArea.Name = "CboArea"
        Me.CboArea.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CboArea.Size = New System.Drawing.Size(476, 26)
        Me.CboArea.TabIndex = 14
        Me.CboArea.Visible = False
        '
        'TxtAddress1
        '
        Me.TxtAddress1.AcceptsReturn = True
        Me.TxtAddress1.BackColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TxtAddress1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TxtAddress1.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtAddress1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TxtAddress1.Location = New System.Drawing.Point(240, 69)
        Me.TxtAddress1.MaxLength = 0
        Me.TxtAddress1.Name = "TxtAddress1"
        Me.TxtAddress1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TxtAddress1.Size = New System.Drawing.Size(296, 26)
        Me.TxtAddress1.TabIndex = 11
        Me.TxtAddress1.Visible = False
        '
        'LblTrans
        '
        Me.LblTrans.BackColor = System.Drawing.Color.Navy
        Me.LblTrans.Font = New System.Drawing.Font("Times New Roman", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblTrans.ForeColor = System.Drawing.Color.White
        Me.LblTrans.Location = New System.Drawing.Point(672, 11)
        Me.LblTrans.Name = "LblTrans"
        Me.LblTrans.Size = New System.Drawing.Size(336, 26)
        Me.LblTrans.TabIndex = 660
        Me.LblTrans.Text = "JOB CARD ENTRY"
        Me.LblTrans.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label32
        '
        Me.Label32.BackColor = System.Drawing.Color.Transparent
        Me.Label32.Font = New System.Drawing.Font("Times New Roman", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label32.ForeColor = System.Drawing.Color.Blue
        Me.Label32.Location = New System.Drawing.Point(570, 59)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(140, 24)
        Me.Label32.TabIndex = 665
        Me.Label32.Text = "MD TO STAFF"
        Me.Label32.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Label32.Visible = False
        '
        'Timer1
        '
        Me.Timer1.Enabled = True
        '
        'Label40
        '
        Me.Label40.AutoSize = True
        Me.Label40.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label40.ForeColor = System.Drawing.Color.Blue
        Me.Label40.Location = New System.Drawing.Point(542, 427)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(97, 16)
        Me.Label40.TabIndex = 22
        Me.Label40.Text = "EST AMOUNT"
        Me.Label40.Visible = False
        '
        'Label45
        '
        Me.Label45.AutoSize = True
        Me.Label45.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label45.ForeColor = System.Drawing.Color.Blue
        Me.Label45.Location = New System.Drawing.Point(542, 341)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(94, 16)
        Me.Label45.TabIndex = 317
        Me.Label45.Text = "COMPLAINTS"
        Me.Label45.Visible = False
        '
        'CmdSave
        '
        Me.CmdSave.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.CmdSave.AutoEllipsis = True
        Me.CmdSave.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.CmdSave.BackColor = System.Drawing.Color.Transparent
        Me.CmdSave.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.CmdSave.Cursor = System.Windows.Forms.Cursors.Hand
        Me.CmdSave.FlatAppearance.BorderColor = System.Drawing.Color.DeepSkyBlue
        Me.CmdSave.FlatAppearance.CheckedBackColor = System.Drawing.Color.Transparent
        Me.CmdSave.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CmdSave.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmdSave.ForeColor = System.Drawing.Color.Blue
        Me.CmdSave.Image = CType(resources.GetObject("CmdSave.Image"), System.Drawing.Image)
        Me.CmdSave.Location = New System.Drawing.Point(98, 5)
        Me.CmdSave.Name = "CmdSave"
        Me.CmdSave.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmdSave.Size = New System.Drawing.Size(93, 25)
        Me.CmdSave.TabIndex = 1
        Me.CmdSave.Text = "&Save"
        Me.CmdSave.UseVisualStyleBackColor = False
        '
        'CmdAdd
        '
        Me.CmdAdd.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.CmdAdd.AutoEllipsis = True
        Me.CmdAdd.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.CmdAdd.BackColor = System.Drawing.Color.Transparent
        Me.CmdAdd.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.CmdAdd.Cursor = System.Windows.Forms.Cursors.Hand
        Me.CmdAdd.FlatAppearance.BorderColor = System.Drawing.Color.DeepSkyBlue
        Me.CmdAdd.FlatAppearance.CheckedBackColor = System.Drawing.Color.Transparent
        Me.CmdAdd.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CmdAdd.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmdAdd.ForeColor = System.Drawing.Color.Blue
        Me.CmdAdd.Image = CType(resources.GetObject("CmdAdd.Image"), System.Drawing.Image)
        Me.CmdAdd.Location = New System.Drawing.Point(4, 5)
        Me.CmdAdd.Name = "CmdAdd"
        Me.CmdAdd.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmdAdd.Size = New System.Drawing.Size(93, 25)
        Me.CmdAdd.TabIndex = 0
        Me.CmdAdd.Text = "&Add"
        Me.CmdAdd.UseVisualStyleBackColor = False
        '
        'TxtAddress2
        '
        Me.TxtAddress2.AcceptsReturn = True
        Me.TxtAddress2.BackColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TxtAddress2.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TxtAddress2.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtAddress2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TxtAddress2.Location = New System.Drawing.Point(60, 98)
        Me.TxtAddress2.MaxLength = 0
        Me.TxtAddress2.Name = "TxtAddress2"
        Me.TxtAddress2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TxtAddress2.Size = New System.Drawing.Size(476, 26)
        Me.TxtAddress2.TabIndex = 12
        Me.TxtAddress2.Visible = False
        '
        'GroupBox4
        '
        Me.GroupBox4.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.GroupBox4.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox4.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.GroupBox4.Controls.Add(Me.CmdSave)
        Me.GroupBox4.Controls.Add(Me.CmdView)
        Me.GroupBox4.Controls.Add(Me.CmdAdd)
        Me.GroupBox4.Controls.Add(Me.CmdEdit)
        Me.GroupBox4.Controls.Add(Me.CmdDelete)
        Me.GroupBox4.Controls.Add(Me.CmdExit)
        Me.GroupBox4.Controls.Add(Me.cmdMain)
        Me.GroupBox4.Location = New System.Drawing.Point(14, 6)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(575, 33)
        Me.GroupBox4.TabIndex = 661
        Me.GroupBox4.TabStop = False
        '
        'CmdView
        '
        Me.CmdView.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.CmdView.AutoEllipsis = True
        Me.CmdView.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.CmdView.BackColor = System.Drawing.Color.Transparent
        Me.CmdView.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.CmdView.Cursor = System.Windows.Forms.Cursors.Hand
        Me.CmdView.FlatAppearance.BorderColor = System.Drawing.Color.DeepSkyBlue
        Me.CmdView.FlatAppearance.CheckedBackColor = System.Drawing.Color.Transparent
        Me.CmdView.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CmdView.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmdView.ForeColor = System.Drawing.Color.Blue
        Me.CmdView.Image = CType(resources.GetObject("CmdView.Image"), System.Drawing.Image)
        Me.CmdView.Location = New System.Drawing.Point(380, 5)
        Me.CmdView.Name = "CmdView"
        Me.CmdView.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmdView.Size = New System.Drawing.Size(93, 25)
        Me.CmdView.TabIndex = 4
        Me.CmdView.Text = "&Report"
        Me.CmdView.UseVisualStyleBackColor = False
        '
        'CmdEdit
        '
        Me.CmdEdit.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.CmdEdit.AutoEllipsis = True
        Me.CmdEdit.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.CmdEdit.BackColor = System.Drawing.Color.Transparent
        Me.CmdEdit.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.CmdEdit.Cursor = System.Windows.Forms.Cursors.Hand
        Me.CmdEdit.FlatAppearance.BorderColor = System.Drawing.Color.DeepSkyBlue
        Me.CmdEdit.FlatAppearance.CheckedBackColor = System.Drawing.Color.Transparent
        Me.CmdEdit.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CmdEdit.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmdEdit.ForeColor = System.Drawing.Color.Blue
        Me.CmdEdit.Image = CType(resources.GetObject("CmdEdit.Image"), System.Drawing.Image)
        Me.CmdEdit.Location = New System.Drawing.Point(192, 5)
        Me.CmdEdit.Name = "CmdEdit"
        Me.CmdEdit.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmdEdit.Size = New System.Drawing.Size(93, 25)
        Me.CmdEdit.TabIndex = 2
        Me.CmdEdit.Text = "&Edit"
        Me.CmdEdit.UseVisualStyleBackColor = False
        '
        'CmdDelete
        '
        Me.CmdDelete.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.CmdDelete.AutoEllipsis = True
        Me.CmdDelete.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.CmdDelete.BackColor = System.Drawing.Color.Transparent
        Me.CmdDelete.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.CmdDelete.Cursor = System.Windows.Forms.Cursors.Hand
        Me.CmdDelete.FlatAppearance.BorderColor = System.Drawing.Color.DeepSkyBlue
        Me.CmdDelete.FlatAppearance.CheckedBackColor = System.Drawing.Color.Transparent
        Me.CmdDelete.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CmdDelete.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmdDelete.ForeColor = System.Drawing.Color.Blue
        Me.CmdDelete.Image = CType(resources.GetObject("CmdDelete.Image"), System.Drawing.Image)
        Me.CmdDelete.Location = New System.Drawing.Point(286, 5)
        Me.CmdDelete.Name = "CmdDelete"
        Me.CmdDelete.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmdDelete.Size = New System.Drawing.Size(93, 25)
        Me.CmdDelete.TabIndex = 3
        Me.CmdDelete.Text = "&Delete"
        Me.CmdDelete.UseVisualStyleBackColor = False
        '
        'CmdExit
        '
        Me.CmdExit.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.CmdExit.AutoEllipsis = True
        Me.CmdExit.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.CmdExit.BackColor = System.Drawing.Color.Transparent
        Me.CmdExit.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.CmdExit.Cursor = System.Windows.Forms.Cursors.Hand
        Me.CmdExit.FlatAppearance.BorderColor = System.Drawing.Color.DeepSkyBlue
        Me.CmdExit.FlatAppearance.CheckedBackColor = System.Drawing.Color.Transparent
        Me.CmdExit.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CmdExit.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmdExit.ForeColor = System.Drawing.Color.Blue
        Me.CmdExit.Image = CType(resources.GetObject("CmdExit.Image"), System.Drawing.Image)
        Me.CmdExit.Location = New System.Drawing.Point(474, 5)
        Me.CmdExit.Name = "CmdExit"
        Me.CmdExit.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmdExit.Size = New System.Drawing.Size(93, 25)
        Me.CmdExit.TabIndex = 5
        Me.CmdExit.Text = "E&xit"
        Me.CmdExit.UseVisualStyleBackColor = False
        '
        'cmdMain
        '
        Me.cmdMain.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.cmdMain.AutoEllipsis = True
        Me.cmdMain.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.cmdMain.BackColor = System.Drawing.Color.Transparent
        Me.cmdMain.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.cmdMain.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cmdMain.FlatAppearance.BorderColor = System.Drawing.Color.Red
        Me.cmdMain.FlatAppearance.BorderSize = 0
        Me.cmdMain.FlatAppearance.CheckedBackColor = System.Drawing.Color.Transparent
        Me.cmdMain.Font = New System.Drawing.Font("Microsoft Sans Serif", 13.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.World, CType(0, Byte), True)
        Me.cmdMain.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.cmdMain.Location = New System.Drawing.Point(53, 8)
        Me.cmdMain.Name = "cmdMain"
        Me.cmdMain.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdMain.Size = New System.Drawing.Size(43, 15)
        Me.cmdMain.TabIndex = 98
        Me.cmdMain.Text = "Main"
        Me.cmdMain.UseVisualStyleBackColor = False
        '
        'SkTimer
        '
        Me.SkTimer.Interval = 1000
        '
        'cboProject
        '
        Me.cboProject.BackColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.cboProject.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboProject.Enabled = False
        Me.cboProject.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.cboProject.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboProject.FormattingEnabled = True
        Me.cboProject.Location = New System.Drawing.Point(-29, 5)
        Me.cboProject.Name = "cboProject"
        Me.cboProject.Size = New System.Drawing.Size(71, 28)
        Me.cboProject.TabIndex = 673
        Me.cboProject.Visible = False
        '
        'TxtDoorNo
        '
        Me.TxtDoorNo.AcceptsReturn = True
        Me.TxtDoorNo.BackColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TxtDoorNo.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TxtDoorNo.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtDoorNo.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TxtDoorNo.Location = New System.Drawing.Point(60, 69)
        Me.TxtDoorNo.MaxLength = 0
        Me.TxtDoorNo.Name = "TxtDoorNo"
        Me.TxtDoorNo.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TxtDoorNo.Size = New System.Drawing.Size(128, 26)
        Me.TxtDoorNo.TabIndex = 10
        Me.TxtDoorNo.Visible = False
        '
        'TxtCo
        '
        Me.TxtCo.AcceptsReturn = True
        Me.TxtCo.BackColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TxtCo.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TxtCo.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtCo.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TxtCo.Location = New System.Drawing.Point(60, 40)
        Me.TxtCo.MaxLength = 0
        Me.TxtCo.Name = "TxtCo"
        Me.TxtCo.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TxtCo.Size = New System.Drawing.Size(349, 26)
        Me.TxtCo.TabIndex = 9
        Me.TxtCo.Visible = False
        '
        'CboCashCounter
        '
        Me.CboCashCounter.BackColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.CboCashCounter.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboCashCounter.Enabled = False
        Me.CboCashCounter.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.CboCashCounter.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CboCashCounter.FormattingEnabled = True
        Me.CboCashCounter.Location = New System.Drawing.Point(-29, 5)
        Me.CboCashCounter.Name = "CboCashCounter"
        Me.CboCashCounter.Size = New System.Drawing.Size(71, 28)
        Me.CboCashCounter.TabIndex = 659
        Me.CboCashCounter.Visible = False
        '
        'TxtName
        '
        Me.TxtName.AcceptsReturn = True
        Me.TxtName.BackColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TxtName.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TxtName.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtName.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TxtName.Location = New System.Drawing.Point(60, 11)
        Me.TxtName.MaxLength = 0
        Me.TxtName.Name = "TxtName"
        Me.TxtName.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TxtName.Size = New System.Drawing.Size(476, 26)
        Me.TxtName.TabIndex = 7
        '
        'ChkFilter
        '
        Me.ChkFilter.AutoSize = True
        Me.ChkFilter.BackColor = System.Drawing.Color.Navy
        Me.ChkFilter.Checked = True
        Me.ChkFilter.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ChkFilter.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        Me.ChkFilter.ForeColor = System.Drawing.Color.White
        Me.ChkFilter.Location = New System.Drawing.Point(917, 44)
        Me.ChkFilter.Name = "ChkFilter"
        Me.ChkFilter.Size = New System.Drawing.Size(73, 20)
        Me.ChkFilter.TabIndex = 670
        Me.ChkFilter.Text = "FILTER"
        Me.ChkFilter.UseVisualStyleBackColor = False
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.Color.Navy
        Me.Label7.Font = New System.Drawing.Font("Times New Roman", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.White
        Me.Label7.Location = New System.Drawing.Point(7, 40)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(1031, 57)
        Me.Label7.TabIndex = 672
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TxtPincode
        '
        Me.TxtPincode.AcceptsReturn = True
        Me.TxtPincode.BackColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TxtPincode.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TxtPincode.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtPincode.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TxtPincode.Location = New System.Drawing.Point(388, 186)
        Me.TxtPincode.MaxLength = 0
        Me.TxtPincode.Name = "TxtPincode"
        Me.TxtPincode.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TxtPincode.Size = New System.Drawing.Size(148, 26)
        Me.TxtPincode.TabIndex = 16
        Me.TxtPincode.Visible = False
        '
        'TxtCellNo
        '
        Me.TxtCellNo.AcceptsReturn = True
        Me.TxtCellNo.BackColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TxtCellNo.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TxtCellNo.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtCellNo.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TxtCellNo.Location = New System.Drawing.Point(60, 40)
        Me.TxtCellNo.MaxLength = 0
        Me.TxtCellNo.Name = "TxtCellNo"
        Me.TxtCellNo.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TxtCellNo.Size = New System.Drawing.Size(476, 26)
        Me.TxtCellNo.TabIndex = 17
        '
        'CboBranch
        '
        Me.CboBranch.BackColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.CboBranch.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboBranch.Enabled = False
        Me.CboBranch.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.CboBranch.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CboBranch.FormattingEnabled = True
        Me.CboBranch.Location = New System.Drawing.Point(-29, 5)
        Me.CboBranch.Name = "CboBranch"
        Me.CboBranch.Size = New System.Drawing.Size(71, 28)
        Me.CboBranch.TabIndex = 664
        Me.CboBranch.Visible = False
        '
        'LblCellNo
        '
        Me.LblCellNo.AutoSize = True
        Me.LblCellNo.BackColor = System.Drawing.Color.Transparent
        Me.LblCellNo.Cursor = System.Windows.Forms.Cursors.Default
        Me.LblCellNo.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblCellNo.ForeColor = System.Drawing.Color.Blue
        Me.LblCellNo.Location = New System.Drawing.Point(-1, 47)
        Me.LblCellNo.Name = "LblCellNo"
        Me.LblCellNo.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LblCellNo.Size = New System.Drawing.Size(50, 16)
        Me.LblCellNo.TabIndex = 55
        Me.LblCellNo.Text = "Cell No"
        '
        'LblPincode
        '
        Me.LblPincode.AutoSize = True
        Me.LblPincode.BackColor = System.Drawing.Color.Transparent
        Me.LblPincode.Cursor = System.Windows.Forms.Cursors.Default
        Me.LblPincode.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblPincode.ForeColor = System.Drawing.Color.Blue
        Me.LblPincode.Location = New System.Drawing.Point(332, 191)
        Me.LblPincode.Name = "LblPincode"
        Me.LblPincode.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LblPincode.Size = New System.Drawing.Size(55, 16)
        Me.LblPincode.TabIndex = 54
        Me.LblPincode.Text = "Pincode"
        Me.LblPincode.Visible = False
        '
        'DtpToDate
        '
        Me.DtpToDate.CalendarTitleForeColor = System.Drawing.SystemColors.Window
        Me.DtpToDate.CustomFormat = "dd/MMM/yyyy"
        Me.DtpToDate.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DtpToDate.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DtpToDate.Location = New System.Drawing.Point(785, 41)
        Me.DtpToDate.Name = "DtpToDate"
        Me.DtpToDate.Size = New System.Drawing.Size(124, 24)
        Me.DtpToDate.TabIndex = 669
        '
        'LblArea
        '
        Me.LblArea.AutoSize = True
        Me.LblArea.BackColor = System.Drawing.Color.Transparent
        Me.LblArea.Cursor = System.Windows.Forms.Cursors.Default
        Me.LblArea.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblArea.ForeColor = System.Drawing.Color.Blue
        Me.LblArea.Location = New System.Drawing.Point(-1, 162)
        Me.LblArea.Name = "LblArea"
        Me.LblArea.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LblArea.Size = New System.Drawing.Size(35, 16)
        Me.LblArea.TabIndex = 52
        Me.LblArea.Text = "Area"
        Me.LblArea.Visible = False
        '
        'LblDoorNo
        '
        Me.LblDoorNo.AutoSize = True
        Me.LblDoorNo.BackColor = System.Drawing.Color.Transparent
        Me.LblDoorNo.Cursor = System.Windows.Forms.Cursors.Default
        Me.LblDoorNo.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblDoorNo.ForeColor = System.Drawing.Color.Blue
        Me.LblDoorNo.Location = New System.Drawing.Point(-1, 74)
        Me.LblDoorNo.Name = "LblDoorNo"
        Me.LblDoorNo.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LblDoorNo.Size = New System.Drawing.Size(55, 16)
        Me.LblDoorNo.TabIndex = 51
        Me.LblDoorNo.Text = "Door No"
        Me.LblDoorNo.Visible = False
        '
        'LblCo
        '
        Me.LblCo.AutoSize = True
        Me.LblCo.BackColor = System.Drawing.Color.Transparent
        Me.LblCo.Cursor = System.Windows.Forms.Cursors.Default
        Me.LblCo.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblCo.ForeColor = System.Drawing.Color.Blue
        Me.LblCo.Location = New System.Drawing.Point(187, 47)
        Me.LblCo.Name = "LblCo"
        Me.LblCo.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LblCo.Size = New System.Drawing.Size(28, 16)
        Me.LblCo.TabIndex = 48
        Me.LblCo.Text = "C/o"
        Me.LblCo.Visible = False
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.Color.Navy
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.White
        Me.Label5.Location = New System.Drawing.Point(746, 46)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(27, 16)
        Me.Label5.TabIndex = 671
        Me.Label5.Text = "TO"
        '
        'Label52
        '
        Me.Label52.AutoSize = True
        Me.Label52.BackColor = System.Drawing.Color.Transparent
        Me.Label52.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label52.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label52.ForeColor = System.Drawing.Color.Blue
        Me.Label52.Location = New System.Drawing.Point(-1, 103)
        Me.Label52.Name = "Label52"
        Me.Label52.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label52.Size = New System.Drawing.Size(63, 16)
        Me.Label52.TabIndex = 56
        Me.Label52.Text = "Address1"
        Me.Label52.Visible = False
        '
        'Msf
        '
        Me.Msf.AllowEditing = False
        Me.Msf.BackColor = System.Drawing.Color.White
        Me.Msf.BorderStyle = C1.Win.C1FlexGrid.Util.BaseControls.BorderStyleEnum.XpThemes
        Me.Msf.ColumnInfo = "7,0,0,0,0,115,Columns:"
        Me.Msf.FocusRect = C1.Win.C1FlexGrid.FocusRectEnum.Solid
        Me.Msf.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Msf.Location = New System.Drawing.Point(6, 100)
        Me.Msf.Name = "Msf"
        Me.Msf.Rows.DefaultSize = 23
        Me.Msf.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.Row
        Me.Msf.Size = New System.Drawing.Size(1001, 579)
        Me.Msf.StyleInfo = resources.GetString("Msf.StyleInfo")
        Me.Msf.TabIndex = 666
        '
        'LblUserName
        '
        Me.LblUserName.BackColor = System.Drawing.Color.Transparent
        Me.LblUserName.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblUserName.ForeColor = System.Drawing.Color.Blue
        Me.LblUserName.Location = New System.Drawing.Point(-8, 690)
        Me.LblUserName.Name = "LblUserName"
        Me.LblUserName.Size = New System.Drawing.Size(490, 23)
        Me.LblUserName.TabIndex = 663
        Me.LblUserName.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label53
        '
        Me.Label53.AutoSize = True
        Me.Label53.BackColor = System.Drawing.Color.Transparent
        Me.Label53.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label53.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label53.ForeColor = System.Drawing.Color.Blue
        Me.Label53.Location = New System.Drawing.Point(-1, 133)
        Me.Label53.Name = "Label53"
        Me.Label53.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label53.Size = New System.Drawing.Size(63, 16)
        Me.Label53.TabIndex = 57
        Me.Label53.Text = "Address2"
        Me.Label53.Visible = False
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label8.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.Color.Blue
        Me.Label8.Location = New System.Drawing.Point(-1, 44)
        Me.Label8.Name = "Label8"
        Me.Label8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label8.Size = New System.Drawing.Size(61, 16)
        Me.Label8.TabIndex = 60
        Me.Label8.Text = "CusCode"
        Me.Label8.Visible = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Navy
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.White
        Me.Label1.Location = New System.Drawing.Point(539, 46)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(87, 16)
        Me.Label1.TabIndex = 668
        Me.Label1.Text = "DATE FROM"
        '
        'CboModel
        '
        Me.CboModel.BackColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.CboModel.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CboModel.FormattingEnabled = True
        Me.CboModel.Location = New System.Drawing.Point(642, -28)
        Me.CboModel.Name = "CboModel"
        Me.CboModel.Size = New System.Drawing.Size(351, 28)
        Me.CboModel.TabIndex = 21
        Me.CboModel.Visible = False
        '
        'DtpFrDate
        '
        Me.DtpFrDate.CalendarTitleForeColor = System.Drawing.SystemColors.Window
        Me.DtpFrDate.CustomFormat = "dd/MMM/yyyy"
        Me.DtpFrDate.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DtpFrDate.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DtpFrDate.Location = New System.Drawing.Point(622, 41)
        Me.DtpFrDate.Name = "DtpFrDate"
        Me.DtpFrDate.Size = New System.Drawing.Size(124, 24)
        Me.DtpFrDate.TabIndex = 667
        '
        'TxtEstAmount
        '
        Me.TxtEstAmount.BackColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TxtEstAmount.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtEstAmount.Location = New System.Drawing.Point(642, 422)
        Me.TxtEstAmount.Name = "TxtEstAmount"
        Me.TxtEstAmount.Size = New System.Drawing.Size(351, 26)
        Me.TxtEstAmount.TabIndex = 26
        Me.TxtEstAmount.Visible = False
        '
        'DtpRDate
        '
        Me.DtpRDate.CalendarTitleForeColor = System.Drawing.SystemColors.Window
        Me.DtpRDate.CustomFormat = "dd/MMM/yyyy"
        Me.DtpRDate.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DtpRDate.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DtpRDate.Location = New System.Drawing.Point(620, 311)
        Me.DtpRDate.Name = "DtpRDate"
        Me.DtpRDate.Size = New System.Drawing.Size(27, 26)
        Me.DtpRDate.TabIndex = 652
        Me.DtpRDate.Visible = False
        '
        'DtpDueDate
        '
        Me.DtpDueDate.CalendarTitleForeColor = System.Drawing.SystemColors.Window
        Me.DtpDueDate.Checked = False
        Me.DtpDueDate.CustomFormat = "dd/MMM/yyyy"
        Me.DtpDueDate.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DtpDueDate.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DtpDueDate.Location = New System.Drawing.Point(856, 305)
        Me.DtpDueDate.Name = "DtpDueDate"
        Me.DtpDueDate.ShowCheckBox = True
        Me.DtpDueDate.Size = New System.Drawing.Size(137, 26)
        Me.DtpDueDate.TabIndex = 19
        Me.DtpDueDate.Visible = False
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.Blue
        Me.Label9.Location = New System.Drawing.Point(541, -32)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(74, 16)
        Me.Label9.TabIndex = 650
        Me.Label9.Text = "DELIVERY"
        Me.Label9.Visible = False
        '
        'cusflx
        '
        Me.cusflx.AllowEditing = False
        Me.cusflx.ColumnInfo = "10,0,0,0,0,115,Columns:"
        Me.cusflx.Font = New System.Drawing.Font("Courier New", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cusflx.Location = New System.Drawing.Point(11, 154)
        Me.cusflx.Name = "cusflx"
        Me.cusflx.Rows.DefaultSize = 23
        Me.cusflx.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.RowRange
        Me.cusflx.Size = New System.Drawing.Size(54, 27)
        Me.cusflx.StyleInfo = resources.GetString("cusflx.StyleInfo")
        Me.cusflx.TabIndex = 648
        Me.cusflx.Visible = False
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.Blue
        Me.Label3.Location = New System.Drawing.Point(306, 25)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(95, 16)
        Me.Label3.TabIndex = 7
        Me.Label3.Text = "ENTRY DATE"
        '
        'TxtJobCardNo
        '
        Me.TxtJobCardNo.BackColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TxtJobCardNo.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtJobCardNo.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TxtJobCardNo.Location = New System.Drawing.Point(352, 20)
        Me.TxtJobCardNo.Name = "TxtJobCardNo"
        Me.TxtJobCardNo.Size = New System.Drawing.Size(183, 26)
        Me.TxtJobCardNo.TabIndex = 7
        Me.TxtJobCardNo.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.TxtJobCardNo.Visible = False
        '
        'DtpTranDate
        '
        Me.DtpTranDate.CalendarTitleForeColor = System.Drawing.SystemColors.Window
        Me.DtpTranDate.CustomFormat = "dd/MMM/yyyy"
        Me.DtpTranDate.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DtpTranDate.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DtpTranDate.Location = New System.Drawing.Point(409, 20)
        Me.DtpTranDate.Name = "DtpTranDate"
        Me.DtpTranDate.Size = New System.Drawing.Size(127, 26)
        Me.DtpTranDate.TabIndex = 6
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Blue
        Me.Label2.Location = New System.Drawing.Point(130, 25)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(40, 16)
        Me.Label2.TabIndex = 154
        Me.Label2.Text = "S.NO"
        '
        'GroupBox2
        '
        Me.GroupBox2.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.GroupBox2.Controls.Add(Me.PhotoPicture1)
        Me.GroupBox2.Controls.Add(Me.Panel2)
        Me.GroupBox2.Controls.Add(Me.Label10)
        Me.GroupBox2.Controls.Add(Me.TxtBookNo)
        Me.GroupBox2.Controls.Add(Me.Label4)
        Me.GroupBox2.Controls.Add(Me.TxtFineness)
        Me.GroupBox2.Controls.Add(Me.TxtModel)
        Me.GroupBox2.Controls.Add(Me.DtpRDate)
        Me.GroupBox2.Controls.Add(Me.DtpDueDate)
        Me.GroupBox2.Controls.Add(Me.Label9)
        Me.GroupBox2.Controls.Add(Me.Label3)
        Me.GroupBox2.Controls.Add(Me.DtpTranDate)
        Me.GroupBox2.Controls.Add(Me.Label2)
        Me.GroupBox2.Controls.Add(Me.FrameCustomer)
        Me.GroupBox2.Controls.Add(Me.CboIMEINo)
        Me.GroupBox2.Controls.Add(Me.Label55)
        Me.GroupBox2.Controls.Add(Me.CboStaff)
        Me.GroupBox2.Controls.Add(Me.CboBrand)
        Me.GroupBox2.Controls.Add(Me.TxtAdvance)
        Me.GroupBox2.Controls.Add(Me.Label34)
        Me.GroupBox2.Controls.Add(Me.CboRemarks)
        Me.GroupBox2.Controls.Add(Me.Label46)
        Me.GroupBox2.Controls.Add(Me.CboCompalaints)
        Me.GroupBox2.Controls.Add(Me.Label20)
        Me.GroupBox2.Controls.Add(Me.Label21)
        Me.GroupBox2.Controls.Add(Me.TxtEstAmount)
        Me.GroupBox2.Controls.Add(Me.CboModel)
        Me.GroupBox2.Controls.Add(Me.Label40)
        Me.GroupBox2.Controls.Add(Me.Label45)
        Me.GroupBox2.Controls.Add(Me.TxtSNo)
        Me.GroupBox2.Controls.Add(Me.TxtJobCardNo)
        Me.GroupBox2.Controls.Add(Me.Label12)
        Me.GroupBox2.Controls.Add(Me.TxtFiness)
        Me.GroupBox2.Controls.Add(Me.Label19)
        Me.GroupBox2.Controls.Add(Me.CboImport)
        Me.GroupBox2.Controls.Add(Me.CboModel1)
        Me.GroupBox2.Location = New System.Drawing.Point(12, 228)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(996, 296)
        Me.GroupBox2.TabIndex = 662
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Visible = False
        '
        'PhotoPicture1
        '
        Me.PhotoPicture1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PhotoPicture1.Image = CType(resources.GetObject("PhotoPicture1.Image"), System.Drawing.Image)
        Me.PhotoPicture1.Location = New System.Drawing.Point(2, 114)
        Me.PhotoPicture1.Name = "PhotoPicture1"
        Me.PhotoPicture1.Size = New System.Drawing.Size(51, 20)
        Me.PhotoPicture1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PhotoPicture1.TabIndex = 675
        Me.PhotoPicture1.TabStop = False
        Me.PhotoPicture1.Visible = False
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.Transparent
        Me.Panel2.Controls.Add(Me.cmdFile)
        Me.Panel2.Controls.Add(Me.cmdSnap)
        Me.Panel2.Controls.Add(Me.cmdphotoclear)
        Me.Panel2.Controls.Add(Me.cmdCamara)
        Me.Panel2.Controls.Add(Me.cmdCloseCamara)
        Me.Panel2.Location = New System.Drawing.Point(543, 77)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(95, 153)
        Me.Panel2.TabIndex = 662
        '
        'cmdFile
        '
        Me.cmdFile.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.cmdFile.AutoEllipsis = True
        Me.cmdFile.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.cmdFile.BackColor = System.Drawing.Color.LightGray
        Me.cmdFile.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.cmdFile.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cmdFile.FlatAppearance.BorderColor = System.Drawing.Color.DeepSkyBlue
        Me.cmdFile.FlatAppearance.CheckedBackColor = System.Drawing.Color.Transparent
        Me.cmdFile.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdFile.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdFile.ForeColor = System.Drawing.Color.Blue
        Me.cmdFile.Image = CType(resources.GetObject("cmdFile.Image"), System.Drawing.Image)
        Me.cmdFile.Location = New System.Drawing.Point(3, 8)
        Me.cmdFile.Name = "cmdFile"
        Me.cmdFile.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdFile.Size = New System.Drawing.Size(87, 32)
        Me.cmdFile.TabIndex = 255
        Me.cmdFile.Text = "FILE"
        Me.cmdFile.UseVisualStyleBackColor = False
        '
        'cmdSnap
        '
        Me.cmdSnap.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.cmdSnap.AutoEllipsis = True
        Me.cmdSnap.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.cmdSnap.BackColor = System.Drawing.Color.LightGray
        Me.cmdSnap.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.cmdSnap.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cmdSnap.FlatAppearance.BorderColor = System.Drawing.Color.DeepSkyBlue
        Me.cmdSnap.FlatAppearance.CheckedBackColor = System.Drawing.Color.Transparent
        Me.cmdSnap.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdSnap.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdSnap.ForeColor = System.Drawing.Color.Blue
        Me.cmdSnap.Image = CType(resources.GetObject("cmdSnap.Image"), System.Drawing.Image)
        Me.cmdSnap.Location = New System.Drawing.Point(3, 80)
        Me.cmdSnap.Name = "cmdSnap"
        Me.cmdSnap.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdSnap.Size = New System.Drawing.Size(87, 32)
        Me.cmdSnap.TabIndex = 252
        Me.cmdSnap.Text = "SNAP"
        Me.cmdSnap.UseVisualStyleBackColor = False
        '
        'cmdphotoclear
        '
        Me.cmdphotoclear.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.cmdphotoclear.AutoEllipsis = True
        Me.cmdphotoclear.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.cmdphotoclear.BackColor = System.Drawing.Color.LightGray
        Me.cmdphotoclear.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.cmdphotoclear.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cmdphotoclear.FlatAppearance.BorderColor = System.Drawing.Color.DeepSkyBlue
        Me.cmdphotoclear.FlatAppearance.CheckedBackColor = System.Drawing.Color.Transparent
        Me.cmdphotoclear.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdphotoclear.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdphotoclear.ForeColor = System.Drawing.Color.Blue
        Me.cmdphotoclear.Image = CType(resources.GetObject("cmdphotoclear.Image"), System.Drawing.Image)
        Me.cmdphotoclear.Location = New System.Drawing.Point(3, 116)
        Me.cmdphotoclear.Name = "cmdphotoclear"
        Me.cmdphotoclear.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdphotoclear.Size = New System.Drawing.Size(87, 32)
        Me.cmdphotoclear.TabIndex = 253
        Me.cmdphotoclear.Text = "CLEAR"
        Me.cmdphotoclear.UseVisualStyleBackColor = False
        '
        'cmdCamara
        '
        Me.cmdCamara.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.cmdCamara.AutoEllipsis = True
        Me.cmdCamara.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.cmdCamara.BackColor = System.Drawing.Color.LightGray
        Me.cmdCamara.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.cmdCamara.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cmdCamara.FlatAppearance.BorderColor = System.Drawing.Color.DeepSkyBlue
        Me.cmdCamara.FlatAppearance.CheckedBackColor = System.Drawing.Color.Transparent
        Me.cmdCamara.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdCamara.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdCamara.ForeColor = System.Drawing.Color.Blue
        Me.cmdCamara.Image = CType(resources.GetObject("cmdCamara.Image"), System.Drawing.Image)
        Me.cmdCamara.Location = New System.Drawing.Point(3, 44)
        Me.cmdCamara.Name = "cmdCamara"
        Me.cmdCamara.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdCamara.Size = New System.Drawing.Size(87, 32)
        Me.cmdCamara.TabIndex = 251
        Me.cmdCamara.Text = "CAMARA"
        Me.cmdCamara.UseVisualStyleBackColor = False
        '
        'cmdCloseCamara
        '
        Me.cmdCloseCamara.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.cmdCloseCamara.AutoEllipsis = True
        Me.cmdCloseCamara.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.cmdCloseCamara.BackColor = System.Drawing.Color.LightGray
        Me.cmdCloseCamara.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.cmdCloseCamara.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cmdCloseCamara.FlatAppearance.BorderColor = System.Drawing.Color.Red
        Me.cmdCloseCamara.FlatAppearance.BorderSize = 0
        Me.cmdCloseCamara.FlatAppearance.CheckedBackColor = System.Drawing.Color.Transparent
        Me.cmdCloseCamara.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdCloseCamara.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdCloseCamara.Location = New System.Drawing.Point(22, 119)
        Me.cmdCloseCamara.Name = "cmdCloseCamara"
        Me.cmdCloseCamara.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdCloseCamara.Size = New System.Drawing.Size(65, 22)
        Me.cmdCloseCamara.TabIndex = 254
        Me.cmdCloseCamara.Text = "Stop"
        Me.cmdCloseCamara.UseVisualStyleBackColor = False
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.BackColor = System.Drawing.Color.Transparent
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.Color.Blue
        Me.Label10.Location = New System.Drawing.Point(1, 26)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(45, 16)
        Me.Label10.TabIndex = 660
        Me.Label10.Text = "BOOK"
        '
        'TxtBookNo
        '
        Me.TxtBookNo.BackColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TxtBookNo.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtBookNo.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TxtBookNo.Location = New System.Drawing.Point(61, 20)
        Me.TxtBookNo.Name = "TxtBookNo"
        Me.TxtBookNo.Size = New System.Drawing.Size(65, 26)
        Me.TxtBookNo.TabIndex = 659
        Me.TxtBookNo.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.Blue
        Me.Label4.Location = New System.Drawing.Point(542, 270)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(75, 16)
        Me.Label4.TabIndex = 655
        Me.Label4.Text = "FINENESS"
        '
        'TxtFineness
        '
        Me.TxtFineness.BackColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TxtFineness.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtFineness.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TxtFineness.Location = New System.Drawing.Point(642, 261)
        Me.TxtFineness.Name = "TxtFineness"
        Me.TxtFineness.Size = New System.Drawing.Size(100, 31)
        Me.TxtFineness.TabIndex = 656
        Me.TxtFineness.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TxtModel
        '
        Me.TxtModel.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.TxtModel.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.TxtModel.BackColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TxtModel.Font = New System.Drawing.Font("Arial Unicode MS", 12.0!)
        Me.TxtModel.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TxtModel.Location = New System.Drawing.Point(642, 52)
        Me.TxtModel.MaxLength = 200
        Me.TxtModel.Multiline = True
        Me.TxtModel.Name = "TxtModel"
        Me.TxtModel.Size = New System.Drawing.Size(348, 175)
        Me.TxtModel.TabIndex = 654
        '
        'FrameCustomer
        '
        Me.FrameCustomer.Controls.Add(Me.PhotoPicture)
        Me.FrameCustomer.Controls.Add(Me.Label6)
        Me.FrameCustomer.Controls.Add(Me.TxtPanNo)
        Me.FrameCustomer.Controls.Add(Me.TxtCusCode)
        Me.FrameCustomer.Controls.Add(Me.LblCity)
        Me.FrameCustomer.Controls.Add(Me.TxtPhone)
        Me.FrameCustomer.Controls.Add(Me.TxtAddress3)
        Me.FrameCustomer.Controls.Add(Me.TxtAddress2)
        Me.FrameCustomer.Controls.Add(Me.CboCity)
        Me.FrameCustomer.Controls.Add(Me.CboArea)
        Me.FrameCustomer.Controls.Add(Me.TxtAddress1)
        Me.FrameCustomer.Controls.Add(Me.TxtDoorNo)
        Me.FrameCustomer.Controls.Add(Me.TxtCo)
        Me.FrameCustomer.Controls.Add(Me.TxtName)
        Me.FrameCustomer.Controls.Add(Me.TxtPincode)
        Me.FrameCustomer.Controls.Add(Me.TxtCellNo)
        Me.FrameCustomer.Controls.Add(Me.LblCellNo)
        Me.FrameCustomer.Controls.Add(Me.LblPincode)
        Me.FrameCustomer.Controls.Add(Me.LblArea)
        Me.FrameCustomer.Controls.Add(Me.LblDoorNo)
        Me.FrameCustomer.Controls.Add(Me.LblCo)
        Me.FrameCustomer.Controls.Add(Me.Label52)
        Me.FrameCustomer.Controls.Add(Me.Label53)
        Me.FrameCustomer.Controls.Add(Me.Label8)
        Me.FrameCustomer.Controls.Add(Me.Label11)
        Me.FrameCustomer.Controls.Add(Me.Label54)
        Me.FrameCustomer.Controls.Add(Me.LblAddress)
        Me.FrameCustomer.Location = New System.Drawing.Point(0, 45)
        Me.FrameCustomer.Name = "FrameCustomer"
        Me.FrameCustomer.Size = New System.Drawing.Size(541, 244)
        Me.FrameCustomer.TabIndex = 647
        Me.FrameCustomer.TabStop = False
        '
        'PhotoPicture
        '
        Me.PhotoPicture.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PhotoPicture.Image = CType(resources.GetObject("PhotoPicture.Image"), System.Drawing.Image)
        Me.PhotoPicture.Location = New System.Drawing.Point(95, 83)
        Me.PhotoPicture.Name = "PhotoPicture"
        Me.PhotoPicture.Size = New System.Drawing.Size(405, 145)
        Me.PhotoPicture.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PhotoPicture.TabIndex = 674
        Me.PhotoPicture.TabStop = False
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.BackColor = System.Drawing.Color.Transparent
        Me.Label11.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label11.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ForeColor = System.Drawing.Color.Blue
        Me.Label11.Location = New System.Drawing.Point(292, 251)
        Me.Label11.Name = "Label11"
        Me.Label11.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label11.Size = New System.Drawing.Size(47, 16)
        Me.Label11.TabIndex = 62
        Me.Label11.Text = "PanNo"
        Me.Label11.Visible = False
        '
        'Label54
        '
        Me.Label54.AutoSize = True
        Me.Label54.BackColor = System.Drawing.Color.Transparent
        Me.Label54.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label54.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label54.ForeColor = System.Drawing.Color.Blue
        Me.Label54.Location = New System.Drawing.Point(332, 220)
        Me.Label54.Name = "Label54"
        Me.Label54.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label54.Size = New System.Drawing.Size(45, 16)
        Me.Label54.TabIndex = 58
        Me.Label54.Text = "Phone"
        Me.Label54.Visible = False
        '
        'LblAddress
        '
        Me.LblAddress.AutoSize = True
        Me.LblAddress.BackColor = System.Drawing.Color.Transparent
        Me.LblAddress.Cursor = System.Windows.Forms.Cursors.Default
        Me.LblAddress.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblAddress.ForeColor = System.Drawing.Color.Blue
        Me.LblAddress.Location = New System.Drawing.Point(187, 73)
        Me.LblAddress.Name = "LblAddress"
        Me.LblAddress.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LblAddress.Size = New System.Drawing.Size(56, 16)
        Me.LblAddress.TabIndex = 50
        Me.LblAddress.Text = "Address"
        Me.LblAddress.Visible = False
        '
        'CboIMEINo
        '
        Me.CboIMEINo.BackColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.CboIMEINo.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CboIMEINo.FormattingEnabled = True
        Me.CboIMEINo.Location = New System.Drawing.Point(642, 306)
        Me.CboIMEINo.Name = "CboIMEINo"
        Me.CboIMEINo.Size = New System.Drawing.Size(351, 28)
        Me.CboIMEINo.TabIndex = 22
        Me.CboIMEINo.Visible = False
        '
        'Label55
        '
        Me.Label55.AutoSize = True
        Me.Label55.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label55.ForeColor = System.Drawing.Color.Blue
        Me.Label55.Location = New System.Drawing.Point(542, 399)
        Me.Label55.Name = "Label55"
        Me.Label55.Size = New System.Drawing.Size(97, 16)
        Me.Label55.TabIndex = 616
        Me.Label55.Text = "RECEIVED BY"
        Me.Label55.Visible = False
        '
        'CboStaff
        '
        Me.CboStaff.BackColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.CboStaff.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CboStaff.FormattingEnabled = True
        Me.CboStaff.Location = New System.Drawing.Point(642, 393)
        Me.CboStaff.Name = "CboStaff"
        Me.CboStaff.Size = New System.Drawing.Size(351, 28)
        Me.CboStaff.TabIndex = 25
        Me.CboStaff.Visible = False
        '
        'TxtAdvance
        '
        Me.TxtAdvance.BackColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TxtAdvance.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtAdvance.Location = New System.Drawing.Point(642, 449)
        Me.TxtAdvance.Name = "TxtAdvance"
        Me.TxtAdvance.Size = New System.Drawing.Size(351, 26)
        Me.TxtAdvance.TabIndex = 27
        Me.TxtAdvance.Visible = False
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label34.ForeColor = System.Drawing.Color.Blue
        Me.Label34.Location = New System.Drawing.Point(542, 454)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(73, 16)
        Me.Label34.TabIndex = 34
        Me.Label34.Text = "ADVANCE"
        Me.Label34.Visible = False
        '
        'CboRemarks
        '
        Me.CboRemarks.BackColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.CboRemarks.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CboRemarks.FormattingEnabled = True
        Me.CboRemarks.Location = New System.Drawing.Point(642, 364)
        Me.CboRemarks.Name = "CboRemarks"
        Me.CboRemarks.Size = New System.Drawing.Size(351, 28)
        Me.CboRemarks.TabIndex = 24
        Me.CboRemarks.Visible = False
        '
        'Label46
        '
        Me.Label46.AutoSize = True
        Me.Label46.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label46.ForeColor = System.Drawing.Color.Blue
        Me.Label46.Location = New System.Drawing.Point(542, 370)
        Me.Label46.Name = "Label46"
        Me.Label46.Size = New System.Drawing.Size(65, 16)
        Me.Label46.TabIndex = 319
        Me.Label46.Text = "OTHERS"
        Me.Label46.Visible = False
        '
        'CboCompalaints
        '
        Me.CboCompalaints.BackColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.CboCompalaints.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CboCompalaints.FormattingEnabled = True
        Me.CboCompalaints.Location = New System.Drawing.Point(642, 335)
        Me.CboCompalaints.Name = "CboCompalaints"
        Me.CboCompalaints.Size = New System.Drawing.Size(351, 28)
        Me.CboCompalaints.TabIndex = 23
        Me.CboCompalaints.Visible = False
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.ForeColor = System.Drawing.Color.Blue
        Me.Label20.Location = New System.Drawing.Point(542, 25)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(53, 16)
        Me.Label20.TabIndex = 29
        Me.Label20.Text = "METAL"
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label21.ForeColor = System.Drawing.Color.Blue
        Me.Label21.Location = New System.Drawing.Point(542, 58)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(55, 16)
        Me.Label21.TabIndex = 30
        Me.Label21.Text = "MODEL"
        '
        'TxtSNo
        '
        Me.TxtSNo.BackColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TxtSNo.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtSNo.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TxtSNo.Location = New System.Drawing.Point(176, 20)
        Me.TxtSNo.Name = "TxtSNo"
        Me.TxtSNo.Size = New System.Drawing.Size(120, 26)
        Me.TxtSNo.TabIndex = 5
        Me.TxtSNo.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.ForeColor = System.Drawing.Color.Blue
        Me.Label12.Location = New System.Drawing.Point(743, 310)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(114, 16)
        Me.Label12.TabIndex = 661
        Me.Label12.Text = "DELIVERY DATE"
        Me.Label12.Visible = False
        '
        'TxtFiness
        '
        Me.TxtFiness.BackColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TxtFiness.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtFiness.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TxtFiness.Location = New System.Drawing.Point(743, 263)
        Me.TxtFiness.Name = "TxtFiness"
        Me.TxtFiness.Size = New System.Drawing.Size(247, 26)
        Me.TxtFiness.TabIndex = 676
        Me.TxtFiness.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.BackColor = System.Drawing.Color.Transparent
        Me.Label19.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.ForeColor = System.Drawing.Color.Blue
        Me.Label19.Location = New System.Drawing.Point(542, 236)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(60, 16)
        Me.Label19.TabIndex = 677
        Me.Label19.Text = "IMPORT"
        '
        'CboImport
        '
        Me.CboImport.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.CboImport.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.CboImport.BackColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.CboImport.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CboImport.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CboImport.FormattingEnabled = True
        Me.CboImport.Location = New System.Drawing.Point(642, 231)
        Me.CboImport.Name = "CboImport"
        Me.CboImport.Size = New System.Drawing.Size(348, 28)
        Me.CboImport.TabIndex = 678
        '
        'CboModel1
        '
        Me.CboModel1.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.CboModel1.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.CboModel1.BackColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.CboModel1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CboModel1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CboModel1.FormattingEnabled = True
        Me.CboModel1.Location = New System.Drawing.Point(642, 52)
        Me.CboModel1.Name = "CboModel1"
        Me.CboModel1.Size = New System.Drawing.Size(348, 28)
        Me.CboModel1.TabIndex = 679
        Me.CboModel1.Visible = False
        '
        'SKPrintDialog
        '
        Me.SKPrintDialog.UseEXDialog = True
        '
        'SKOpenFileDialog
        '
        Me.SKOpenFileDialog.FileName = "OpenFileDialog1"
        '
        'TxtPictPath
        '
        Me.TxtPictPath.Location = New System.Drawing.Point(14, 339)
        Me.TxtPictPath.Name = "TxtPictPath"
        Me.TxtPictPath.Size = New System.Drawing.Size(550, 20)
        Me.TxtPictPath.TabIndex = 293
        Me.TxtPictPath.Visible = False
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.BackColor = System.Drawing.Color.Navy
        Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.ForeColor = System.Drawing.Color.White
        Me.Label13.Location = New System.Drawing.Point(263, 46)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(45, 16)
        Me.Label13.TabIndex = 677
        Me.Label13.Text = "BOOK"
        '
        'TxtBookNoV
        '
        Me.TxtBookNoV.BackColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TxtBookNoV.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtBookNoV.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TxtBookNoV.Location = New System.Drawing.Point(315, 40)
        Me.TxtBookNoV.Name = "TxtBookNoV"
        Me.TxtBookNoV.Size = New System.Drawing.Size(65, 26)
        Me.TxtBookNoV.TabIndex = 676
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.BackColor = System.Drawing.Color.Navy
        Me.Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.ForeColor = System.Drawing.Color.White
        Me.Label14.Location = New System.Drawing.Point(381, 45)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(40, 16)
        Me.Label14.TabIndex = 674
        Me.Label14.Text = "S.NO"
        '
        'TxtSNoV
        '
        Me.TxtSNoV.BackColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TxtSNoV.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtSNoV.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TxtSNoV.Location = New System.Drawing.Point(426, 40)
        Me.TxtSNoV.Name = "TxtSNoV"
        Me.TxtSNoV.Size = New System.Drawing.Size(110, 26)
        Me.TxtSNoV.TabIndex = 675
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.BackColor = System.Drawing.Color.Navy
        Me.Label15.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.ForeColor = System.Drawing.Color.White
        Me.Label15.Location = New System.Drawing.Point(9, 45)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(40, 16)
        Me.Label15.TabIndex = 678
        Me.Label15.Text = "CELL"
        '
        'TxtCellV
        '
        Me.TxtCellV.BackColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TxtCellV.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtCellV.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TxtCellV.Location = New System.Drawing.Point(54, 40)
        Me.TxtCellV.Name = "TxtCellV"
        Me.TxtCellV.Size = New System.Drawing.Size(209, 26)
        Me.TxtCellV.TabIndex = 679
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.BackColor = System.Drawing.Color.Navy
        Me.Label16.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.ForeColor = System.Drawing.Color.White
        Me.Label16.Location = New System.Drawing.Point(9, 75)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(47, 16)
        Me.Label16.TabIndex = 680
        Me.Label16.Text = "NAME"
        '
        'TxtNameV
        '
        Me.TxtNameV.BackColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TxtNameV.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtNameV.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TxtNameV.Location = New System.Drawing.Point(54, 70)
        Me.TxtNameV.Name = "TxtNameV"
        Me.TxtNameV.Size = New System.Drawing.Size(209, 26)
        Me.TxtNameV.TabIndex = 681
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.BackColor = System.Drawing.Color.Navy
        Me.Label17.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.ForeColor = System.Drawing.Color.White
        Me.Label17.Location = New System.Drawing.Point(263, 75)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(55, 16)
        Me.Label17.TabIndex = 682
        Me.Label17.Text = "MODEL"
        '
        'TxtModelV
        '
        Me.TxtModelV.BackColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TxtModelV.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtModelV.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TxtModelV.Location = New System.Drawing.Point(315, 70)
        Me.TxtModelV.Name = "TxtModelV"
        Me.TxtModelV.Size = New System.Drawing.Size(431, 26)
        Me.TxtModelV.TabIndex = 683
        '
        'Button1
        '
        Me.Button1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.Button1.AutoEllipsis = True
        Me.Button1.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.Button1.BackColor = System.Drawing.Color.Transparent
        Me.Button1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Button1.FlatAppearance.BorderColor = System.Drawing.Color.DeepSkyBlue
        Me.Button1.FlatAppearance.CheckedBackColor = System.Drawing.Color.Transparent
        Me.Button1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button1.ForeColor = System.Drawing.Color.Blue
        Me.Button1.Image = CType(resources.GetObject("Button1.Image"), System.Drawing.Image)
        Me.Button1.Location = New System.Drawing.Point(912, 71)
        Me.Button1.Name = "Button1"
        Me.Button1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Button1.Size = New System.Drawing.Size(93, 25)
        Me.Button1.TabIndex = 684
        Me.Button1.Text = "&View"
        Me.Button1.UseVisualStyleBackColor = False
        '
        'PictureBox1
        '
        Me.PictureBox1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(76, 553)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(533, 170)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox1.TabIndex = 675
        Me.PictureBox1.TabStop = False
        Me.PictureBox1.Visible = False
        '
        'chkPreDefinedPaper
        '
        Me.chkPreDefinedPaper.AutoSize = True
        Me.chkPreDefinedPaper.BackColor = System.Drawing.Color.Transparent
        Me.chkPreDefinedPaper.Checked = True
        Me.chkPreDefinedPaper.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkPreDefinedPaper.Location = New System.Drawing.Point(589, 15)
        Me.chkPreDefinedPaper.Name = "chkPreDefinedPaper"
        Me.chkPreDefinedPaper.Size = New System.Drawing.Size(77, 17)
        Me.chkPreDefinedPaper.TabIndex = 99
        Me.chkPreDefinedPaper.Text = "PlainPaper"
        Me.chkPreDefinedPaper.UseVisualStyleBackColor = False
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.BackColor = System.Drawing.Color.Navy
        Me.Label18.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.ForeColor = System.Drawing.Color.White
        Me.Label18.Location = New System.Drawing.Point(746, 75)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(38, 16)
        Me.Label18.TabIndex = 686
        Me.Label18.Text = "FINE"
        '
        'TxtFineV
        '
        Me.TxtFineV.BackColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TxtFineV.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtFineV.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TxtFineV.Location = New System.Drawing.Point(785, 70)
        Me.TxtFineV.Name = "TxtFineV"
        Me.TxtFineV.Size = New System.Drawing.Size(124, 26)
        Me.TxtFineV.TabIndex = 685
        '
        'FrmJobCardEntryS
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackgroundImage = My.Resources.Resources._30
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ClientSize = New System.Drawing.Size(1008, 730)
        Me.Controls.Add(Me.Label18)
        Me.Controls.Add(Me.TxtFineV)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.cusflx)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.TxtModelV)
        Me.Controls.Add(Me.TxtNameV)
        Me.Controls.Add(Me.Label15)
        Me.Controls.Add(Me.TxtCellV)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.TxtBookNoV)
        Me.Controls.Add(Me.Label14)
        Me.Controls.Add(Me.TxtSNoV)
        Me.Controls.Add(Me.Msf)
        Me.Controls.Add(Me.TxtPictPath)
        Me.Controls.Add(Me.DtpToDate)
        Me.Controls.Add(Me.DtpFrDate)
        Me.Controls.Add(Me.LblTrans)
        Me.Controls.Add(Me.GroupBox4)
        Me.Controls.Add(Me.cboProject)
        Me.Controls.Add(Me.CboCashCounter)
        Me.Controls.Add(Me.ChkFilter)
        Me.Controls.Add(Me.CboBranch)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.LblUserName)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Label32)
        Me.Controls.Add(Me.Label16)
        Me.Controls.Add(Me.Label17)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.chkPreDefinedPaper)
        Me.DoubleBuffered = True
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "FrmJobCardEntryS"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "JOB CARD ENTRY"
        Me.GroupBox4.ResumeLayout(False)
        CType(Me.Msf, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cusflx, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        CType(Me.PhotoPicture1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel2.ResumeLayout(False)
        Me.FrameCustomer.ResumeLayout(False)
        Me.FrameCustomer.PerformLayout()
        CType(Me.PhotoPicture, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
