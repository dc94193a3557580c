Partial Class FrmSecurity
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmSecurity))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Me.cmdOperLogRelease = New System.Windows.Forms.Button
        Me.SkTimer = New System.Windows.Forms.Timer(Me.components)
        Me.Cbo2 = New System.Windows.Forms.ComboBox
        Me.CmdEdit = New System.Windows.Forms.Button
        Me.CmdDelete = New System.Windows.Forms.Button
        Me.CmdCopyUser = New System.Windows.Forms.Button
        Me.CmdView = New System.Windows.Forms.Button
        Me.LblView = New System.Windows.Forms.Label
        Me.Cbo1 = New System.Windows.Forms.ComboBox
        Me.GroupBox4 = New System.Windows.Forms.GroupBox
        Me.CmdSave = New System.Windows.Forms.Button
        Me.CmdExit = New System.Windows.Forms.Button
        Me.cmdMain = New System.Windows.Forms.Button
        Me.LblExit = New System.Windows.Forms.Label
        Me.LblDelete = New System.Windows.Forms.Label
        Me.LblEdit = New System.Windows.Forms.Label
        Me.CmdAdd = New System.Windows.Forms.Button
        Me.LblAdd = New System.Windows.Forms.Label
        Me.LblSave = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.Cbocopyuser = New System.Windows.Forms.ComboBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.lblUserCode = New System.Windows.Forms.Label
        Me.cmdPwdClear = New System.Windows.Forms.Button
        Me.lblUserName = New System.Windows.Forms.Label
        Me.TxtOper_Pass = New System.Windows.Forms.TextBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.LblTrans = New System.Windows.Forms.Label
        Me.CboActive = New System.Windows.Forms.ComboBox
        Me.CmdGenerate = New System.Windows.Forms.Button
        Me.DataProduct = New System.Windows.Forms.DataGridView
        Me.Label2 = New System.Windows.Forms.Label
        Me.CboAccess = New System.Windows.Forms.ComboBox
        Me.Label12 = New System.Windows.Forms.Label
        Me.CboVisible = New System.Windows.Forms.ComboBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.CboOperator = New System.Windows.Forms.ComboBox
        Me.Cbo3 = New System.Windows.Forms.ListView
        Me.DtptoDate = New System.Windows.Forms.DateTimePicker
        Me.PanelSavMast = New System.Windows.Forms.GroupBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.DtpFrDate = New System.Windows.Forms.DateTimePicker
        Me.Label15 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.FrameRate = New System.Windows.Forms.GroupBox
        Me.Msf = New C1.Win.C1FlexGrid.C1FlexGrid
        Me.Label16 = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.TxtSearch = New System.Windows.Forms.TextBox
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        CType(Me.DataProduct, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelSavMast.SuspendLayout()
        Me.FrameRate.SuspendLayout()
        CType(Me.Msf, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'cmdOperLogRelease
        '
        Me.cmdOperLogRelease.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.cmdOperLogRelease.AutoEllipsis = True
        Me.cmdOperLogRelease.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.cmdOperLogRelease.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.cmdOperLogRelease.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cmdOperLogRelease.FlatAppearance.BorderColor = System.Drawing.Color.DeepSkyBlue
        Me.cmdOperLogRelease.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdOperLogRelease.ForeColor = System.Drawing.Color.Blue
        Me.cmdOperLogRelease.Image = My.Resources.Resources.GodLostFocusButtonNew
        Me.cmdOperLogRelease.Location = New System.Drawing.Point(221, 153)
        Me.cmdOperLogRelease.Name = "cmdOperLogRelease"
        Me.cmdOperLogRelease.Size = New System.Drawing.Size(91, 24)
        Me.cmdOperLogRelease.TabIndex = 164
        Me.cmdOperLogRelease.Text = "LOG RELEASE"
        Me.cmdOperLogRelease.UseVisualStyleBackColor = False
        '
        'SkTimer
        '
        Me.SkTimer.Interval = 1000
        '
        'Cbo2
        '
        Me.Cbo2.BackColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Cbo2.FormattingEnabled = True
        Me.Cbo2.Location = New System.Drawing.Point(532, 50)
        Me.Cbo2.Name = "Cbo2"
        Me.Cbo2.Size = New System.Drawing.Size(457, 21)
        Me.Cbo2.TabIndex = 163
        '
        'CmdEdit
        '
        Me.CmdEdit.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.CmdEdit.AutoEllipsis = True
        Me.CmdEdit.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.CmdEdit.BackColor = System.Drawing.Color.Transparent
        Me.CmdEdit.BackgroundImage = CType(resources.GetObject("CmdEdit.BackgroundImage"), System.Drawing.Image)
        Me.CmdEdit.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.CmdEdit.Cursor = System.Windows.Forms.Cursors.Hand
        Me.CmdEdit.FlatAppearance.BorderColor = System.Drawing.Color.DeepSkyBlue
        Me.CmdEdit.FlatAppearance.CheckedBackColor = System.Drawing.Color.Transparent
        Me.CmdEdit.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CmdEdit.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmdEdit.ForeColor = System.Drawing.Color.Blue
        Me.CmdEdit.Image = CType(resources.GetObject("CmdEdit.Image"), System.Drawing.Image)
        Me.CmdEdit.Location = New System.Drawing.Point(198, 8)
        Me.CmdEdit.Name = "CmdEdit"
        Me.CmdEdit.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmdEdit.Size = New System.Drawing.Size(93, 24)
        Me.CmdEdit.TabIndex = 3
        Me.CmdEdit.Text = "&EDIT"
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
        Me.CmdDelete.BackgroundImage = CType(resources.GetObject("CmdDelete.BackgroundImage"), System.Drawing.Image)
        Me.CmdDelete.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.CmdDelete.Cursor = System.Windows.Forms.Cursors.Hand
        Me.CmdDelete.FlatAppearance.BorderColor = System.Drawing.Color.DeepSkyBlue
        Me.CmdDelete.FlatAppearance.CheckedBackColor = System.Drawing.Color.Transparent
        Me.CmdDelete.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CmdDelete.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmdDelete.ForeColor = System.Drawing.Color.Blue
        Me.CmdDelete.Image = CType(resources.GetObject("CmdDelete.Image"), System.Drawing.Image)
        Me.CmdDelete.Location = New System.Drawing.Point(297, 8)
        Me.CmdDelete.Name = "CmdDelete"
        Me.CmdDelete.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmdDelete.Size = New System.Drawing.Size(93, 24)
        Me.CmdDelete.TabIndex = 4
        Me.CmdDelete.Text = "&DELETE"
        Me.CmdDelete.UseVisualStyleBackColor = False
        '
        'CmdCopyUser
        '
        Me.CmdCopyUser.Cursor = System.Windows.Forms.Cursors.Hand
        Me.CmdCopyUser.FlatAppearance.BorderColor = System.Drawing.Color.DeepSkyBlue
        Me.CmdCopyUser.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CmdCopyUser.ForeColor = System.Drawing.Color.Blue
        Me.CmdCopyUser.Image = CType(resources.GetObject("CmdCopyUser.Image"), System.Drawing.Image)
        Me.CmdCopyUser.Location = New System.Drawing.Point(390, 153)
        Me.CmdCopyUser.Name = "CmdCopyUser"
        Me.CmdCopyUser.Size = New System.Drawing.Size(57, 24)
        Me.CmdCopyUser.TabIndex = 161
        Me.CmdCopyUser.Text = "USER COPY"
        Me.CmdCopyUser.UseVisualStyleBackColor = True
        '
        'CmdView
        '
        Me.CmdView.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.CmdView.AutoEllipsis = True
        Me.CmdView.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.CmdView.BackColor = System.Drawing.Color.Transparent
        Me.CmdView.BackgroundImage = CType(resources.GetObject("CmdView.BackgroundImage"), System.Drawing.Image)
        Me.CmdView.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.CmdView.Cursor = System.Windows.Forms.Cursors.Hand
        Me.CmdView.FlatAppearance.BorderColor = System.Drawing.Color.DeepSkyBlue
        Me.CmdView.FlatAppearance.CheckedBackColor = System.Drawing.Color.Transparent
        Me.CmdView.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CmdView.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmdView.ForeColor = System.Drawing.Color.Blue
        Me.CmdView.Image = CType(resources.GetObject("CmdView.Image"), System.Drawing.Image)
        Me.CmdView.Location = New System.Drawing.Point(396, 8)
        Me.CmdView.Name = "CmdView"
        Me.CmdView.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmdView.Size = New System.Drawing.Size(93, 24)
        Me.CmdView.TabIndex = 5
        Me.CmdView.Text = "&VIEW"
        Me.CmdView.UseVisualStyleBackColor = False
        '
        'LblView
        '
        Me.LblView.BackColor = System.Drawing.Color.Transparent
        Me.LblView.Font = New System.Drawing.Font("Monotype Corsiva", 14.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblView.ForeColor = System.Drawing.Color.Black
        Me.LblView.Image = CType(resources.GetObject("LblView.Image"), System.Drawing.Image)
        Me.LblView.Location = New System.Drawing.Point(375, 7)
        Me.LblView.Name = "LblView"
        Me.LblView.Size = New System.Drawing.Size(13, 10)
        Me.LblView.TabIndex = 103
        Me.LblView.Text = "&View"
        Me.LblView.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Cbo1
        '
        Me.Cbo1.BackColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Cbo1.FormattingEnabled = True
        Me.Cbo1.Location = New System.Drawing.Point(532, 22)
        Me.Cbo1.Name = "Cbo1"
        Me.Cbo1.Size = New System.Drawing.Size(457, 21)
        Me.Cbo1.TabIndex = 162
        '
        'GroupBox4
        '
        Me.GroupBox4.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.GroupBox4.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox4.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.GroupBox4.Controls.Add(Me.CmdSave)
        Me.GroupBox4.Controls.Add(Me.CmdView)
        Me.GroupBox4.Controls.Add(Me.CmdEdit)
        Me.GroupBox4.Controls.Add(Me.CmdDelete)
        Me.GroupBox4.Controls.Add(Me.CmdExit)
        Me.GroupBox4.Controls.Add(Me.cmdMain)
        Me.GroupBox4.Controls.Add(Me.LblExit)
        Me.GroupBox4.Controls.Add(Me.LblView)
        Me.GroupBox4.Controls.Add(Me.LblDelete)
        Me.GroupBox4.Controls.Add(Me.LblEdit)
        Me.GroupBox4.Controls.Add(Me.CmdAdd)
        Me.GroupBox4.Controls.Add(Me.LblAdd)
        Me.GroupBox4.Controls.Add(Me.LblSave)
        Me.GroupBox4.Location = New System.Drawing.Point(204, 27)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(600, 33)
        Me.GroupBox4.TabIndex = 165
        Me.GroupBox4.TabStop = False
        '
        'CmdSave
        '
        Me.CmdSave.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.CmdSave.AutoEllipsis = True
        Me.CmdSave.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.CmdSave.BackColor = System.Drawing.Color.Transparent
        Me.CmdSave.BackgroundImage = CType(resources.GetObject("CmdSave.BackgroundImage"), System.Drawing.Image)
        Me.CmdSave.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.CmdSave.Cursor = System.Windows.Forms.Cursors.Hand
        Me.CmdSave.FlatAppearance.BorderColor = System.Drawing.Color.DeepSkyBlue
        Me.CmdSave.FlatAppearance.CheckedBackColor = System.Drawing.Color.Transparent
        Me.CmdSave.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CmdSave.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmdSave.ForeColor = System.Drawing.Color.Blue
        Me.CmdSave.Image = CType(resources.GetObject("CmdSave.Image"), System.Drawing.Image)
        Me.CmdSave.Location = New System.Drawing.Point(99, 8)
        Me.CmdSave.Name = "CmdSave"
        Me.CmdSave.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmdSave.Size = New System.Drawing.Size(93, 24)
        Me.CmdSave.TabIndex = 2
        Me.CmdSave.Text = "&SAVE"
        Me.CmdSave.UseVisualStyleBackColor = False
        '
        'CmdExit
        '
        Me.CmdExit.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.CmdExit.AutoEllipsis = True
        Me.CmdExit.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.CmdExit.BackColor = System.Drawing.Color.Transparent
        Me.CmdExit.BackgroundImage = CType(resources.GetObject("CmdExit.BackgroundImage"), System.Drawing.Image)
        Me.CmdExit.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.CmdExit.Cursor = System.Windows.Forms.Cursors.Hand
        Me.CmdExit.FlatAppearance.BorderColor = System.Drawing.Color.DeepSkyBlue
        Me.CmdExit.FlatAppearance.CheckedBackColor = System.Drawing.Color.Transparent
        Me.CmdExit.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CmdExit.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmdExit.ForeColor = System.Drawing.Color.Blue
        Me.CmdExit.Image = CType(resources.GetObject("CmdExit.Image"), System.Drawing.Image)
        Me.CmdExit.Location = New System.Drawing.Point(495, 8)
        Me.CmdExit.Name = "CmdExit"
        Me.CmdExit.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmdExit.Size = New System.Drawing.Size(93, 24)
        Me.CmdExit.TabIndex = 6
        Me.CmdExit.Text = "E&XIT"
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
        Me.cmdMain.Image = CType(resources.GetObject("cmdMain.Image"), System.Drawing.Image)
        Me.cmdMain.Location = New System.Drawing.Point(100, 8)
        Me.cmdMain.Name = "cmdMain"
        Me.cmdMain.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdMain.Size = New System.Drawing.Size(78, 24)
        Me.cmdMain.TabIndex = 98
        Me.cmdMain.Text = "Main"
        Me.cmdMain.UseVisualStyleBackColor = False
        '
        'LblExit
        '
        Me.LblExit.BackColor = System.Drawing.Color.Transparent
        Me.LblExit.Font = New System.Drawing.Font("Monotype Corsiva", 14.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblExit.ForeColor = System.Drawing.Color.Black
        Me.LblExit.Image = CType(resources.GetObject("LblExit.Image"), System.Drawing.Image)
        Me.LblExit.Location = New System.Drawing.Point(470, 7)
        Me.LblExit.Name = "LblExit"
        Me.LblExit.Size = New System.Drawing.Size(13, 10)
        Me.LblExit.TabIndex = 104
        Me.LblExit.Text = "E&xit"
        Me.LblExit.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LblDelete
        '
        Me.LblDelete.BackColor = System.Drawing.Color.Transparent
        Me.LblDelete.Font = New System.Drawing.Font("Monotype Corsiva", 14.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblDelete.ForeColor = System.Drawing.Color.Black
        Me.LblDelete.Image = CType(resources.GetObject("LblDelete.Image"), System.Drawing.Image)
        Me.LblDelete.Location = New System.Drawing.Point(280, 7)
        Me.LblDelete.Name = "LblDelete"
        Me.LblDelete.Size = New System.Drawing.Size(13, 10)
        Me.LblDelete.TabIndex = 102
        Me.LblDelete.Text = "&Delete"
        Me.LblDelete.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LblEdit
        '
        Me.LblEdit.BackColor = System.Drawing.Color.Transparent
        Me.LblEdit.Font = New System.Drawing.Font("Monotype Corsiva", 14.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblEdit.ForeColor = System.Drawing.Color.Black
        Me.LblEdit.Image = CType(resources.GetObject("LblEdit.Image"), System.Drawing.Image)
        Me.LblEdit.Location = New System.Drawing.Point(185, 7)
        Me.LblEdit.Name = "LblEdit"
        Me.LblEdit.Size = New System.Drawing.Size(13, 10)
        Me.LblEdit.TabIndex = 101
        Me.LblEdit.Text = "&Edit"
        Me.LblEdit.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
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
        Me.CmdAdd.Image = My.Resources.Resources.GodLostFocusButtonNew
        Me.CmdAdd.Location = New System.Drawing.Point(0, 8)
        Me.CmdAdd.Name = "CmdAdd"
        Me.CmdAdd.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmdAdd.Size = New System.Drawing.Size(93, 24)
        Me.CmdAdd.TabIndex = 1
        Me.CmdAdd.Text = "&ADD"
        Me.CmdAdd.UseVisualStyleBackColor = False
        '
        'LblAdd
        '
        Me.LblAdd.BackColor = System.Drawing.Color.Transparent
        Me.LblAdd.Font = New System.Drawing.Font("Monotype Corsiva", 14.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblAdd.ForeColor = System.Drawing.Color.Black
        Me.LblAdd.Image = CType(resources.GetObject("LblAdd.Image"), System.Drawing.Image)
        Me.LblAdd.Location = New System.Drawing.Point(-5, 7)
        Me.LblAdd.Name = "LblAdd"
        Me.LblAdd.Size = New System.Drawing.Size(13, 10)
        Me.LblAdd.TabIndex = 99
        Me.LblAdd.Text = "&Add"
        Me.LblAdd.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LblSave
        '
        Me.LblSave.BackColor = System.Drawing.Color.Transparent
        Me.LblSave.Font = New System.Drawing.Font("Monotype Corsiva", 14.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblSave.ForeColor = System.Drawing.Color.Black
        Me.LblSave.Image = CType(resources.GetObject("LblSave.Image"), System.Drawing.Image)
        Me.LblSave.Location = New System.Drawing.Point(90, 7)
        Me.LblSave.Name = "LblSave"
        Me.LblSave.Size = New System.Drawing.Size(13, 10)
        Me.LblSave.TabIndex = 100
        Me.LblSave.Text = "&Save"
        Me.LblSave.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.Blue
        Me.Label6.Location = New System.Drawing.Point(6, 89)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(70, 13)
        Me.Label6.TabIndex = 160
        Me.Label6.Text = "COPY FROM"
        '
        'Cbocopyuser
        '
        Me.Cbocopyuser.BackColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Cbocopyuser.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Cbocopyuser.FormattingEnabled = True
        Me.Cbocopyuser.Location = New System.Drawing.Point(77, 84)
        Me.Cbocopyuser.Name = "Cbocopyuser"
        Me.Cbocopyuser.Size = New System.Drawing.Size(370, 23)
        Me.Cbocopyuser.TabIndex = 159
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.Blue
        Me.Label4.Location = New System.Drawing.Point(312, 58)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(45, 13)
        Me.Label4.TabIndex = 158
        Me.Label4.Text = "ACTIVE"
        '
        'GroupBox1
        '
        Me.GroupBox1.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.GroupBox1.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.GroupBox1.Controls.Add(Me.lblUserCode)
        Me.GroupBox1.Controls.Add(Me.cmdPwdClear)
        Me.GroupBox1.Controls.Add(Me.lblUserName)
        Me.GroupBox1.Controls.Add(Me.TxtOper_Pass)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Location = New System.Drawing.Point(202, 63)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(601, 36)
        Me.GroupBox1.TabIndex = 168
        Me.GroupBox1.TabStop = False
        '
        'lblUserCode
        '
        Me.lblUserCode.BackColor = System.Drawing.Color.Transparent
        Me.lblUserCode.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblUserCode.ForeColor = System.Drawing.Color.Blue
        Me.lblUserCode.Location = New System.Drawing.Point(440, 10)
        Me.lblUserCode.Name = "lblUserCode"
        Me.lblUserCode.Size = New System.Drawing.Size(52, 21)
        Me.lblUserCode.TabIndex = 161
        Me.lblUserCode.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'cmdPwdClear
        '
        Me.cmdPwdClear.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.cmdPwdClear.AutoEllipsis = True
        Me.cmdPwdClear.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.cmdPwdClear.BackColor = System.Drawing.SystemColors.Control
        Me.cmdPwdClear.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.cmdPwdClear.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cmdPwdClear.FlatAppearance.BorderColor = System.Drawing.Color.DeepSkyBlue
        Me.cmdPwdClear.FlatAppearance.CheckedBackColor = System.Drawing.Color.Transparent
        Me.cmdPwdClear.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdPwdClear.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdPwdClear.ForeColor = System.Drawing.Color.Blue
        Me.cmdPwdClear.Image = CType(resources.GetObject("cmdPwdClear.Image"), System.Drawing.Image)
        Me.cmdPwdClear.Location = New System.Drawing.Point(498, 8)
        Me.cmdPwdClear.Name = "cmdPwdClear"
        Me.cmdPwdClear.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdPwdClear.Size = New System.Drawing.Size(93, 24)
        Me.cmdPwdClear.TabIndex = 158
        Me.cmdPwdClear.Text = "CLEAR PWD"
        Me.cmdPwdClear.UseVisualStyleBackColor = False
        '
        'lblUserName
        '
        Me.lblUserName.BackColor = System.Drawing.Color.Transparent
        Me.lblUserName.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblUserName.ForeColor = System.Drawing.Color.Blue
        Me.lblUserName.Location = New System.Drawing.Point(183, 10)
        Me.lblUserName.Name = "lblUserName"
        Me.lblUserName.Size = New System.Drawing.Size(254, 21)
        Me.lblUserName.TabIndex = 160
        Me.lblUserName.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TxtOper_Pass
        '
        Me.TxtOper_Pass.BackColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TxtOper_Pass.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtOper_Pass.Location = New System.Drawing.Point(72, 10)
        Me.TxtOper_Pass.Name = "TxtOper_Pass"
        Me.TxtOper_Pass.PasswordChar = Global.Microsoft.VisualBasic.ChrW(43)
        Me.TxtOper_Pass.Size = New System.Drawing.Size(105, 20)
        Me.TxtOper_Pass.TabIndex = 159
        Me.TxtOper_Pass.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.Blue
        Me.Label5.Location = New System.Drawing.Point(1, 13)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(70, 13)
        Me.Label5.TabIndex = 157
        Me.Label5.Text = "PASSWORD"
        '
        'LblTrans
        '
        Me.LblTrans.BackColor = System.Drawing.Color.Transparent
        Me.LblTrans.Font = New System.Drawing.Font("Times New Roman", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblTrans.ForeColor = System.Drawing.Color.Blue
        Me.LblTrans.Location = New System.Drawing.Point(120, 5)
        Me.LblTrans.Name = "LblTrans"
        Me.LblTrans.Size = New System.Drawing.Size(781, 20)
        Me.LblTrans.TabIndex = 167
        Me.LblTrans.Text = "SECURITY MASTER"
        Me.LblTrans.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'CboActive
        '
        Me.CboActive.BackColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.CboActive.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboActive.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.CboActive.FormattingEnabled = True
        Me.CboActive.Location = New System.Drawing.Point(359, 53)
        Me.CboActive.Name = "CboActive"
        Me.CboActive.Size = New System.Drawing.Size(88, 21)
        Me.CboActive.TabIndex = 157
        '
        'CmdGenerate
        '
        Me.CmdGenerate.Cursor = System.Windows.Forms.Cursors.Hand
        Me.CmdGenerate.FlatAppearance.BorderColor = System.Drawing.Color.DeepSkyBlue
        Me.CmdGenerate.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CmdGenerate.ForeColor = System.Drawing.Color.Blue
        Me.CmdGenerate.Image = CType(resources.GetObject("CmdGenerate.Image"), System.Drawing.Image)
        Me.CmdGenerate.Location = New System.Drawing.Point(313, 153)
        Me.CmdGenerate.Name = "CmdGenerate"
        Me.CmdGenerate.Size = New System.Drawing.Size(76, 24)
        Me.CmdGenerate.TabIndex = 156
        Me.CmdGenerate.Text = "GENERATE"
        Me.CmdGenerate.UseVisualStyleBackColor = True
        '
        'DataProduct
        '
        Me.DataProduct.AllowUserToDeleteRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.PowderBlue
        Me.DataProduct.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.DataProduct.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.DataProduct.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataProduct.Location = New System.Drawing.Point(6, 196)
        Me.DataProduct.Name = "DataProduct"
        Me.DataProduct.Size = New System.Drawing.Size(984, 374)
        Me.DataProduct.TabIndex = 155
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Blue
        Me.Label2.Location = New System.Drawing.Point(168, 58)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(49, 13)
        Me.Label2.TabIndex = 154
        Me.Label2.Text = "ACCESS"
        '
        'CboAccess
        '
        Me.CboAccess.BackColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.CboAccess.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboAccess.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.CboAccess.FormattingEnabled = True
        Me.CboAccess.Location = New System.Drawing.Point(218, 53)
        Me.CboAccess.Name = "CboAccess"
        Me.CboAccess.Size = New System.Drawing.Size(88, 21)
        Me.CboAccess.TabIndex = 153
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.ForeColor = System.Drawing.Color.Blue
        Me.Label12.Location = New System.Drawing.Point(6, 58)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(47, 13)
        Me.Label12.TabIndex = 152
        Me.Label12.Text = "VISIBLE"
        '
        'CboVisible
        '
        Me.CboVisible.BackColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.CboVisible.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboVisible.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.CboVisible.FormattingEnabled = True
        Me.CboVisible.Location = New System.Drawing.Point(77, 53)
        Me.CboVisible.Name = "CboVisible"
        Me.CboVisible.Size = New System.Drawing.Size(88, 21)
        Me.CboVisible.TabIndex = 151
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Blue
        Me.Label1.Location = New System.Drawing.Point(6, 25)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(37, 13)
        Me.Label1.TabIndex = 40
        Me.Label1.Text = "USER"
        '
        'CboOperator
        '
        Me.CboOperator.BackColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.CboOperator.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CboOperator.FormattingEnabled = True
        Me.CboOperator.Location = New System.Drawing.Point(77, 20)
        Me.CboOperator.Name = "CboOperator"
        Me.CboOperator.Size = New System.Drawing.Size(370, 23)
        Me.CboOperator.TabIndex = 12
        '
        'Cbo3
        '
        Me.Cbo3.AllowColumnReorder = True
        Me.Cbo3.AllowDrop = True
        Me.Cbo3.AutoArrange = False
        Me.Cbo3.BackColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Cbo3.BackgroundImageTiled = True
        Me.Cbo3.CheckBoxes = True
        Me.Cbo3.Font = New System.Drawing.Font("Lucida Console", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Cbo3.ForeColor = System.Drawing.Color.Blue
        Me.Cbo3.FullRowSelect = True
        Me.Cbo3.GridLines = True
        Me.Cbo3.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.None
        Me.Cbo3.LabelEdit = True
        Me.Cbo3.Location = New System.Drawing.Point(544, 182)
        Me.Cbo3.Name = "Cbo3"
        Me.Cbo3.Size = New System.Drawing.Size(457, 106)
        Me.Cbo3.TabIndex = 169
        Me.Cbo3.UseCompatibleStateImageBehavior = False
        Me.Cbo3.View = System.Windows.Forms.View.Details
        Me.Cbo3.Visible = False
        '
        'DtptoDate
        '
        Me.DtptoDate.CalendarMonthBackground = System.Drawing.Color.LightCyan
        Me.DtptoDate.CalendarTitleForeColor = System.Drawing.Color.LightCyan
        Me.DtptoDate.CustomFormat = "dd/MMM/yyyy"
        Me.DtptoDate.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DtptoDate.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DtptoDate.Location = New System.Drawing.Point(307, 117)
        Me.DtptoDate.Name = "DtptoDate"
        Me.DtptoDate.Size = New System.Drawing.Size(140, 24)
        Me.DtptoDate.TabIndex = 47
        '
        'PanelSavMast
        '
        Me.PanelSavMast.BackColor = System.Drawing.Color.Transparent
        Me.PanelSavMast.Controls.Add(Me.Label9)
        Me.PanelSavMast.Controls.Add(Me.Label8)
        Me.PanelSavMast.Controls.Add(Me.Label7)
        Me.PanelSavMast.Controls.Add(Me.cmdOperLogRelease)
        Me.PanelSavMast.Controls.Add(Me.Cbo2)
        Me.PanelSavMast.Controls.Add(Me.Cbo1)
        Me.PanelSavMast.Controls.Add(Me.CmdCopyUser)
        Me.PanelSavMast.Controls.Add(Me.Label6)
        Me.PanelSavMast.Controls.Add(Me.Cbocopyuser)
        Me.PanelSavMast.Controls.Add(Me.Label4)
        Me.PanelSavMast.Controls.Add(Me.CboActive)
        Me.PanelSavMast.Controls.Add(Me.CmdGenerate)
        Me.PanelSavMast.Controls.Add(Me.DataProduct)
        Me.PanelSavMast.Controls.Add(Me.Label2)
        Me.PanelSavMast.Controls.Add(Me.CboAccess)
        Me.PanelSavMast.Controls.Add(Me.Label12)
        Me.PanelSavMast.Controls.Add(Me.CboVisible)
        Me.PanelSavMast.Controls.Add(Me.Label1)
        Me.PanelSavMast.Controls.Add(Me.CboOperator)
        Me.PanelSavMast.Controls.Add(Me.DtptoDate)
        Me.PanelSavMast.Controls.Add(Me.DtpFrDate)
        Me.PanelSavMast.Controls.Add(Me.Label15)
        Me.PanelSavMast.Controls.Add(Me.Label3)
        Me.PanelSavMast.Controls.Add(Me.Label10)
        Me.PanelSavMast.Controls.Add(Me.TxtSearch)
        Me.PanelSavMast.Enabled = False
        Me.PanelSavMast.Location = New System.Drawing.Point(12, 100)
        Me.PanelSavMast.Name = "PanelSavMast"
        Me.PanelSavMast.Size = New System.Drawing.Size(996, 578)
        Me.PanelSavMast.TabIndex = 166
        Me.PanelSavMast.TabStop = False
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.Blue
        Me.Label9.Location = New System.Drawing.Point(453, 82)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(73, 13)
        Me.Label9.TabIndex = 167
        Me.Label9.Text = "MENU NAME"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.Color.Blue
        Me.Label8.Location = New System.Drawing.Point(453, 53)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(64, 13)
        Me.Label8.TabIndex = 166
        Me.Label8.Text = "SUB MENU"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.Blue
        Me.Label7.Location = New System.Drawing.Point(453, 25)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(69, 13)
        Me.Label7.TabIndex = 165
        Me.Label7.Text = "MAIN MENU"
        '
        'DtpFrDate
        '
        Me.DtpFrDate.CalendarMonthBackground = System.Drawing.Color.LightCyan
        Me.DtpFrDate.CalendarTitleForeColor = System.Drawing.Color.LightCyan
        Me.DtpFrDate.CustomFormat = "dd/MMM/yyyy"
        Me.DtpFrDate.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DtpFrDate.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DtpFrDate.Location = New System.Drawing.Point(77, 117)
        Me.DtpFrDate.Name = "DtpFrDate"
        Me.DtpFrDate.Size = New System.Drawing.Size(140, 24)
        Me.DtpFrDate.TabIndex = 8
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.ForeColor = System.Drawing.Color.Blue
        Me.Label15.Location = New System.Drawing.Point(239, 122)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(54, 13)
        Me.Label15.TabIndex = 46
        Me.Label15.Text = "TO DATE"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.Blue
        Me.Label3.Location = New System.Drawing.Point(7, 122)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(70, 13)
        Me.Label3.TabIndex = 7
        Me.Label3.Text = "FROM DATE"
        '
        'FrameRate
        '
        Me.FrameRate.BackColor = System.Drawing.Color.Transparent
        Me.FrameRate.Controls.Add(Me.Msf)
        Me.FrameRate.Controls.Add(Me.Label16)
        Me.FrameRate.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.FrameRate.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FrameRate.Location = New System.Drawing.Point(468, 105)
        Me.FrameRate.Name = "FrameRate"
        Me.FrameRate.Size = New System.Drawing.Size(204, 231)
        Me.FrameRate.TabIndex = 200
        Me.FrameRate.TabStop = False
        Me.FrameRate.Visible = False
        '
        'Msf
        '
        Me.Msf.AllowEditing = False
        Me.Msf.BackColor = System.Drawing.Color.White
        Me.Msf.BorderStyle = C1.Win.C1FlexGrid.Util.BaseControls.BorderStyleEnum.XpThemes
        Me.Msf.ColumnInfo = "2,0,0,0,0,95,Columns:"
        Me.Msf.FocusRect = C1.Win.C1FlexGrid.FocusRectEnum.Solid
        Me.Msf.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Msf.Location = New System.Drawing.Point(5, 13)
        Me.Msf.Name = "Msf"
        Me.Msf.Rows.Count = 11
        Me.Msf.Rows.DefaultSize = 19
        Me.Msf.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.Row
        Me.Msf.Size = New System.Drawing.Size(193, 213)
        Me.Msf.StyleInfo = resources.GetString("Msf.StyleInfo")
        Me.Msf.TabIndex = 198
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.ForeColor = System.Drawing.Color.Blue
        Me.Label16.Location = New System.Drawing.Point(2, 137)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(15, 16)
        Me.Label16.TabIndex = 90
        Me.Label16.Text = "2"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.Color.Blue
        Me.Label10.Location = New System.Drawing.Point(7, 159)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(51, 13)
        Me.Label10.TabIndex = 170
        Me.Label10.Text = "SEARCH"
        '
        'TxtSearch
        '
        Me.TxtSearch.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtSearch.Location = New System.Drawing.Point(77, 153)
        Me.TxtSearch.Name = "TxtSearch"
        Me.TxtSearch.Size = New System.Drawing.Size(140, 24)
        Me.TxtSearch.TabIndex = 171
        '
        'FrmSecurity
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackgroundImage = My.Resources.Resources._30
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ClientSize = New System.Drawing.Size(1020, 685)
        Me.Controls.Add(Me.FrameRate)
        Me.Controls.Add(Me.GroupBox4)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.LblTrans)
        Me.Controls.Add(Me.Cbo3)
        Me.Controls.Add(Me.PanelSavMast)
        Me.DoubleBuffered = True
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "FrmSecurity"
        Me.Text = "FrmSecurity"
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.DataProduct, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelSavMast.ResumeLayout(False)
        Me.PanelSavMast.PerformLayout()
        Me.FrameRate.ResumeLayout(False)
        Me.FrameRate.PerformLayout()
        CType(Me.Msf, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
End Class
