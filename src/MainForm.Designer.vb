<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MainForm
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(MainForm))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.SKMainMenu = New System.Windows.Forms.MainMenu(Me.components)
        Me.MnuFile = New System.Windows.Forms.MenuItem()
        Me.MnuClear = New System.Windows.Forms.MenuItem()
        Me.m1 = New System.Windows.Forms.MenuItem()
        Me.MnuLogin = New System.Windows.Forms.MenuItem()
        Me.m2 = New System.Windows.Forms.MenuItem()
        Me.MnuYearSelect = New System.Windows.Forms.MenuItem()
        Me.m3 = New System.Windows.Forms.MenuItem()
        Me.MnuDataBaseUtility = New System.Windows.Forms.MenuItem()
        Me.m4 = New System.Windows.Forms.MenuItem()
        Me.MnuOperatorLogRelease = New System.Windows.Forms.MenuItem()
        Me.MenuItem113 = New System.Windows.Forms.MenuItem()
        Me.MnuSetup = New System.Windows.Forms.MenuItem()
        Me.MenuItem16 = New System.Windows.Forms.MenuItem()
        Me.MnuExit = New System.Windows.Forms.MenuItem()
        Me.MnuGeneralMaster = New System.Windows.Forms.MenuItem()
        Me.MnuGeneral = New System.Windows.Forms.MenuItem()
        Me.MnuSecurityMaster = New System.Windows.Forms.MenuItem()
        Me.MenuItem23 = New System.Windows.Forms.MenuItem()
        Me.MnuParamControl = New System.Windows.Forms.MenuItem()
        Me.MenuItem3 = New System.Windows.Forms.MenuItem()
        Me.MnuCashCounter = New System.Windows.Forms.MenuItem()
        Me.MenuItem4 = New System.Windows.Forms.MenuItem()
        Me.MnuHeadCreation = New System.Windows.Forms.MenuItem()
        Me.MenuItem2 = New System.Windows.Forms.MenuItem()
        Me.MnuRemarks = New System.Windows.Forms.MenuItem()
        Me.M41 = New System.Windows.Forms.MenuItem()
        Me.MnuStaff = New System.Windows.Forms.MenuItem()
        Me.MnuOperator = New System.Windows.Forms.MenuItem()
        Me.MenuItem10 = New System.Windows.Forms.MenuItem()
        Me.MnuDepartment = New System.Windows.Forms.MenuItem()
        Me.MenuItem230 = New System.Windows.Forms.MenuItem()
        Me.MnuDesignation = New System.Windows.Forms.MenuItem()
        Me.MenuItem1 = New System.Windows.Forms.MenuItem()
        Me.MnuYearEnd = New System.Windows.Forms.MenuItem()
        Me.MnuTransaction = New System.Windows.Forms.MenuItem()
        Me.MnuJobCardEntry = New System.Windows.Forms.MenuItem()
        Me.MenuItem8 = New System.Windows.Forms.MenuItem()
        Me.MnuJobCardReady = New System.Windows.Forms.MenuItem()
        Me.MenuItem9 = New System.Windows.Forms.MenuItem()
        Me.MnuJobCardDelivery = New System.Windows.Forms.MenuItem()
        Me.MenuItem5 = New System.Windows.Forms.MenuItem()
        Me.MnuJobCardReturn = New System.Windows.Forms.MenuItem()
        Me.MnuReport = New System.Windows.Forms.MenuItem()
        Me.MnuJobCardPending = New System.Windows.Forms.MenuItem()
        Me.MenuItem11 = New System.Windows.Forms.MenuItem()
        Me.MnuJobCardReadys = New System.Windows.Forms.MenuItem()
        Me.MenuItem12 = New System.Windows.Forms.MenuItem()
        Me.MnuJobCardDelivered = New System.Windows.Forms.MenuItem()
        Me.MenuItem13 = New System.Windows.Forms.MenuItem()
        Me.MnuJobCardStatus = New System.Windows.Forms.MenuItem()
        Me.MenuItem7 = New System.Windows.Forms.MenuItem()
        Me.MnuJobCardReturnReport = New System.Windows.Forms.MenuItem()
        Me.MenuItem6 = New System.Windows.Forms.MenuItem()
        Me.MnuGeneralSms = New System.Windows.Forms.MenuItem()
        Me.MnuExits = New System.Windows.Forms.MenuItem()
        Me.DataProduct = New System.Windows.Forms.DataGridView()
        Me.DtpServerDate = New System.Windows.Forms.DateTimePicker()
        Me.DtpFrDate = New System.Windows.Forms.DateTimePicker()
        Me.DtpToDate = New System.Windows.Forms.DateTimePicker()
        Me.lbllicense = New System.Windows.Forms.Label()
        Me.lblDateTime = New System.Windows.Forms.Label()
        Me.lblUserCode = New System.Windows.Forms.Label()
        Me.lblUserName = New System.Windows.Forms.Label()
        Me.ToolTip2 = New System.Windows.Forms.ToolTip(Me.components)
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.MenuItem22 = New System.Windows.Forms.MenuItem()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.Picture1 = New System.Windows.Forms.Panel()
        Me.LblProcess = New System.Windows.Forms.Label()
        Me.LinkLabel2 = New System.Windows.Forms.LinkLabel()
        Me.LinkLabel1 = New System.Windows.Forms.LinkLabel()
        Me.DtpFinancialYearFrDate = New System.Windows.Forms.DateTimePicker()
        Me.DtpFinancialYearToDate = New System.Windows.Forms.DateTimePicker()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        CType(Me.DataProduct, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Picture1.SuspendLayout()
        Me.SuspendLayout()
        '
        'SKMainMenu
        '
        Me.SKMainMenu.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MnuFile, Me.MnuGeneralMaster, Me.MnuTransaction, Me.MnuReport, Me.MnuExits})
        Me.SKMainMenu.RightToLeft = System.Windows.Forms.RightToLeft.No
        '
        'MnuFile
        '
        Me.MnuFile.Index = 0
        Me.MnuFile.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MnuClear, Me.m1, Me.MnuLogin, Me.m2, Me.MnuYearSelect, Me.m3, Me.MnuDataBaseUtility, Me.m4, Me.MnuOperatorLogRelease, Me.MenuItem113, Me.MnuSetup, Me.MenuItem16, Me.MnuExit})
        Me.MnuFile.Tag = "MnuFile"
        Me.MnuFile.Text = "FILE"
        '
        'MnuClear
        '
        Me.MnuClear.Index = 0
        Me.MnuClear.Tag = "MnuClear"
        Me.MnuClear.Text = "CLEAR"
        '
        'm1
        '
        Me.m1.Index = 1
        Me.m1.Tag = "m1"
        Me.m1.Text = "-"
        '
        'MnuLogin
        '
        Me.MnuLogin.Index = 2
        Me.MnuLogin.Tag = "MnuLogin"
        Me.MnuLogin.Text = "LOGIN"
        '
        'm2
        '
        Me.m2.Index = 3
        Me.m2.Tag = "m2"
        Me.m2.Text = "-"
        '
        'MnuYearSelect
        '
        Me.MnuYearSelect.Index = 4
        Me.MnuYearSelect.Tag = "MnuYearSelect"
        Me.MnuYearSelect.Text = "YEAR SELECTION"
        '
        'm3
        '
        Me.m3.Index = 5
        Me.m3.Tag = "m3"
        Me.m3.Text = "-"
        '
        'MnuDataBaseUtility
        '
        Me.MnuDataBaseUtility.Index = 6
        Me.MnuDataBaseUtility.Tag = "MnuDataBaseUtility"
        Me.MnuDataBaseUtility.Text = "UTILITY"
        '
        'm4
        '
        Me.m4.Index = 7
        Me.m4.Tag = "m4"
        Me.m4.Text = "-"
        '
        'MnuOperatorLogRelease
        '
        Me.MnuOperatorLogRelease.Index = 8
        Me.MnuOperatorLogRelease.Tag = "MnuOperatorLogRelease"
        Me.MnuOperatorLogRelease.Text = "OPERATOR LOG RELEASE"
        '
        'MenuItem113
        '
        Me.MenuItem113.Index = 9
        Me.MenuItem113.Tag = "MenuItem113"
        Me.MenuItem113.Text = "-"
        '
        'MnuSetup
        '
        Me.MnuSetup.Index = 10
        Me.MnuSetup.Tag = "MnuSetup"
        Me.MnuSetup.Text = "SETUP"
        '
        'MenuItem16
        '
        Me.MenuItem16.Index = 11
        Me.MenuItem16.Tag = "MenuItem16"
        Me.MenuItem16.Text = "-"
        '
        'MnuExit
        '
        Me.MnuExit.Index = 12
        Me.MnuExit.Tag = "MnuExit"
        Me.MnuExit.Text = "EXIT"
        '
        'MnuGeneralMaster
        '
        Me.MnuGeneralMaster.Index = 1
        Me.MnuGeneralMaster.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MnuGeneral, Me.M41, Me.MnuStaff, Me.MenuItem1, Me.MnuYearEnd})
        Me.MnuGeneralMaster.Tag = "MnuGeneralMaster"
        Me.MnuGeneralMaster.Text = "MASTER"
        '
        'MnuGeneral
        '
        Me.MnuGeneral.Index = 0
        Me.MnuGeneral.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MnuSecurityMaster, Me.MenuItem23, Me.MnuParamControl, Me.MenuItem3, Me.MnuCashCounter, Me.MenuItem4, Me.MnuHeadCreation, Me.MenuItem2, Me.MnuRemarks})
        Me.MnuGeneral.Tag = "MnuGeneral"
        Me.MnuGeneral.Text = "GENERAL"
        '
        'MnuSecurityMaster
        '
        Me.MnuSecurityMaster.Index = 0
        Me.MnuSecurityMaster.Tag = "MnuSecurityMaster"
        Me.MnuSecurityMaster.Text = "SECURITY MASTER"
        '
        'MenuItem23
        '
        Me.MenuItem23.Index = 1
        Me.MenuItem23.Tag = "MenuItem23"
        Me.MenuItem23.Text = "-"
        '
        'MnuParamControl
        '
        Me.MnuParamControl.Index = 2
        Me.MnuParamControl.Tag = "MnuParamControl"
        Me.MnuParamControl.Text = "CONTROLS"
        '
        'MenuItem3
        '
        Me.MenuItem3.Index = 3
        Me.MenuItem3.Tag = "MenuItem3"
        Me.MenuItem3.Text = "-"
        '
        'MnuCashCounter
        '
        Me.MnuCashCounter.Index = 4
        Me.MnuCashCounter.Tag = "MnuCashCounter"
        Me.MnuCashCounter.Text = "CASH COUNTER"
        '
        'MenuItem4
        '
        Me.MenuItem4.Index = 5
        Me.MenuItem4.Tag = "MenuItem4"
        Me.MenuItem4.Text = "-"
        '
        'MnuHeadCreation
        '
        Me.MnuHeadCreation.Index = 6
        Me.MnuHeadCreation.Tag = "MnuHeadCreation"
        Me.MnuHeadCreation.Text = "ACCOUNT HEAD"
        '
        'MenuItem2
        '
        Me.MenuItem2.Index = 7
        Me.MenuItem2.Tag = "MenuItem2"
        Me.MenuItem2.Text = "-"
        '
        'MnuRemarks
        '
        Me.MnuRemarks.Index = 8
        Me.MnuRemarks.Tag = "MnuRemarks"
        Me.MnuRemarks.Text = "REMARKS"
        '
        'M41
        '
        Me.M41.Index = 1
        Me.M41.Tag = "M41"
        Me.M41.Text = "-"
        '
        'MnuStaff
        '
        Me.MnuStaff.Index = 2
        Me.MnuStaff.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MnuOperator, Me.MenuItem10, Me.MnuDepartment, Me.MenuItem230, Me.MnuDesignation})
        Me.MnuStaff.Tag = "MnuStaff"
        Me.MnuStaff.Text = "STAFF"
        '
        'MnuOperator
        '
        Me.MnuOperator.Index = 0
        Me.MnuOperator.Tag = "MnuOperator"
        Me.MnuOperator.Text = "OPERATOR / STAFF"
        '
        'MenuItem10
        '
        Me.MenuItem10.Index = 1
        Me.MenuItem10.Tag = "MenuItem10"
        Me.MenuItem10.Text = "-"
        '
        'MnuDepartment
        '
        Me.MnuDepartment.Index = 2
        Me.MnuDepartment.Tag = "MnuDepartment"
        Me.MnuDepartment.Text = "DEPARTMENT"
        '
        'MenuItem230
        '
        Me.MenuItem230.Index = 3
        Me.MenuItem230.Tag = "MenuItem230"
        Me.MenuItem230.Text = "-"
        '
        'MnuDesignation
        '
        Me.MnuDesignation.Index = 4
        Me.MnuDesignation.Tag = "MnuDesignation"
        Me.MnuDesignation.Text = "DESIGNATION"
        '
        'MenuItem1
        '
        Me.MenuItem1.Index = 3
        Me.MenuItem1.Tag = "MenuItem1"
        Me.MenuItem1.Text = "-"
        '
        'MnuYearEnd
        '
        Me.MnuYearEnd.Index = 4
        Me.MnuYearEnd.Tag = "MnuYearEnd"
        Me.MnuYearEnd.Text = "YEAR END"
        '
        'MnuTransaction
        '
        Me.MnuTransaction.Index = 2
        Me.MnuTransaction.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MnuJobCardEntry, Me.MenuItem8, Me.MnuJobCardReady, Me.MenuItem9, Me.MnuJobCardDelivery, Me.MenuItem5, Me.MnuJobCardReturn})
        Me.MnuTransaction.Tag = "MnuTransaction"
        Me.MnuTransaction.Text = "TRANSACTION"
        '
        'MnuJobCardEntry
        '
        Me.MnuJobCardEntry.Index = 0
        Me.MnuJobCardEntry.Tag = "MnuJobCardEntry"
        Me.MnuJobCardEntry.Text = "JOB CARD ENTRY"
        '
        'MenuItem8
        '
        Me.MenuItem8.Index = 1
        Me.MenuItem8.Tag = "MenuItem8"
        Me.MenuItem8.Text = "-"
        '
        'MnuJobCardReady
        '
        Me.MnuJobCardReady.Index = 2
        Me.MnuJobCardReady.Tag = "MnuJobCardReady"
        Me.MnuJobCardReady.Text = "JOB CARD READY"
        '
        'MenuItem9
        '
        Me.MenuItem9.Index = 3
        Me.MenuItem9.Tag = "MenuItem9"
        Me.MenuItem9.Text = "-"
        '
        'MnuJobCardDelivery
        '
        Me.MnuJobCardDelivery.Index = 4
        Me.MnuJobCardDelivery.Tag = "MnuJobCardDelivery"
        Me.MnuJobCardDelivery.Text = "JOB CARD DELIVERY"
        '
        'MenuItem5
        '
        Me.MenuItem5.Index = 5
        Me.MenuItem5.Tag = "MenuItem5"
        Me.MenuItem5.Text = "-"
        '
        'MnuJobCardReturn
        '
        Me.MnuJobCardReturn.Index = 6
        Me.MnuJobCardReturn.Tag = "MnuJobCardReturn"
        Me.MnuJobCardReturn.Text = "JOB CARD RETURN"
        '
        'MnuReport
        '
        Me.MnuReport.Index = 3
        Me.MnuReport.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MnuJobCardPending, Me.MenuItem11, Me.MnuJobCardReadys, Me.MenuItem12, Me.MnuJobCardDelivered, Me.MenuItem13, Me.MnuJobCardStatus, Me.MenuItem7, Me.MnuJobCardReturnReport, Me.MenuItem6, Me.MnuGeneralSms})
        Me.MnuReport.Tag = "MnuReport"
        Me.MnuReport.Text = "REPORT"
        '
        'MnuJobCardPending
        '
        Me.MnuJobCardPending.Index = 0
        Me.MnuJobCardPending.Tag = "MnuJobCardPending"
        Me.MnuJobCardPending.Text = "JOB CARD PENIDNG"
        '
        'MenuItem11
        '
        Me.MenuItem11.Index = 1
        Me.MenuItem11.Tag = "MenuItem11"
        Me.MenuItem11.Text = "-"
        '
        'MnuJobCardReadys
        '
        Me.MnuJobCardReadys.Index = 2
        Me.MnuJobCardReadys.Tag = "MnuJobCardReadys"
        Me.MnuJobCardReadys.Text = "JOB CARD READY"
        '
        'MenuItem12
        '
        Me.MenuItem12.Index = 3
        Me.MenuItem12.Tag = "MenuItem12"
        Me.MenuItem12.Text = "-"
        '
        'MnuJobCardDelivered
        '
        Me.MnuJobCardDelivered.Index = 4
        Me.MnuJobCardDelivered.Tag = "MnuJobCardDelivered"
        Me.MnuJobCardDelivered.Text = "JOB CARD DELIVERED"
        '
        'MenuItem13
        '
        Me.MenuItem13.Index = 5
        Me.MenuItem13.Tag = "MenuItem13"
        Me.MenuItem13.Text = "-"
        '
        'MnuJobCardStatus
        '
        Me.MnuJobCardStatus.Index = 6
        Me.MnuJobCardStatus.Tag = "MnuJobCardStatus"
        Me.MnuJobCardStatus.Text = "JOB CARD STATUS"
        '
        'MenuItem7
        '
        Me.MenuItem7.Index = 7
        Me.MenuItem7.Tag = "MenuItem7"
        Me.MenuItem7.Text = "-"
        '
        'MnuJobCardReturnReport
        '
        Me.MnuJobCardReturnReport.Index = 8
        Me.MnuJobCardReturnReport.Tag = "MnuJobCardReturnReport"
        Me.MnuJobCardReturnReport.Text = "JOB CARD RETURN"
        '
        'MenuItem6
        '
        Me.MenuItem6.Index = 9
        Me.MenuItem6.Tag = "MenuItem6"
        Me.MenuItem6.Text = "-"
        '
        'MnuGeneralSms
        '
        Me.MnuGeneralSms.Index = 10
        Me.MnuGeneralSms.Tag = "MnuGeneralSms"
        Me.MnuGeneralSms.Text = "GENERAL SMS"
        '
        'MnuExits
        '
        Me.MnuExits.Index = 4
        Me.MnuExits.Tag = "MnuExits"
        Me.MnuExits.Text = "EXIT"
        '
        'DataProduct
        '
        Me.DataProduct.AllowUserToDeleteRows = False
        Me.DataProduct.AllowUserToResizeColumns = False
        Me.DataProduct.AllowUserToResizeRows = False
        Me.DataProduct.BackgroundColor = System.Drawing.Color.LightSteelBlue
        Me.DataProduct.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataProduct.Location = New System.Drawing.Point(713, 152)
        Me.DataProduct.Name = "DataProduct"
        Me.DataProduct.ReadOnly = True
        Me.DataProduct.RowHeadersVisible = False
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DataProduct.RowsDefaultCellStyle = DataGridViewCellStyle3
        Me.DataProduct.Size = New System.Drawing.Size(372, 614)
        Me.DataProduct.TabIndex = 86
        '
        'DtpServerDate
        '
        Me.DtpServerDate.CalendarTitleForeColor = System.Drawing.SystemColors.Window
        Me.DtpServerDate.CustomFormat = "dd/MMM/yyyy"
        Me.DtpServerDate.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DtpServerDate.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DtpServerDate.Location = New System.Drawing.Point(679, 490)
        Me.DtpServerDate.Name = "DtpServerDate"
        Me.DtpServerDate.Size = New System.Drawing.Size(90, 20)
        Me.DtpServerDate.TabIndex = 87
        Me.DtpServerDate.Visible = False
        '
        'DtpFrDate
        '
        Me.DtpFrDate.CalendarTitleForeColor = System.Drawing.SystemColors.Window
        Me.DtpFrDate.CustomFormat = "dd/MMM/yyyy"
        Me.DtpFrDate.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DtpFrDate.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DtpFrDate.Location = New System.Drawing.Point(94, 233)
        Me.DtpFrDate.Name = "DtpFrDate"
        Me.DtpFrDate.Size = New System.Drawing.Size(90, 20)
        Me.DtpFrDate.TabIndex = 37
        Me.DtpFrDate.Visible = False
        '
        'DtpToDate
        '
        Me.DtpToDate.CalendarTitleForeColor = System.Drawing.SystemColors.Window
        Me.DtpToDate.CustomFormat = "dd/MMM/yyyy"
        Me.DtpToDate.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DtpToDate.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DtpToDate.Location = New System.Drawing.Point(190, 233)
        Me.DtpToDate.Name = "DtpToDate"
        Me.DtpToDate.Size = New System.Drawing.Size(90, 20)
        Me.DtpToDate.TabIndex = 38
        Me.DtpToDate.Visible = False
        '
        'lbllicense
        '
        Me.lbllicense.AutoSize = True
        Me.lbllicense.BackColor = System.Drawing.Color.Transparent
        Me.lbllicense.Font = New System.Drawing.Font("Times New Roman", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbllicense.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbllicense.Location = New System.Drawing.Point(87, 119)
        Me.lbllicense.Name = "lbllicense"
        Me.lbllicense.Size = New System.Drawing.Size(87, 22)
        Me.lbllicense.TabIndex = 35
        Me.lbllicense.Text = "License : "
        Me.lbllicense.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblDateTime
        '
        Me.lblDateTime.AutoSize = True
        Me.lblDateTime.BackColor = System.Drawing.Color.Transparent
        Me.lblDateTime.Font = New System.Drawing.Font("Times New Roman", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDateTime.ForeColor = System.Drawing.Color.Blue
        Me.lblDateTime.Location = New System.Drawing.Point(88, 104)
        Me.lblDateTime.Name = "lblDateTime"
        Me.lblDateTime.Size = New System.Drawing.Size(0, 22)
        Me.lblDateTime.TabIndex = 33
        Me.lblDateTime.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblUserCode
        '
        Me.lblUserCode.BackColor = System.Drawing.Color.Transparent
        Me.lblUserCode.Font = New System.Drawing.Font("Times New Roman", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblUserCode.ForeColor = System.Drawing.Color.Blue
        Me.lblUserCode.Location = New System.Drawing.Point(88, 79)
        Me.lblUserCode.Name = "lblUserCode"
        Me.lblUserCode.Size = New System.Drawing.Size(121, 23)
        Me.lblUserCode.TabIndex = 32
        Me.lblUserCode.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblUserCode.Visible = False
        '
        'lblUserName
        '
        Me.lblUserName.AutoSize = True
        Me.lblUserName.BackColor = System.Drawing.Color.Transparent
        Me.lblUserName.Font = New System.Drawing.Font("Times New Roman", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblUserName.ForeColor = System.Drawing.Color.Blue
        Me.lblUserName.Location = New System.Drawing.Point(88, 104)
        Me.lblUserName.Name = "lblUserName"
        Me.lblUserName.Size = New System.Drawing.Size(0, 22)
        Me.lblUserName.TabIndex = 31
        Me.lblUserName.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ImageList1
        '
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList1.Images.SetKeyName(0, "1627.ico")
        Me.ImageList1.Images.SetKeyName(1, "FACE03.ICO")
        Me.ImageList1.Images.SetKeyName(2, "TRFFC19B.ICO")
        Me.ImageList1.Images.SetKeyName(3, "MSGBOX01.ICO")
        Me.ImageList1.Images.SetKeyName(4, "groupH.ico")
        Me.ImageList1.Images.SetKeyName(5, "close.ico")
        '
        'MenuItem22
        '
        Me.MenuItem22.Index = -1
        Me.MenuItem22.Text = ""
        '
        'Timer1
        '
        Me.Timer1.Enabled = True
        Me.Timer1.Interval = 50
        '
        'Picture1
        '
        Me.Picture1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Picture1.BackColor = System.Drawing.SystemColors.Control
        Me.Picture1.BackgroundImage = CType(resources.GetObject("Picture1.BackgroundImage"), System.Drawing.Image)
        Me.Picture1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Picture1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Picture1.Controls.Add(Me.LblProcess)
        Me.Picture1.Controls.Add(Me.LinkLabel2)
        Me.Picture1.Controls.Add(Me.LinkLabel1)
        Me.Picture1.Controls.Add(Me.DtpFinancialYearFrDate)
        Me.Picture1.Controls.Add(Me.DtpFinancialYearToDate)
        Me.Picture1.Controls.Add(Me.DataProduct)
        Me.Picture1.Controls.Add(Me.DtpToDate)
        Me.Picture1.Controls.Add(Me.DtpFrDate)
        Me.Picture1.Controls.Add(Me.lbllicense)
        Me.Picture1.Controls.Add(Me.lblDateTime)
        Me.Picture1.Controls.Add(Me.lblUserCode)
        Me.Picture1.Controls.Add(Me.lblUserName)
        Me.Picture1.Controls.Add(Me.Label3)
        Me.Picture1.Controls.Add(Me.Label6)
        Me.Picture1.Controls.Add(Me.DtpServerDate)
        Me.Picture1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Picture1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Picture1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Picture1.Location = New System.Drawing.Point(-80, -59)
        Me.Picture1.Name = "Picture1"
        Me.Picture1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Picture1.Size = New System.Drawing.Size(1515, 706)
        Me.Picture1.TabIndex = 1
        Me.Picture1.TabStop = True
        '
        'LblProcess
        '
        Me.LblProcess.AutoSize = True
        Me.LblProcess.BackColor = System.Drawing.Color.Transparent
        Me.LblProcess.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblProcess.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.LblProcess.Location = New System.Drawing.Point(367, 65)
        Me.LblProcess.Name = "LblProcess"
        Me.LblProcess.Size = New System.Drawing.Size(0, 15)
        Me.LblProcess.TabIndex = 95
        Me.LblProcess.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.LblProcess.Visible = False
        '
        'LinkLabel2
        '
        Me.LinkLabel2.AutoSize = True
        Me.LinkLabel2.BackColor = System.Drawing.Color.Transparent
        Me.LinkLabel2.Location = New System.Drawing.Point(235, 66)
        Me.LinkLabel2.Name = "LinkLabel2"
        Me.LinkLabel2.Size = New System.Drawing.Size(109, 14)
        Me.LinkLabel2.TabIndex = 94
        Me.LinkLabel2.TabStop = True
        Me.LinkLabel2.Text = "NORTHWIND ONLINE UPDATE"
        '
        'LinkLabel1
        '
        Me.LinkLabel1.AutoSize = True
        Me.LinkLabel1.BackColor = System.Drawing.Color.Transparent
        Me.LinkLabel1.Location = New System.Drawing.Point(90, 66)
        Me.LinkLabel1.Name = "LinkLabel1"
        Me.LinkLabel1.Size = New System.Drawing.Size(114, 14)
        Me.LinkLabel1.TabIndex = 93
        Me.LinkLabel1.TabStop = True
        Me.LinkLabel1.Text = "NORTHWIND OFFLINE UPDATE"
        '
        'DtpFinancialYearFrDate
        '
        Me.DtpFinancialYearFrDate.CalendarTitleForeColor = System.Drawing.SystemColors.Window
        Me.DtpFinancialYearFrDate.CustomFormat = "dd/MMM/yyyy"
        Me.DtpFinancialYearFrDate.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DtpFinancialYearFrDate.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DtpFinancialYearFrDate.Location = New System.Drawing.Point(710, 341)
        Me.DtpFinancialYearFrDate.Name = "DtpFinancialYearFrDate"
        Me.DtpFinancialYearFrDate.Size = New System.Drawing.Size(90, 20)
        Me.DtpFinancialYearFrDate.TabIndex = 89
        Me.DtpFinancialYearFrDate.Visible = False
        '
        'DtpFinancialYearToDate
        '
        Me.DtpFinancialYearToDate.CalendarTitleForeColor = System.Drawing.SystemColors.Window
        Me.DtpFinancialYearToDate.CustomFormat = "dd/MMM/yyyy"
        Me.DtpFinancialYearToDate.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DtpFinancialYearToDate.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DtpFinancialYearToDate.Location = New System.Drawing.Point(609, 225)
        Me.DtpFinancialYearToDate.Name = "DtpFinancialYearToDate"
        Me.DtpFinancialYearToDate.Size = New System.Drawing.Size(90, 20)
        Me.DtpFinancialYearToDate.TabIndex = 88
        Me.DtpFinancialYearToDate.Visible = False
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Font = New System.Drawing.Font("Arial Black", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.White
        Me.Label3.Location = New System.Drawing.Point(352, 351)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(243, 32)
        Me.Label3.TabIndex = 5
        Me.Label3.Text = "ACCOUNTS"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Label3.Visible = False
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.SystemColors.Control
        Me.Label6.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label6.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6.Location = New System.Drawing.Point(59, 213)
        Me.Label6.Name = "Label6"
        Me.Label6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label6.Size = New System.Drawing.Size(10, 10)
        Me.Label6.TabIndex = 1
        Me.Label6.Text = "Label1"
        '
        'MainForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackgroundImage = Global.OBVARIO.My.Resources.Resources._30
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ClientSize = New System.Drawing.Size(1214, 430)
        Me.Controls.Add(Me.Picture1)
        Me.DoubleBuffered = True
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.IsMdiContainer = True
        Me.KeyPreview = True
        Me.Menu = Me.SKMainMenu
        Me.Name = "MainForm"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Tag = "mainform"
        Me.Text = "ACCOUNTS"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        CType(Me.DataProduct, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Picture1.ResumeLayout(False)
        Me.Picture1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Public WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents SKMainMenu As System.Windows.Forms.MainMenu
    Friend WithEvents MnuFile As System.Windows.Forms.MenuItem
    Friend WithEvents MnuClear As System.Windows.Forms.MenuItem
    Friend WithEvents m1 As System.Windows.Forms.MenuItem
    Friend WithEvents MnuLogin As System.Windows.Forms.MenuItem
    Friend WithEvents m2 As System.Windows.Forms.MenuItem
    Friend WithEvents MnuYearSelect As System.Windows.Forms.MenuItem
    Friend WithEvents m3 As System.Windows.Forms.MenuItem
    Friend WithEvents MnuDataBaseUtility As System.Windows.Forms.MenuItem
    Friend WithEvents m4 As System.Windows.Forms.MenuItem
    Friend WithEvents MnuOperatorLogRelease As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem113 As System.Windows.Forms.MenuItem
    Friend WithEvents MnuSetup As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem16 As System.Windows.Forms.MenuItem
    Friend WithEvents MnuExit As System.Windows.Forms.MenuItem
    Friend WithEvents DataProduct As System.Windows.Forms.DataGridView
    Friend WithEvents DtpServerDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents DtpFrDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents DtpToDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents lbllicense As System.Windows.Forms.Label
    Friend WithEvents lblDateTime As System.Windows.Forms.Label
    Friend WithEvents lblUserCode As System.Windows.Forms.Label
    Friend WithEvents lblUserName As System.Windows.Forms.Label
    Public WithEvents ToolTip2 As System.Windows.Forms.ToolTip
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents MenuItem22 As System.Windows.Forms.MenuItem
    Public WithEvents Timer1 As System.Windows.Forms.Timer
    Public WithEvents Picture1 As System.Windows.Forms.Panel
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Public WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents DtpFinancialYearToDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents MenuItem23 As System.Windows.Forms.MenuItem
    Friend WithEvents MnuParamControl As System.Windows.Forms.MenuItem
    Friend WithEvents MnuSecurityMaster As System.Windows.Forms.MenuItem
    Friend WithEvents DtpFinancialYearFrDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents MnuGeneralMaster As System.Windows.Forms.MenuItem
    Friend WithEvents MnuGeneral As System.Windows.Forms.MenuItem
    Friend WithEvents MnuTransaction As System.Windows.Forms.MenuItem
    Friend WithEvents MnuReport As System.Windows.Forms.MenuItem
    Friend WithEvents MnuExits As System.Windows.Forms.MenuItem
    Friend WithEvents M41 As System.Windows.Forms.MenuItem
    Friend WithEvents MnuStaff As System.Windows.Forms.MenuItem
    Friend WithEvents MnuOperator As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem10 As System.Windows.Forms.MenuItem
    Friend WithEvents MnuDepartment As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem230 As System.Windows.Forms.MenuItem
    Friend WithEvents MnuDesignation As System.Windows.Forms.MenuItem
    Friend WithEvents MnuJobCardEntry As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem8 As System.Windows.Forms.MenuItem
    Friend WithEvents MnuJobCardReady As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem9 As System.Windows.Forms.MenuItem
    Friend WithEvents MnuJobCardDelivery As System.Windows.Forms.MenuItem
    Friend WithEvents MnuJobCardPending As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem11 As System.Windows.Forms.MenuItem
    Friend WithEvents MnuJobCardReadys As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem12 As System.Windows.Forms.MenuItem
    Friend WithEvents MnuJobCardDelivered As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem13 As System.Windows.Forms.MenuItem
    Friend WithEvents MnuJobCardStatus As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem1 As System.Windows.Forms.MenuItem
    Friend WithEvents MnuYearEnd As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem3 As System.Windows.Forms.MenuItem
    Friend WithEvents MnuCashCounter As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem4 As System.Windows.Forms.MenuItem
    Friend WithEvents MnuHeadCreation As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem5 As System.Windows.Forms.MenuItem
    Friend WithEvents MnuJobCardReturn As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem7 As System.Windows.Forms.MenuItem
    Friend WithEvents MnuJobCardReturnReport As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem6 As System.Windows.Forms.MenuItem
    Friend WithEvents MnuGeneralSms As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem2 As System.Windows.Forms.MenuItem
    Friend WithEvents MnuRemarks As System.Windows.Forms.MenuItem
    Friend WithEvents LinkLabel2 As System.Windows.Forms.LinkLabel
    Friend WithEvents LinkLabel1 As System.Windows.Forms.LinkLabel
    Friend WithEvents LblProcess As System.Windows.Forms.Label
End Class
