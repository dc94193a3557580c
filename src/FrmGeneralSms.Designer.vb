<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmGeneralSms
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmGeneralSms))
        Me.Label17 = New System.Windows.Forms.Label()
        Me.TxtPortNo = New System.Windows.Forms.TextBox()
        Me.TxtNodeNo = New System.Windows.Forms.TextBox()
        Me.Frame4 = New System.Windows.Forms.Panel()
        Me.PanelPrgBar = New System.Windows.Forms.Panel()
        Me.imgfish = New System.Windows.Forms.PictureBox()
        Me.LblHelp = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.CmdBrowse = New System.Windows.Forms.Button()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.TxtFile = New System.Windows.Forms.TextBox()
        Me.CboProject = New System.Windows.Forms.ListView()
        Me.cmdemail = New System.Windows.Forms.Button()
        Me.LstAll = New System.Windows.Forms.ListView()
        Me.cusflx = New System.Windows.Forms.ListView()
        Me.cmdMain = New System.Windows.Forms.Button()
        Me.TxtSMSmsg = New System.Windows.Forms.TextBox()
        Me.cmdSMS = New System.Windows.Forms.Button()
        Me.TXTEMAIL = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.SKOpenFileDialog = New System.Windows.Forms.OpenFileDialog()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.BindingSource1 = New System.Windows.Forms.BindingSource(Me.components)
        Me.SkTimer = New System.Windows.Forms.Timer(Me.components)
        Me.Frame4.SuspendLayout()
        Me.PanelPrgBar.SuspendLayout()
        CType(Me.imgfish, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BindingSource1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.ForeColor = System.Drawing.Color.Blue
        Me.Label17.Location = New System.Drawing.Point(60, 135)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(53, 13)
        Me.Label17.TabIndex = 165
        Me.Label17.Text = "SmsNode"
        '
        'TxtPortNo
        '
        Me.TxtPortNo.BackColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TxtPortNo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TxtPortNo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtPortNo.Location = New System.Drawing.Point(113, 157)
        Me.TxtPortNo.Name = "TxtPortNo"
        Me.TxtPortNo.Size = New System.Drawing.Size(55, 20)
        Me.TxtPortNo.TabIndex = 164
        '
        'TxtNodeNo
        '
        Me.TxtNodeNo.BackColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TxtNodeNo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TxtNodeNo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtNodeNo.Location = New System.Drawing.Point(114, 132)
        Me.TxtNodeNo.Name = "TxtNodeNo"
        Me.TxtNodeNo.Size = New System.Drawing.Size(54, 20)
        Me.TxtNodeNo.TabIndex = 163
        '
        'Frame4
        '
        Me.Frame4.BackColor = System.Drawing.Color.Transparent
        Me.Frame4.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Frame4.Controls.Add(Me.PanelPrgBar)
        Me.Frame4.Controls.Add(Me.LblHelp)
        Me.Frame4.Controls.Add(Me.Label17)
        Me.Frame4.Controls.Add(Me.TxtPortNo)
        Me.Frame4.Controls.Add(Me.TxtNodeNo)
        Me.Frame4.Controls.Add(Me.Label16)
        Me.Frame4.Controls.Add(Me.CmdBrowse)
        Me.Frame4.Controls.Add(Me.Label2)
        Me.Frame4.Controls.Add(Me.TxtFile)
        Me.Frame4.Controls.Add(Me.CboProject)
        Me.Frame4.Controls.Add(Me.cmdemail)
        Me.Frame4.Controls.Add(Me.LstAll)
        Me.Frame4.Controls.Add(Me.cusflx)
        Me.Frame4.Controls.Add(Me.cmdMain)
        Me.Frame4.Controls.Add(Me.TxtSMSmsg)
        Me.Frame4.Controls.Add(Me.cmdSMS)
        Me.Frame4.Controls.Add(Me.TXTEMAIL)
        Me.Frame4.Controls.Add(Me.Label1)
        Me.Frame4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Frame4.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame4.Location = New System.Drawing.Point(-52, 0)
        Me.Frame4.Name = "Frame4"
        Me.Frame4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame4.Size = New System.Drawing.Size(793, 544)
        Me.Frame4.TabIndex = 4
        '
        'PanelPrgBar
        '
        Me.PanelPrgBar.BackColor = System.Drawing.Color.Tomato
        Me.PanelPrgBar.BackgroundImage = CType(resources.GetObject("PanelPrgBar.BackgroundImage"), System.Drawing.Image)
        Me.PanelPrgBar.Controls.Add(Me.imgfish)
        Me.PanelPrgBar.Location = New System.Drawing.Point(61, 421)
        Me.PanelPrgBar.Name = "PanelPrgBar"
        Me.PanelPrgBar.Size = New System.Drawing.Size(573, 103)
        Me.PanelPrgBar.TabIndex = 49
        Me.PanelPrgBar.Visible = False
        '
        'imgfish
        '
        Me.imgfish.BackColor = System.Drawing.Color.Transparent
        Me.imgfish.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.imgfish.Image = CType(resources.GetObject("imgfish.Image"), System.Drawing.Image)
        Me.imgfish.Location = New System.Drawing.Point(580, -17)
        Me.imgfish.Name = "imgfish"
        Me.imgfish.Size = New System.Drawing.Size(113, 110)
        Me.imgfish.TabIndex = 1
        Me.imgfish.TabStop = False
        Me.imgfish.Visible = False
        '
        'LblHelp
        '
        Me.LblHelp.BackColor = System.Drawing.Color.Transparent
        Me.LblHelp.Font = New System.Drawing.Font("Times New Roman", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblHelp.ForeColor = System.Drawing.Color.Blue
        Me.LblHelp.Location = New System.Drawing.Point(59, 526)
        Me.LblHelp.Name = "LblHelp"
        Me.LblHelp.Size = New System.Drawing.Size(578, 23)
        Me.LblHelp.TabIndex = 576
        Me.LblHelp.Text = " "
        Me.LblHelp.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.ForeColor = System.Drawing.Color.Blue
        Me.Label16.Location = New System.Drawing.Point(62, 160)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(46, 13)
        Me.Label16.TabIndex = 166
        Me.Label16.Text = "SmsPort"
        '
        'CmdBrowse
        '
        Me.CmdBrowse.BackColor = System.Drawing.Color.Transparent
        Me.CmdBrowse.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CmdBrowse.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmdBrowse.ForeColor = System.Drawing.Color.Blue
        Me.CmdBrowse.Image = CType(resources.GetObject("CmdBrowse.Image"), System.Drawing.Image)
        Me.CmdBrowse.Location = New System.Drawing.Point(543, 157)
        Me.CmdBrowse.Name = "CmdBrowse"
        Me.CmdBrowse.Size = New System.Drawing.Size(24, 23)
        Me.CmdBrowse.TabIndex = 57
        Me.CmdBrowse.Text = "="
        Me.CmdBrowse.UseVisualStyleBackColor = False
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Blue
        Me.Label2.Location = New System.Drawing.Point(168, 161)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(59, 13)
        Me.Label2.TabIndex = 56
        Me.Label2.Text = "Picture File"
        '
        'TxtFile
        '
        Me.TxtFile.BackColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TxtFile.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtFile.Location = New System.Drawing.Point(229, 158)
        Me.TxtFile.Name = "TxtFile"
        Me.TxtFile.Size = New System.Drawing.Size(314, 20)
        Me.TxtFile.TabIndex = 55
        '
        'CboProject
        '
        Me.CboProject.AllowColumnReorder = True
        Me.CboProject.AllowDrop = True
        Me.CboProject.AutoArrange = False
        Me.CboProject.BackColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.CboProject.BackgroundImageTiled = True
        Me.CboProject.CheckBoxes = True
        Me.CboProject.Font = New System.Drawing.Font("Lucida Console", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CboProject.ForeColor = System.Drawing.Color.Blue
        Me.CboProject.FullRowSelect = True
        Me.CboProject.GridLines = True
        Me.CboProject.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.None
        Me.CboProject.LabelEdit = True
        Me.CboProject.Location = New System.Drawing.Point(57, 3)
        Me.CboProject.Name = "CboProject"
        Me.CboProject.Size = New System.Drawing.Size(580, 123)
        Me.CboProject.TabIndex = 54
        Me.CboProject.UseCompatibleStateImageBehavior = False
        Me.CboProject.View = System.Windows.Forms.View.Details
        '
        'cmdemail
        '
        Me.cmdemail.BackColor = System.Drawing.Color.Transparent
        Me.cmdemail.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdemail.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdemail.ForeColor = System.Drawing.Color.Blue
        Me.cmdemail.Image = CType(resources.GetObject("cmdemail.Image"), System.Drawing.Image)
        Me.cmdemail.Location = New System.Drawing.Point(574, 157)
        Me.cmdemail.Name = "cmdemail"
        Me.cmdemail.Size = New System.Drawing.Size(62, 23)
        Me.cmdemail.TabIndex = 53
        Me.cmdemail.Text = "EMAIL"
        Me.cmdemail.UseVisualStyleBackColor = False
        '
        'LstAll
        '
        Me.LstAll.AllowColumnReorder = True
        Me.LstAll.AllowDrop = True
        Me.LstAll.AutoArrange = False
        Me.LstAll.BackColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.LstAll.BackgroundImageTiled = True
        Me.LstAll.CheckBoxes = True
        Me.LstAll.Font = New System.Drawing.Font("Lucida Console", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LstAll.ForeColor = System.Drawing.Color.Black
        Me.LstAll.FullRowSelect = True
        Me.LstAll.GridLines = True
        Me.LstAll.LabelEdit = True
        Me.LstAll.Location = New System.Drawing.Point(57, 183)
        Me.LstAll.MultiSelect = False
        Me.LstAll.Name = "LstAll"
        Me.LstAll.Size = New System.Drawing.Size(580, 161)
        Me.LstAll.TabIndex = 41
        Me.LstAll.UseCompatibleStateImageBehavior = False
        Me.LstAll.View = System.Windows.Forms.View.Details
        '
        'cusflx
        '
        Me.cusflx.AllowColumnReorder = True
        Me.cusflx.AllowDrop = True
        Me.cusflx.AutoArrange = False
        Me.cusflx.BackColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.cusflx.BackgroundImageTiled = True
        Me.cusflx.CheckBoxes = True
        Me.cusflx.Font = New System.Drawing.Font("Lucida Console", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cusflx.ForeColor = System.Drawing.Color.Black
        Me.cusflx.FullRowSelect = True
        Me.cusflx.GridLines = True
        Me.cusflx.LabelEdit = True
        Me.cusflx.Location = New System.Drawing.Point(57, 350)
        Me.cusflx.MultiSelect = False
        Me.cusflx.Name = "cusflx"
        Me.cusflx.Size = New System.Drawing.Size(580, 191)
        Me.cusflx.TabIndex = 43
        Me.ToolTip1.SetToolTip(Me.cusflx, "Press  D  for  Fill  Details")
        Me.cusflx.UseCompatibleStateImageBehavior = False
        Me.cusflx.View = System.Windows.Forms.View.Details
        '
        'cmdMain
        '
        Me.cmdMain.Location = New System.Drawing.Point(61, 328)
        Me.cmdMain.Name = "cmdMain"
        Me.cmdMain.Size = New System.Drawing.Size(8, 16)
        Me.cmdMain.TabIndex = 45
        Me.cmdMain.Text = "Main"
        Me.cmdMain.UseVisualStyleBackColor = True
        '
        'TxtSMSmsg
        '
        Me.TxtSMSmsg.BackColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TxtSMSmsg.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtSMSmsg.Location = New System.Drawing.Point(229, 132)
        Me.TxtSMSmsg.MaxLength = 159
        Me.TxtSMSmsg.Name = "TxtSMSmsg"
        Me.TxtSMSmsg.Size = New System.Drawing.Size(337, 20)
        Me.TxtSMSmsg.TabIndex = 47
        '
        'cmdSMS
        '
        Me.cmdSMS.BackColor = System.Drawing.Color.Transparent
        Me.cmdSMS.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdSMS.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdSMS.ForeColor = System.Drawing.Color.Blue
        Me.cmdSMS.Image = CType(resources.GetObject("cmdSMS.Image"), System.Drawing.Image)
        Me.cmdSMS.Location = New System.Drawing.Point(574, 131)
        Me.cmdSMS.Name = "cmdSMS"
        Me.cmdSMS.Size = New System.Drawing.Size(62, 23)
        Me.cmdSMS.TabIndex = 46
        Me.cmdSMS.Text = "SMS"
        Me.cmdSMS.UseVisualStyleBackColor = False
        '
        'TXTEMAIL
        '
        Me.TXTEMAIL.BackColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TXTEMAIL.Location = New System.Drawing.Point(287, 132)
        Me.TXTEMAIL.Name = "TXTEMAIL"
        Me.TXTEMAIL.Size = New System.Drawing.Size(75, 20)
        Me.TXTEMAIL.TabIndex = 52
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Blue
        Me.Label1.Location = New System.Drawing.Point(168, 134)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(50, 13)
        Me.Label1.TabIndex = 162
        Me.Label1.Text = "Message"
        '
        'SKOpenFileDialog
        '
        Me.SKOpenFileDialog.FileName = "OpenFileDialog1"
        '
        'SkTimer
        '
        Me.SkTimer.Interval = 1000
        '
        'FrmGeneralSms
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackgroundImage = My.Resources.Resources._30
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ClientSize = New System.Drawing.Size(795, 528)
        Me.Controls.Add(Me.Frame4)
        Me.DoubleBuffered = True
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "FrmGeneralSms"
        Me.Text = "GENERAL SMS"
        Me.Frame4.ResumeLayout(False)
        Me.Frame4.PerformLayout()
        Me.PanelPrgBar.ResumeLayout(False)
        CType(Me.imgfish, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BindingSource1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents TxtPortNo As System.Windows.Forms.TextBox
    Friend WithEvents TxtNodeNo As System.Windows.Forms.TextBox
    Public WithEvents Frame4 As System.Windows.Forms.Panel
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents CmdBrowse As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents TxtFile As System.Windows.Forms.TextBox
    Friend WithEvents CboProject As System.Windows.Forms.ListView
    Friend WithEvents cmdemail As System.Windows.Forms.Button
    Friend WithEvents PanelPrgBar As System.Windows.Forms.Panel
    Friend WithEvents imgfish As System.Windows.Forms.PictureBox
    Friend WithEvents LstAll As System.Windows.Forms.ListView
    Friend WithEvents cusflx As System.Windows.Forms.ListView
    Public WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents cmdMain As System.Windows.Forms.Button
    Friend WithEvents TxtSMSmsg As System.Windows.Forms.TextBox
    Friend WithEvents cmdSMS As System.Windows.Forms.Button
    Friend WithEvents TXTEMAIL As System.Windows.Forms.TextBox
    Friend WithEvents SKOpenFileDialog As System.Windows.Forms.OpenFileDialog
    Friend WithEvents BindingSource1 As System.Windows.Forms.BindingSource
    Friend WithEvents SkTimer As System.Windows.Forms.Timer
    Friend WithEvents LblHelp As System.Windows.Forms.Label
End Class
