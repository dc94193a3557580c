<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmDepartMent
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmDepartMent))
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.TxtEmail2 = New System.Windows.Forms.TextBox()
        Me.cmdMain = New System.Windows.Forms.Button()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.DataProduct = New System.Windows.Forms.DataGridView()
        Me.CmdExit = New System.Windows.Forms.Button()
        Me.TxtCell = New System.Windows.Forms.TextBox()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.TxtEmail1 = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.TxtEmail = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.TxtDepartmentOrder = New System.Windows.Forms.TextBox()
        Me.CboActive = New System.Windows.Forms.ComboBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.TxtDepartment = New System.Windows.Forms.TextBox()
        Me.TxtDepartmentCode = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.lblDepartmentCode = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.SkTimer = New System.Windows.Forms.Timer(Me.components)
        Me.CmdDelete = New System.Windows.Forms.Button()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.CmdSave = New System.Windows.Forms.Button()
        Me.CmdView = New System.Windows.Forms.Button()
        Me.CmdAdd = New System.Windows.Forms.Button()
        Me.CmdEdit = New System.Windows.Forms.Button()
        Me.Panel1.SuspendLayout()
        CType(Me.DataProduct, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel2.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.SuspendLayout()
        '
        'TxtEmail2
        '
        Me.TxtEmail2.BackColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TxtEmail2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtEmail2.ForeColor = System.Drawing.Color.Black
        Me.TxtEmail2.Location = New System.Drawing.Point(107, 161)
        Me.TxtEmail2.Name = "TxtEmail2"
        Me.TxtEmail2.Size = New System.Drawing.Size(456, 22)
        Me.TxtEmail2.TabIndex = 115
        '
        'cmdMain
        '
        Me.cmdMain.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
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
        Me.cmdMain.Location = New System.Drawing.Point(52, 8)
        Me.cmdMain.Name = "cmdMain"
        Me.cmdMain.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdMain.Size = New System.Drawing.Size(39, 10)
        Me.cmdMain.TabIndex = 98
        Me.cmdMain.Text = "Main"
        Me.cmdMain.UseVisualStyleBackColor = False
        '
        'Button1
        '
        Me.Button1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button1.AutoEllipsis = True
        Me.Button1.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.Button1.BackColor = System.Drawing.Color.Transparent
        Me.Button1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Button1.FlatAppearance.BorderColor = System.Drawing.Color.Red
        Me.Button1.FlatAppearance.BorderSize = 0
        Me.Button1.FlatAppearance.CheckedBackColor = System.Drawing.Color.Transparent
        Me.Button1.Font = New System.Drawing.Font("Microsoft Sans Serif", 13.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.World, CType(0, Byte), True)
        Me.Button1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Button1.Location = New System.Drawing.Point(275, 9)
        Me.Button1.Name = "Button1"
        Me.Button1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Button1.Size = New System.Drawing.Size(18, 10)
        Me.Button1.TabIndex = 100
        Me.Button1.Text = "&Main"
        Me.Button1.UseVisualStyleBackColor = False
        '
        'Panel1
        '
        Me.Panel1.BackgroundImage = CType(resources.GetObject("Panel1.BackgroundImage"), System.Drawing.Image)
        Me.Panel1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Panel1.Controls.Add(Me.DataProduct)
        Me.Panel1.Location = New System.Drawing.Point(229, 287)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(568, 386)
        Me.Panel1.TabIndex = 96
        '
        'DataProduct
        '
        Me.DataProduct.AllowUserToDeleteRows = False
        DataGridViewCellStyle2.BackColor = System.Drawing.Color.PowderBlue
        Me.DataProduct.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle2
        Me.DataProduct.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.DataProduct.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataProduct.GridColor = System.Drawing.Color.WhiteSmoke
        Me.DataProduct.Location = New System.Drawing.Point(215, 179)
        Me.DataProduct.Name = "DataProduct"
        Me.DataProduct.ReadOnly = True
        Me.DataProduct.Size = New System.Drawing.Size(136, 21)
        Me.DataProduct.TabIndex = 98
        Me.DataProduct.Visible = False
        '
        'CmdExit
        '
        Me.CmdExit.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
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
        Me.CmdExit.Location = New System.Drawing.Point(475, 1)
        Me.CmdExit.Name = "CmdExit"
        Me.CmdExit.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmdExit.Size = New System.Drawing.Size(95, 25)
        Me.CmdExit.TabIndex = 5
        Me.CmdExit.Text = "E&XIT"
        Me.CmdExit.UseVisualStyleBackColor = False
        '
        'TxtCell
        '
        Me.TxtCell.BackColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TxtCell.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtCell.ForeColor = System.Drawing.Color.Black
        Me.TxtCell.Location = New System.Drawing.Point(107, 197)
        Me.TxtCell.Name = "TxtCell"
        Me.TxtCell.Size = New System.Drawing.Size(456, 22)
        Me.TxtCell.TabIndex = 117
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.Transparent
        Me.Panel2.Controls.Add(Me.TxtCell)
        Me.Panel2.Controls.Add(Me.Label3)
        Me.Panel2.Controls.Add(Me.TxtEmail2)
        Me.Panel2.Controls.Add(Me.Label10)
        Me.Panel2.Controls.Add(Me.TxtEmail1)
        Me.Panel2.Controls.Add(Me.Label9)
        Me.Panel2.Controls.Add(Me.TxtEmail)
        Me.Panel2.Controls.Add(Me.Label8)
        Me.Panel2.Controls.Add(Me.TxtDepartmentOrder)
        Me.Panel2.Controls.Add(Me.CboActive)
        Me.Panel2.Controls.Add(Me.Label4)
        Me.Panel2.Controls.Add(Me.TxtDepartment)
        Me.Panel2.Controls.Add(Me.TxtDepartmentCode)
        Me.Panel2.Controls.Add(Me.Label1)
        Me.Panel2.Controls.Add(Me.lblDepartmentCode)
        Me.Panel2.Controls.Add(Me.Label2)
        Me.Panel2.Controls.Add(Me.Label7)
        Me.Panel2.Location = New System.Drawing.Point(227, 63)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(569, 229)
        Me.Panel2.TabIndex = 97
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.Blue
        Me.Label3.Location = New System.Drawing.Point(8, 203)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(59, 13)
        Me.Label3.TabIndex = 116
        Me.Label3.Text = "CELL NOS"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.Color.Blue
        Me.Label10.Location = New System.Drawing.Point(8, 167)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(58, 13)
        Me.Label10.TabIndex = 114
        Me.Label10.Text = "Email_ID 2"
        '
        'TxtEmail1
        '
        Me.TxtEmail1.BackColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TxtEmail1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtEmail1.ForeColor = System.Drawing.Color.Black
        Me.TxtEmail1.Location = New System.Drawing.Point(107, 123)
        Me.TxtEmail1.Name = "TxtEmail1"
        Me.TxtEmail1.Size = New System.Drawing.Size(456, 22)
        Me.TxtEmail1.TabIndex = 113
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.Blue
        Me.Label9.Location = New System.Drawing.Point(8, 128)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(56, 13)
        Me.Label9.TabIndex = 112
        Me.Label9.Text = "Email_Id 1"
        '
        'TxtEmail
        '
        Me.TxtEmail.BackColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TxtEmail.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtEmail.ForeColor = System.Drawing.Color.Black
        Me.TxtEmail.Location = New System.Drawing.Point(107, 85)
        Me.TxtEmail.Name = "TxtEmail"
        Me.TxtEmail.Size = New System.Drawing.Size(456, 22)
        Me.TxtEmail.TabIndex = 111
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.Color.Blue
        Me.Label8.Location = New System.Drawing.Point(8, 88)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(47, 13)
        Me.Label8.TabIndex = 110
        Me.Label8.Text = "Email_Id"
        '
        'TxtDepartmentOrder
        '
        Me.TxtDepartmentOrder.BackColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TxtDepartmentOrder.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtDepartmentOrder.ForeColor = System.Drawing.Color.Black
        Me.TxtDepartmentOrder.Location = New System.Drawing.Point(295, 45)
        Me.TxtDepartmentOrder.Name = "TxtDepartmentOrder"
        Me.TxtDepartmentOrder.Size = New System.Drawing.Size(82, 22)
        Me.TxtDepartmentOrder.TabIndex = 109
        '
        'CboActive
        '
        Me.CboActive.BackColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.CboActive.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboActive.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CboActive.ForeColor = System.Drawing.Color.Black
        Me.CboActive.FormattingEnabled = True
        Me.CboActive.Location = New System.Drawing.Point(107, 45)
        Me.CboActive.Name = "CboActive"
        Me.CboActive.Size = New System.Drawing.Size(82, 24)
        Me.CboActive.TabIndex = 96
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.Blue
        Me.Label4.Location = New System.Drawing.Point(8, 52)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(37, 13)
        Me.Label4.TabIndex = 95
        Me.Label4.Text = "Active"
        '
        'TxtDepartment
        '
        Me.TxtDepartment.BackColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TxtDepartment.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtDepartment.ForeColor = System.Drawing.Color.Black
        Me.TxtDepartment.Location = New System.Drawing.Point(107, 7)
        Me.TxtDepartment.Name = "TxtDepartment"
        Me.TxtDepartment.Size = New System.Drawing.Size(456, 22)
        Me.TxtDepartment.TabIndex = 92
        '
        'TxtDepartmentCode
        '
        Me.TxtDepartmentCode.BackColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TxtDepartmentCode.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtDepartmentCode.ForeColor = System.Drawing.Color.Black
        Me.TxtDepartmentCode.Location = New System.Drawing.Point(481, 45)
        Me.TxtDepartmentCode.Name = "TxtDepartmentCode"
        Me.TxtDepartmentCode.Size = New System.Drawing.Size(82, 22)
        Me.TxtDepartmentCode.TabIndex = 90
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Blue
        Me.Label1.Location = New System.Drawing.Point(383, 50)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(93, 13)
        Me.Label1.TabIndex = 89
        Me.Label1.Text = "Department_Code"
        '
        'lblDepartmentCode
        '
        Me.lblDepartmentCode.AutoSize = True
        Me.lblDepartmentCode.Location = New System.Drawing.Point(125, 12)
        Me.lblDepartmentCode.Name = "lblDepartmentCode"
        Me.lblDepartmentCode.Size = New System.Drawing.Size(39, 13)
        Me.lblDepartmentCode.TabIndex = 107
        Me.lblDepartmentCode.Text = "Label7"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Blue
        Me.Label2.Location = New System.Drawing.Point(8, 11)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(96, 13)
        Me.Label2.TabIndex = 91
        Me.Label2.Text = "Department_Name"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.Blue
        Me.Label7.Location = New System.Drawing.Point(195, 50)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(94, 13)
        Me.Label7.TabIndex = 108
        Me.Label7.Text = "Department_Order"
        '
        'SkTimer
        '
        Me.SkTimer.Interval = 1000
        '
        'CmdDelete
        '
        Me.CmdDelete.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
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
        Me.CmdDelete.Location = New System.Drawing.Point(285, 1)
        Me.CmdDelete.Name = "CmdDelete"
        Me.CmdDelete.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmdDelete.Size = New System.Drawing.Size(95, 25)
        Me.CmdDelete.TabIndex = 3
        Me.CmdDelete.Text = "&DELETE"
        Me.CmdDelete.UseVisualStyleBackColor = False
        '
        'GroupBox2
        '
        Me.GroupBox2.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.GroupBox2.BackColor = System.Drawing.Color.FromArgb(CType(CType(153, Byte), Integer), CType(CType(197, Byte), Integer), CType(CType(246, Byte), Integer))
        Me.GroupBox2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.GroupBox2.Controls.Add(Me.CmdSave)
        Me.GroupBox2.Controls.Add(Me.CmdView)
        Me.GroupBox2.Controls.Add(Me.CmdAdd)
        Me.GroupBox2.Controls.Add(Me.CmdEdit)
        Me.GroupBox2.Controls.Add(Me.CmdDelete)
        Me.GroupBox2.Controls.Add(Me.CmdExit)
        Me.GroupBox2.Controls.Add(Me.cmdMain)
        Me.GroupBox2.Controls.Add(Me.Button1)
        Me.GroupBox2.Location = New System.Drawing.Point(224, 29)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(571, 28)
        Me.GroupBox2.TabIndex = 95
        Me.GroupBox2.TabStop = False
        '
        'CmdSave
        '
        Me.CmdSave.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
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
        Me.CmdSave.Location = New System.Drawing.Point(95, 1)
        Me.CmdSave.Name = "CmdSave"
        Me.CmdSave.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmdSave.Size = New System.Drawing.Size(95, 25)
        Me.CmdSave.TabIndex = 1
        Me.CmdSave.Text = "&SAVE"
        Me.CmdSave.UseVisualStyleBackColor = False
        '
        'CmdView
        '
        Me.CmdView.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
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
        Me.CmdView.Location = New System.Drawing.Point(380, 1)
        Me.CmdView.Name = "CmdView"
        Me.CmdView.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmdView.Size = New System.Drawing.Size(95, 25)
        Me.CmdView.TabIndex = 4
        Me.CmdView.Text = "&VIEW"
        Me.CmdView.UseVisualStyleBackColor = False
        '
        'CmdAdd
        '
        Me.CmdAdd.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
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
        Me.CmdAdd.Location = New System.Drawing.Point(0, 1)
        Me.CmdAdd.Name = "CmdAdd"
        Me.CmdAdd.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmdAdd.Size = New System.Drawing.Size(95, 25)
        Me.CmdAdd.TabIndex = 0
        Me.CmdAdd.Text = "&ADD"
        Me.CmdAdd.UseVisualStyleBackColor = False
        '
        'CmdEdit
        '
        Me.CmdEdit.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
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
        Me.CmdEdit.Location = New System.Drawing.Point(190, 1)
        Me.CmdEdit.Name = "CmdEdit"
        Me.CmdEdit.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmdEdit.Size = New System.Drawing.Size(95, 25)
        Me.CmdEdit.TabIndex = 2
        Me.CmdEdit.Text = "&EDIT"
        Me.CmdEdit.UseVisualStyleBackColor = False
        '
        'FrmDepartMent
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackgroundImage = My.Resources.Resources._30
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ClientSize = New System.Drawing.Size(1020, 685)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.GroupBox2)
        Me.DoubleBuffered = True
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "FrmDepartMent"
        Me.Text = "DEPARTMENT"
        Me.Panel1.ResumeLayout(False)
        CType(Me.DataProduct, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TxtEmail2 As System.Windows.Forms.TextBox
    Public WithEvents cmdMain As System.Windows.Forms.Button
    Public WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents DataProduct As System.Windows.Forms.DataGridView
    Public WithEvents CmdExit As System.Windows.Forms.Button
    Friend WithEvents TxtCell As System.Windows.Forms.TextBox
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents TxtEmail1 As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents TxtEmail As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents TxtDepartmentOrder As System.Windows.Forms.TextBox
    Friend WithEvents CboActive As System.Windows.Forms.ComboBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents TxtDepartment As System.Windows.Forms.TextBox
    Friend WithEvents TxtDepartmentCode As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lblDepartmentCode As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents SkTimer As System.Windows.Forms.Timer
    Public WithEvents CmdDelete As System.Windows.Forms.Button
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Public WithEvents CmdSave As System.Windows.Forms.Button
    Public WithEvents CmdView As System.Windows.Forms.Button
    Public WithEvents CmdAdd As System.Windows.Forms.Button
    Public WithEvents CmdEdit As System.Windows.Forms.Button
End Class
