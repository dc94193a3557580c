Partial Class FrmTamil
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart7()
        Me.TextBox68.Font = New System.Drawing.Font("Arial Unicode MS", 10.0!, System.Drawing.FontStyle.Bold)
        Me.TextBox68.ForeColor = System.Drawing.Color.Black
        Me.TextBox68.Location = New System.Drawing.Point(489, 78)
        Me.TextBox68.Name = "TextBox68"
        Me.TextBox68.ReadOnly = True
        Me.TextBox68.Size = New System.Drawing.Size(51, 25)
        Me.TextBox68.TabIndex = 173
        Me.TextBox68.Text = "டெள"
        Me.TextBox68.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox69
        '
        Me.TextBox69.BackColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TextBox69.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox69.Cursor = System.Windows.Forms.Cursors.Hand
        Me.TextBox69.Font = New System.Drawing.Font("Arial Unicode MS", 10.0!, System.Drawing.FontStyle.Bold)
        Me.TextBox69.ForeColor = System.Drawing.Color.Black
        Me.TextBox69.Location = New System.Drawing.Point(438, 78)
        Me.TextBox69.Name = "TextBox69"
        Me.TextBox69.ReadOnly = True
        Me.TextBox69.Size = New System.Drawing.Size(51, 25)
        Me.TextBox69.TabIndex = 172
        Me.TextBox69.Text = "டோ"
        Me.TextBox69.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox70
        '
        Me.TextBox70.BackColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TextBox70.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox70.Cursor = System.Windows.Forms.Cursors.Hand
        Me.TextBox70.Font = New System.Drawing.Font("Arial Unicode MS", 10.0!, System.Drawing.FontStyle.Bold)
        Me.TextBox70.ForeColor = System.Drawing.Color.Black
        Me.TextBox70.Location = New System.Drawing.Point(387, 78)
        Me.TextBox70.Name = "TextBox70"
        Me.TextBox70.ReadOnly = True
        Me.TextBox70.Size = New System.Drawing.Size(51, 25)
        Me.TextBox70.TabIndex = 171
        Me.TextBox70.Text = "டொ"
        Me.TextBox70.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox53
        '
        Me.TextBox53.BackColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TextBox53.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox53.Cursor = System.Windows.Forms.Cursors.Hand
        Me.TextBox53.Font = New System.Drawing.Font("Arial Unicode MS", 10.0!, System.Drawing.FontStyle.Bold)
        Me.TextBox53.ForeColor = System.Drawing.Color.Black
        Me.TextBox53.Location = New System.Drawing.Point(282, 53)
        Me.TextBox53.Name = "TextBox53"
        Me.TextBox53.ReadOnly = True
        Me.TextBox53.Size = New System.Drawing.Size(35, 25)
        Me.TextBox53.TabIndex = 148
        Me.TextBox53.Text = "செ"
        Me.TextBox53.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox54
        '
        Me.TextBox54.BackColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TextBox54.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox54.Cursor = System.Windows.Forms.Cursors.Hand
        Me.TextBox54.Font = New System.Drawing.Font("Arial Unicode MS", 10.0!, System.Drawing.FontStyle.Bold)
        Me.TextBox54.ForeColor = System.Drawing.Color.Black
        Me.TextBox54.Location = New System.Drawing.Point(247, 53)
        Me.TextBox54.Name = "TextBox54"
        Me.TextBox54.ReadOnly = True
        Me.TextBox54.Size = New System.Drawing.Size(35, 25)
        Me.TextBox54.TabIndex = 147
        Me.TextBox54.Text = "சூ"
        Me.TextBox54.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox55
        '
        Me.TextBox55.BackColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TextBox55.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox55.Cursor = System.Windows.Forms.Cursors.Hand
        Me.TextBox55.Font = New System.Drawing.Font("Arial Unicode MS", 10.0!, System.Drawing.FontStyle.Bold)
        Me.TextBox55.ForeColor = System.Drawing.Color.Black
        Me.TextBox55.Location = New System.Drawing.Point(212, 53)
        Me.TextBox55.Name = "TextBox55"
        Me.TextBox55.ReadOnly = True
        Me.TextBox55.Size = New System.Drawing.Size(35, 25)
        Me.TextBox55.TabIndex = 146
        Me.TextBox55.Text = "சு"
        Me.TextBox55.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox56
        '
        Me.TextBox56.BackColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TextBox56.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox56.Cursor = System.Windows.Forms.Cursors.Hand
        Me.TextBox56.Font = New System.Drawing.Font("Arial Unicode MS", 10.0!, System.Drawing.FontStyle.Bold)
        Me.TextBox56.ForeColor = System.Drawing.Color.Black
        Me.TextBox56.Location = New System.Drawing.Point(177, 53)
        Me.TextBox56.Name = "TextBox56"
        Me.TextBox56.ReadOnly = True
        Me.TextBox56.Size = New System.Drawing.Size(35, 25)
        Me.TextBox56.TabIndex = 145
        Me.TextBox56.Text = "சீ"
        Me.TextBox56.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox57
        '
        Me.TextBox57.BackColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TextBox57.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox57.Cursor = System.Windows.Forms.Cursors.Hand
        Me.TextBox57.Font = New System.Drawing.Font("Arial Unicode MS", 10.0!, System.Drawing.FontStyle.Bold)
        Me.TextBox57.ForeColor = System.Drawing.Color.Black
        Me.TextBox57.Location = New System.Drawing.Point(142, 53)
        Me.TextBox57.Name = "TextBox57"
        Me.TextBox57.ReadOnly = True
        Me.TextBox57.Size = New System.Drawing.Size(35, 25)
        Me.TextBox57.TabIndex = 144
        Me.TextBox57.Text = "சி"
        Me.TextBox57.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox58
        '
        Me.TextBox58.BackColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TextBox58.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox58.Cursor = System.Windows.Forms.Cursors.Hand
        Me.TextBox58.Font = New System.Drawing.Font("Arial Unicode MS", 10.0!, System.Drawing.FontStyle.Bold)
        Me.TextBox58.ForeColor = System.Drawing.Color.Black
        Me.TextBox58.Location = New System.Drawing.Point(107, 53)
        Me.TextBox58.Name = "TextBox58"
        Me.TextBox58.ReadOnly = True
        Me.TextBox58.Size = New System.Drawing.Size(35, 25)
        Me.TextBox58.TabIndex = 143
        Me.TextBox58.Text = "சா"
        Me.TextBox58.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox59
        '
        Me.TextBox59.BackColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TextBox59.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox59.Cursor = System.Windows.Forms.Cursors.Hand
        Me.TextBox59.Font = New System.Drawing.Font("Arial Unicode MS", 10.0!, System.Drawing.FontStyle.Bold)
        Me.TextBox59.ForeColor = System.Drawing.Color.Black
        Me.TextBox59.Location = New System.Drawing.Point(72, 53)
        Me.TextBox59.Name = "TextBox59"
        Me.TextBox59.ReadOnly = True
        Me.TextBox59.Size = New System.Drawing.Size(35, 25)
        Me.TextBox59.TabIndex = 142
        Me.TextBox59.Text = "ச"
        Me.TextBox59.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox60
        '
        Me.TextBox60.BackColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TextBox60.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox60.Cursor = System.Windows.Forms.Cursors.Hand
        Me.TextBox60.Font = New System.Drawing.Font("Arial Unicode MS", 10.0!, System.Drawing.FontStyle.Bold)
        Me.TextBox60.ForeColor = System.Drawing.Color.Black
        Me.TextBox60.Location = New System.Drawing.Point(37, 53)
        Me.TextBox60.Name = "TextBox60"
        Me.TextBox60.ReadOnly = True
        Me.TextBox60.Size = New System.Drawing.Size(35, 25)
        Me.TextBox60.TabIndex = 141
        Me.TextBox60.Text = "ச்"
        Me.TextBox60.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox21
        '
        Me.TextBox21.BackColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TextBox21.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox21.Cursor = System.Windows.Forms.Cursors.Hand
        Me.TextBox21.Font = New System.Drawing.Font("Arial Unicode MS", 10.0!, System.Drawing.FontStyle.Bold)
        Me.TextBox21.ForeColor = System.Drawing.Color.Black
        Me.TextBox21.Location = New System.Drawing.Point(867, 28)
        Me.TextBox21.Name = "TextBox21"
        Me.TextBox21.ReadOnly = True
        Me.TextBox21.Size = New System.Drawing.Size(35, 25)
        Me.TextBox21.TabIndex = 140
        Me.TextBox21.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox22
        '
        Me.TextBox22.BackColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TextBox22.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox22.Cursor = System.Windows.Forms.Cursors.Hand
        Me.TextBox22.Font = New System.Drawing.Font("Arial Unicode MS", 10.0!, System.Drawing.FontStyle.Bold)
        Me.TextBox22.ForeColor = System.Drawing.Color.Black
        Me.TextBox22.Location = New System.Drawing.Point(830, 28)
        Me.TextBox22.Name = "TextBox22"
        Me.TextBox22.ReadOnly = True
        Me.TextBox22.Size = New System.Drawing.Size(35, 25)
        Me.TextBox22.TabIndex = 139
        Me.TextBox22.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox23
        '
        Me.TextBox23.BackColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TextBox23.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox23.Cursor = System.Windows.Forms.Cursors.Hand
        Me.TextBox23.Font = New System.Drawing.Font("Arial Unicode MS", 10.0!, System.Drawing.FontStyle.Bold)
        Me.TextBox23.ForeColor = System.Drawing.Color.Black
        Me.TextBox23.Location = New System.Drawing.Point(793, 28)
        Me.TextBox23.Name = "TextBox23"
        Me.TextBox23.ReadOnly = True
        Me.TextBox23.Size = New System.Drawing.Size(35, 25)
        Me.TextBox23.TabIndex = 138
        Me.TextBox23.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox24
        '
        Me.TextBox24.BackColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TextBox24.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox24.Cursor = System.Windows.Forms.Cursors.Hand
        Me.TextBox24.Font = New System.Drawing.Font("Arial Unicode MS", 10.0!, System.Drawing.FontStyle.Bold)
        Me.TextBox24.ForeColor = System.Drawing.Color.Black
        Me.TextBox24.Location = New System.Drawing.Point(756, 28)
        Me.TextBox24.Name = "TextBox24"
        Me.TextBox24.ReadOnly = True
        Me.TextBox24.Size = New System.Drawing.Size(35, 25)
        Me.TextBox24.TabIndex = 137
        Me.TextBox24.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox25
        '
        Me.TextBox25.BackColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TextBox25.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox25.Cursor = System.Windows.Forms.Cursors.Hand
        Me.TextBox25.Font = New System.Drawing.Font("Arial Unicode MS", 10.0!, System.Drawing.FontStyle.Bold)
        Me.TextBox25.ForeColor = System.Drawing.Color.Black
        Me.TextBox25.Location = New System.Drawing.Point(719, 28)
        Me.TextBox25.Name = "TextBox25"
        Me.TextBox25.ReadOnly = True
        Me.TextBox25.Size = New System.Drawing.Size(35, 25)
        Me.TextBox25.TabIndex = 136
        Me.TextBox25.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox26
        '
        Me.TextBox26.BackColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TextBox26.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox26.Cursor = System.Windows.Forms.Cursors.Hand
        Me.TextBox26.Font = New System.Drawing.Font("Arial Unicode MS", 10.0!, System.Drawing.FontStyle.Bold)
        Me.TextBox26.ForeColor = System.Drawing.Color.Black
        Me.TextBox26.Location = New System.Drawing.Point(682, 28)
        Me.TextBox26.Name = "TextBox26"
        Me.TextBox26.ReadOnly = True
        Me.TextBox26.Size = New System.Drawing.Size(35, 25)
        Me.TextBox26.TabIndex = 135
        Me.TextBox26.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox27
        '
        Me.TextBox27.BackColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TextBox27.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox27.Cursor = System.Windows.Forms.Cursors.Hand
        Me.TextBox27.Font = New System.Drawing.Font("Arial Unicode MS", 10.0!, System.Drawing.FontStyle.Bold)
        Me.TextBox27.ForeColor = System.Drawing.Color.Black
        Me.TextBox27.Location = New System.Drawing.Point(645, 28)
        Me.TextBox27.Name = "TextBox27"
        Me.TextBox27.ReadOnly = True
        Me.TextBox27.Size = New System.Drawing.Size(35, 25)
        Me.TextBox27.TabIndex = 134
        Me.TextBox27.Text = "ஞ்"
        Me.TextBox27.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox28
        '
        Me.TextBox28.BackColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TextBox28.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox28.Cursor = System.Windows.Forms.Cursors.Hand
        Me.TextBox28.Font = New System.Drawing.Font("Arial Unicode MS", 10.0!, System.Drawing.FontStyle.Bold)
        Me.TextBox28.ForeColor = System.Drawing.Color.Black
        Me.TextBox28.Location = New System.Drawing.Point(489, 28)
        Me.TextBox28.Name = "TextBox28"
        Me.TextBox28.ReadOnly = True
        Me.TextBox28.Size = New System.Drawing.Size(51, 25)
        Me.TextBox28.TabIndex = 133
        Me.TextBox28.Text = "கெள"
        Me.TextBox28.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox29
        '
        Me.TextBox29.BackColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TextBox29.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox29.Cursor = System.Windows.Forms.Cursors.Hand
        Me.TextBox29.Font = New System.Drawing.Font("Arial Unicode MS", 10.0!, System.Drawing.FontStyle.Bold)
        Me.TextBox29.ForeColor = System.Drawing.Color.Black
        Me.TextBox29.Location = New System.Drawing.Point(438, 28)
        Me.TextBox29.Name = "TextBox29"
        Me.TextBox29.ReadOnly = True
        Me.TextBox29.Size = New System.Drawing.Size(51, 25)
        Me.TextBox29.TabIndex = 132
        Me.TextBox29.Text = "கோ"
        Me.TextBox29.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox30
        '
        Me.TextBox30.BackColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TextBox30.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox30.Cursor = System.Windows.Forms.Cursors.Hand
        Me.TextBox30.Font = New System.Drawing.Font("Arial Unicode MS", 10.0!, System.Drawing.FontStyle.Bold)
        Me.TextBox30.ForeColor = System.Drawing.Color.Black
        Me.TextBox30.Location = New System.Drawing.Point(387, 28)
        Me.TextBox30.Name = "TextBox30"
        Me.TextBox30.ReadOnly = True
        Me.TextBox30.Size = New System.Drawing.Size(51, 25)
        Me.TextBox30.TabIndex = 131
        Me.TextBox30.Text = "கொ"
        Me.TextBox30.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox31
        '
        Me.TextBox31.BackColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TextBox31.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox31.Cursor = System.Windows.Forms.Cursors.Hand
        Me.TextBox31.Font = New System.Drawing.Font("Arial Unicode MS", 10.0!, System.Drawing.FontStyle.Bold)
        Me.TextBox31.ForeColor = System.Drawing.Color.Black
        Me.TextBox31.Location = New System.Drawing.Point(352, 28)
        Me.TextBox31.Name = "TextBox31"
        Me.TextBox31.ReadOnly = True
        Me.TextBox31.Size = New System.Drawing.Size(35, 25)
        Me.TextBox31.TabIndex = 130
        Me.TextBox31.Text = "கை"
        Me.TextBox31.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox32
        '
        Me.TextBox32.BackColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TextBox32.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox32.Cursor = System.Windows.Forms.Cursors.Hand
        Me.TextBox32.Font = New System.Drawing.Font("Arial Unicode MS", 10.0!, System.Drawing.FontStyle.Bold)
        Me.TextBox32.ForeColor = System.Drawing.Color.Black
        Me.TextBox32.Location = New System.Drawing.Point(317, 28)
        Me.TextBox32.Name = "TextBox32"
        Me.TextBox32.ReadOnly = True
        Me.TextBox32.Size = New System.Drawing.Size(35, 25)
        Me.TextBox32.TabIndex = 129
        Me.TextBox32.Text = "கே"
        Me.TextBox32.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox33
        '
        Me.TextBox33.BackColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TextBox33.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox33.Cursor = System.Windows.Forms.Cursors.Hand
        Me.TextBox33.Font = New System.Drawing.Font("Arial Unicode MS", 10.0!, System.Drawing.FontStyle.Bold)
        Me.TextBox33.ForeColor = System.Drawing.Color.Black
        Me.TextBox33.Location = New System.Drawing.Point(282, 28)
        Me.TextBox33.Name = "TextBox33"
        Me.TextBox33.ReadOnly = True
        Me.TextBox33.Size = New System.Drawing.Size(35, 25)
        Me.TextBox33.TabIndex = 128
        Me.TextBox33.Text = "கெ"
        Me.TextBox33.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox34
        '
        Me.TextBox34.BackColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TextBox34.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox34.Cursor = System.Windows.Forms.Cursors.Hand
        Me.TextBox34.Font = New System.Drawing.Font("Arial Unicode MS", 10.0!, System.Drawing.FontStyle.Bold)
        Me.TextBox34.ForeColor = System.Drawing.Color.Black
        Me.TextBox34.Location = New System.Drawing.Point(247, 28)
        Me.TextBox34.Name = "TextBox34"
        Me.TextBox34.ReadOnly = True
        Me.TextBox34.Size = New System.Drawing.Size(35, 25)
        Me.TextBox34.TabIndex = 127
        Me.TextBox34.Text = "கூ"
        Me.TextBox34.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox35
        '
        Me.TextBox35.BackColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TextBox35.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox35.Cursor = System.Windows.Forms.Cursors.Hand
        Me.TextBox35.Font = New System.Drawing.Font("Arial Unicode MS", 10.0!, System.Drawing.FontStyle.Bold)
        Me.TextBox35.ForeColor = System.Drawing.Color.Black
        Me.TextBox35.Location = New System.Drawing.Point(212, 28)
        Me.TextBox35.Name = "TextBox35"
        Me.TextBox35.ReadOnly = True
        Me.TextBox35.Size = New System.Drawing.Size(35, 25)
        Me.TextBox35.TabIndex = 126
        Me.TextBox35.Text = "கு"
        Me.TextBox35.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.Transparent
        Me.Panel1.Controls.Add(Me.TextBox449)
        Me.Panel1.Controls.Add(Me.TextBox450)
        Me.Panel1.Controls.Add(Me.TextBox451)
        Me.Panel1.Controls.Add(Me.TextBox452)
        Me.Panel1.Controls.Add(Me.TextBox453)
        Me.Panel1.Controls.Add(Me.TextBox454)
        Me.Panel1.Controls.Add(Me.TextBox455)
        Me.Panel1.Controls.Add(Me.TextBox456)
        Me.Panel1.Controls.Add(Me.TextBox457)
        Me.Panel1.Controls.Add(Me.TextBox458)
        Me.Panel1.Controls.Add(Me.TextBox459)
        Me.Panel1.Controls.Add(Me.TextBox460)
        Me.Panel1.Controls.Add(Me.TextBox461)
        Me.Panel1.Controls.Add(Me.TextBox462)
        Me.Panel1.Controls.Add(Me.TextBox323)
        Me.Panel1.Controls.Add(Me.TextBox324)
        Me.Panel1.Controls.Add(Me.TextBox325)
        Me.Panel1.Controls.Add(Me.TextBox326)
        Me.Panel1.Controls.Add(Me.TextBox327)
        Me.Panel1.Controls.Add(Me.TextBox328)
        Me.Panel1.Controls.Add(Me.TextBox329)
        Me.Panel1.Controls.Add(Me.TextBox330)
        Me.Panel1.Controls.Add(Me.TextBox331)
        Me.Panel1.Controls.Add(Me.TextBox332)
        Me.Panel1.Controls.Add(Me.TextBox333)
        Me.Panel1.Controls.Add(Me.TextBox334)
        Me.Panel1.Controls.Add(Me.TextBox335)
        Me.Panel1.Controls.Add(Me.TextBox336)
        Me.Panel1.Controls.Add(Me.TextBox337)
        Me.Panel1.Controls.Add(Me.TextBox338)
        Me.Panel1.Controls.Add(Me.TextBox339)
        Me.Panel1.Controls.Add(Me.TextBox340)
        Me.Panel1.Controls.Add(Me.TextBox341)
        Me.Panel1.Controls.Add(Me.TextBox342)
        Me.Panel1.Controls.Add(Me.TextBox343)
        Me.Panel1.Controls.Add(Me.TextBox344)
        Me.Panel1.Controls.Add(Me.TextBox345)
        Me.Panel1.Controls.Add(Me.TextBox346)
        Me.Panel1.Controls.Add(Me.TextBox347)
        Me.Panel1.Controls.Add(Me.TextBox348)
        Me.Panel1.Controls.Add(Me.TextBox349)
        Me.Panel1.Controls.Add(Me.TextBox350)
        Me.Panel1.Controls.Add(Me.TextBox351)
        Me.Panel1.Controls.Add(Me.TextBox352)
        Me.Panel1.Controls.Add(Me.TextBox353)
        Me.Panel1.Controls.Add(Me.TextBox354)
        Me.Panel1.Controls.Add(Me.TextBox355)
        Me.Panel1.Controls.Add(Me.TextBox356)
        Me.Panel1.Controls.Add(Me.TextBox357)
        Me.Panel1.Controls.Add(Me.TextBox358)
        Me.Panel1.Controls.Add(Me.TextBox359)
        Me.Panel1.Controls.Add(Me.TextBox360)
        Me.Panel1.Controls.Add(Me.TextBox361)
        Me.Panel1.Controls.Add(Me.TextBox362)
        Me.Panel1.Controls.Add(Me.TextBox363)
        Me.Panel1.Controls.Add(Me.TextBox364)
        Me.Panel1.Controls.Add(Me.TextBox365)
        Me.Panel1.Controls.Add(Me.TextBox366)
        Me.Panel1.Controls.Add(Me.TextBox367)
        Me.Panel1.Controls.Add(Me.TextBox368)
        Me.Panel1.Controls.Add(Me.TextBox369)
        Me.Panel1.Controls.Add(Me.TextBox370)
        Me.Panel1.Controls.Add(Me.TextBox371)
        Me.Panel1.Controls.Add(Me.TextBox372)
        Me.Panel1.Controls.Add(Me.TextBox373)
        Me.Panel1.Controls.Add(Me.TextBox374)
        Me.Panel1.Controls.Add(Me.TextBox375)
        Me.Panel1.Controls.Add(Me.TextBox376)
        Me.Panel1.Controls.Add(Me.TextBox377)
        Me.Panel1.Controls.Add(Me.TextBox378)
        Me.Panel1.Controls.Add(Me.TextBox379)
        Me.Panel1.Controls.Add(Me.TextBox380)
        Me.Panel1.Controls.Add(Me.TextBox381)
        Me.Panel1.Controls.Add(Me.TextBox382)
        Me.Panel1.Controls.Add(Me.TextBox383)
        Me.Panel1.Controls.Add(Me.TextBox384)
        Me.Panel1.Controls.Add(Me.TextBox385)
        Me.Panel1.Controls.Add(Me.TextBox386)
        Me.Panel1.Controls.Add(Me.TextBox387)
        Me.Panel1.Controls.Add(Me.TextBox388)
        Me.Panel1.Controls.Add(Me.TextBox389)
        Me.Panel1.Controls.Add(Me.TextBox390)
        Me.Panel1.Controls.Add(Me.TextBox391)
        Me.Panel1.Controls.Add(Me.TextBox392)
        Me.Panel1.Controls.Add(Me.TextBox393)
        Me.Panel1.Controls.Add(Me.TextBox394)
        Me.Panel1.Controls.Add(Me.TextBox395)
        Me.Panel1.Controls.Add(Me.TextBox396)
        Me.Panel1.Controls.Add(Me.TextBox397)
        Me.Panel1.Controls.Add(Me.TextBox398)
        Me.Panel1.Controls.Add(Me.TextBox399)
        Me.Panel1.Controls.Add(Me.TextBox400)
        Me.Panel1.Controls.Add(Me.TextBox401)
        Me.Panel1.Controls.Add(Me.TextBox402)
        Me.Panel1.Controls.Add(Me.TextBox403)
        Me.Panel1.Controls.Add(Me.TextBox404)
        Me.Panel1.Controls.Add(Me.TextBox405)
        Me.Panel1.Controls.Add(Me.TextBox406)
        Me.Panel1.Controls.Add(Me.TextBox407)
        Me.Panel1.Controls.Add(Me.TextBox408)
        Me.Panel1.Controls.Add(Me.TextBox409)
        Me.Panel1.Controls.Add(Me.TextBox410)
        Me.Panel1.Controls.Add(Me.TextBox411)
        Me.Panel1.Controls.Add(Me.TextBox412)
        Me.Panel1.Controls.Add(Me.TextBox413)
        Me.Panel1.Controls.Add(Me.TextBox414)
        Me.Panel1.Controls.Add(Me.TextBox415)
        Me.Panel1.Controls.Add(Me.TextBox416)
        Me.Panel1.Controls.Add(Me.TextBox417)
        Me.Panel1.Controls.Add(Me.TextBox418)
        Me.Panel1.Controls.Add(Me.TextBox419)
        Me.Panel1.Controls.Add(Me.TextBox420)
        Me.Panel1.Controls.Add(Me.TextBox421)
        Me.Panel1.Controls.Add(Me.TextBox422)
        Me.Panel1.Controls.Add(Me.TextBox423)
        Me.Panel1.Controls.Add(Me.TextBox424)
        Me.Panel1.Controls.Add(Me.TextBox425)
        Me.Panel1.Controls.Add(Me.TextBox426)
        Me.Panel1.Controls.Add(Me.TextBox427)
        Me.Panel1.Controls.Add(Me.TextBox428)
        Me.Panel1.Controls.Add(Me.TextBox429)
        Me.Panel1.Controls.Add(Me.TextBox430)
        Me.Panel1.Controls.Add(Me.TextBox431)
        Me.Panel1.Controls.Add(Me.TextBox432)
        Me.Panel1.Controls.Add(Me.TextBox433)
        Me.Panel1.Controls.Add(Me.TextBox434)
        Me.Panel1.Controls.Add(Me.TextBox435)
        Me.Panel1.Controls.Add(Me.TextBox436)
        Me.Panel1.Controls.Add(Me.TextBox437)
        Me.Panel1.Controls.Add(Me.TextBox438)
        Me.Panel1.Controls.Add(Me.TextBox439)
        Me.Panel1.Controls.Add(Me.TextBox440)
        Me.Panel1.Controls.Add(Me.TextBox441)
        Me.Panel1.Controls.Add(Me.TextBox442)
        Me.Panel1.Controls.Add(Me.TextBox443)
        Me.Panel1.Controls.Add(Me.TextBox444)
        Me.Panel1.Controls.Add(Me.TextBox445)
        Me.Panel1.Controls.Add(Me.TextBox446)
        Me.Panel1.Controls.Add(Me.TextBox447)
        Me.Panel1.Controls.Add(Me.TextBox448)
        Me.Panel1.Controls.Add(Me.TextBox300)
        Me.Panel1.Controls.Add(Me.TextBox301)
        Me.Panel1.Controls.Add(Me.TextBox302)
        Me.Panel1.Controls.Add(Me.TextBox303)
        Me.Panel1.Controls.Add(Me.TextBox304)
        Me.Panel1.Controls.Add(Me.TextBox305)
        Me.Panel1.Controls.Add(Me.TextBox306)
        Me.Panel1.Controls.Add(Me.TextBox307)
        Me.Panel1.Controls.Add(Me.TextBox308)
        Me.Panel1.Controls.Add(Me.TextBox309)
        Me.Panel1.Controls.Add(Me.TextBox310)
        Me.Panel1.Controls.Add(Me.TextBox311)
        Me.Panel1.Controls.Add(Me.TextBox312)
        Me.Panel1.Controls.Add(Me.TextBox313)
        Me.Panel1.Controls.Add(Me.TextBox314)
        Me.Panel1.Controls.Add(Me.TextBox315)
        Me.Panel1.Controls.Add(Me.TextBox316)
        Me.Panel1.Controls.Add(Me.TextBox317)
        Me.Panel1.Controls.Add(Me.TextBox318)
        Me.Panel1.Controls.Add(Me.TextBox319)
        Me.Panel1.Controls.Add(Me.TextBox320)
        Me.Panel1.Controls.Add(Me.TextBox321)
        Me.Panel1.Controls.Add(Me.TextBox322)
        Me.Panel1.Controls.Add(Me.TextBox261)
        Me.Panel1.Controls.Add(Me.TextBox262)
        Me.Panel1.Controls.Add(Me.TextBox263)
        Me.Panel1.Controls.Add(Me.TextBox264)
        Me.Panel1.Controls.Add(Me.TextBox265)
        Me.Panel1.Controls.Add(Me.TextBox266)
        Me.Panel1.Controls.Add(Me.TextBox267)
        Me.Panel1.Controls.Add(Me.TextBox268)
        Me.Panel1.Controls.Add(Me.TextBox269)
        Me.Panel1.Controls.Add(Me.TextBox270)
        Me.Panel1.Controls.Add(Me.TextBox271)
        Me.Panel1.Controls.Add(Me.TextBox272)
        Me.Panel1.Controls.Add(Me.TextBox273)
        Me.Panel1.Controls.Add(Me.TextBox274)
        Me.Panel1.Controls.Add(Me.TextBox275)
        Me.Panel1.Controls.Add(Me.TextBox276)
        Me.Panel1.Controls.Add(Me.TextBox277)
        Me.Panel1.Controls.Add(Me.TextBox278)
        Me.Panel1.Controls.Add(Me.TextBox279)
        Me.Panel1.Controls.Add(Me.TextBox280)
        Me.Panel1.Controls.Add(Me.TextBox281)
        Me.Panel1.Controls.Add(Me.TextBox282)
        Me.Panel1.Controls.Add(Me.TextBox283)
        Me.Panel1.Controls.Add(Me.TextBox284)
        Me.Panel1.Controls.Add(Me.TextBox285)
        Me.Panel1.Controls.Add(Me.TextBox286)
        Me.Panel1.Controls.Add(Me.TextBox287)
        Me.Panel1.Controls.Add(Me.TextBox288)
        Me.Panel1.Controls.Add(Me.TextBox289)
        Me.Panel1.Controls.Add(Me.TextBox290)
        Me.Panel1.Controls.Add(Me.TextBox291)
        Me.Panel1.Controls.Add(Me.TextBox292)
        Me.Panel1.Controls.Add(Me.TextBox293)
        Me.Panel1.Controls.Add(Me.Txt1)
        Me.Panel1.Controls.Add(Me.TextBox295)
        Me.Panel1.Controls.Add(Me.TextBox296)
        Me.Panel1.Controls.Add(Me.Txt0)
        Me.Panel1.Controls.Add(Me.TextBox298)
        Me.Panel1.Controls.Add(Me.TextBox299)
        Me.Panel1.Controls.Add(Me.TextBox241)
        Me.Panel1.Controls.Add(Me.TextBox242)
        Me.Panel1.Controls.Add(Me.TextBox243)
        Me.Panel1.Controls.Add(Me.TextBox244)
        Me.Panel1.Controls.Add(Me.TextBox245)
        Me.Panel1.Controls.Add(Me.TextBox246)
        Me.Panel1.Controls.Add(Me.TextBox247)
        Me.Panel1.Controls.Add(Me.TextBox248)
        Me.Panel1.Controls.Add(Me.TextBox249)
        Me.Panel1.Controls.Add(Me.TextBox250)
        Me.Panel1.Controls.Add(Me.TextBox251)
        Me.Panel1.Controls.Add(Me.TextBox252)
        Me.Panel1.Controls.Add(Me.TextBox253)
        Me.Panel1.Controls.Add(Me.TextBox254)
        Me.Panel1.Controls.Add(Me.TextBox255)
        Me.Panel1.Controls.Add(Me.TextBox256)
        Me.Panel1.Controls.Add(Me.TextBox257)
        Me.Panel1.Controls.Add(Me.TextBox258)
        Me.Panel1.Controls.Add(Me.TextBox259)
        Me.Panel1.Controls.Add(Me.TextBox260)
        Me.Panel1.Controls.Add(Me.TextBox121)
        Me.Panel1.Controls.Add(Me.TextBox122)
        Me.Panel1.Controls.Add(Me.TextBox123)
        Me.Panel1.Controls.Add(Me.TextBox124)
        Me.Panel1.Controls.Add(Me.TextBox125)
        Me.Panel1.Controls.Add(Me.TextBox126)
        Me.Panel1.Controls.Add(Me.TextBox127)
        Me.Panel1.Controls.Add(Me.TextBox128)
        Me.Panel1.Controls.Add(Me.TextBox129)
        Me.Panel1.Controls.Add(Me.TextBox130)
        Me.Panel1.Controls.Add(Me.TextBox131)
        Me.Panel1.Controls.Add(Me.TextBox132)
        Me.Panel1.Controls.Add(Me.TextBox133)
        Me.Panel1.Controls.Add(Me.TextBox134)
        Me.Panel1.Controls.Add(Me.TextBox135)
        Me.Panel1.Controls.Add(Me.TextBox136)
        Me.Panel1.Controls.Add(Me.TextBox137)
        Me.Panel1.Controls.Add(Me.TextBox138)
        Me.Panel1.Controls.Add(Me.TextBox139)
        Me.Panel1.Controls.Add(Me.TextBox140)
        Me.Panel1.Controls.Add(Me.TextBox141)
        Me.Panel1.Controls.Add(Me.TextBox142)
        Me.Panel1.Controls.Add(Me.TextBox143)
        Me.Panel1.Controls.Add(Me.TextBox144)
        Me.Panel1.Controls.Add(Me.TextBox145)
        Me.Panel1.Controls.Add(Me.TextBox146)
        Me.Panel1.Controls.Add(Me.TextBox147)
        Me.Panel1.Controls.Add(Me.TextBox148)
        Me.Panel1.Controls.Add(Me.TextBox149)
        Me.Panel1.Controls.Add(Me.TextBox150)
        Me.Panel1.Controls.Add(Me.TextBox151)
        Me.Panel1.Controls.Add(Me.TextBox152)
        Me.Panel1.Controls.Add(Me.TextBox153)
        Me.Panel1.Controls.Add(Me.TextBox154)
        Me.Panel1.Controls.Add(Me.TextBox155)
        Me.Panel1.Controls.Add(Me.TextBox156)
        Me.Panel1.Controls.Add(Me.TextBox157)
        Me.Panel1.Controls.Add(Me.TextBox158)
        Me.Panel1.Controls.Add(Me.TextBox159)
        Me.Panel1.Controls.Add(Me.TextBox160)
        Me.Panel1.Controls.Add(Me.TextBox161)
        Me.Panel1.Controls.Add(Me.TextBox162)
        Me.Panel1.Controls.Add(Me.TextBox163)
        Me.Panel1.Controls.Add(Me.TextBox164)
        Me.Panel1.Controls.Add(Me.TextBox165)
        Me.Panel1.Controls.Add(Me.TextBox166)
        Me.Panel1.Controls.Add(Me.TextBox167)
        Me.Panel1.Controls.Add(Me.TextBox168)
        Me.Panel1.Controls.Add(Me.TextBox169)
        Me.Panel1.Controls.Add(Me.TextBox170)
        Me.Panel1.Controls.Add(Me.TextBox171)
        Me.Panel1.Controls.Add(Me.TextBox172)
        Me.Panel1.Controls.Add(Me.TextBox173)
        Me.Panel1.Controls.Add(Me.TextBox174)
        Me.Panel1.Controls.Add(Me.TextBox175)
        Me.Panel1.Controls.Add(Me.TextBox176)
        Me.Panel1.Controls.Add(Me.TextBox177)
        Me.Panel1.Controls.Add(Me.TextBox178)
        Me.Panel1.Controls.Add(Me.TextBox179)
        Me.Panel1.Controls.Add(Me.TextBox180)
        Me.Panel1.Controls.Add(Me.TextBox181)
        Me.Panel1.Controls.Add(Me.TextBox182)
        Me.Panel1.Controls.Add(Me.TextBox183)
        Me.Panel1.Controls.Add(Me.TextBox184)
        Me.Panel1.Controls.Add(Me.TextBox185)
        Me.Panel1.Controls.Add(Me.TextBox186)
        Me.Panel1.Controls.Add(Me.TextBox187)
        Me.Panel1.Controls.Add(Me.TextBox188)
        Me.Panel1.Controls.Add(Me.TextBox189)
        Me.Panel1.Controls.Add(Me.TextBox190)
        Me.Panel1.Controls.Add(Me.TextBox191)
        Me.Panel1.Controls.Add(Me.TextBox192)
        Me.Panel1.Controls.Add(Me.TextBox193)
        Me.Panel1.Controls.Add(Me.TextBox194)
        Me.Panel1.Controls.Add(Me.TextBox195)
        Me.Panel1.Controls.Add(Me.TextBox196)
        Me.Panel1.Controls.Add(Me.TextBox197)
        Me.Panel1.Controls.Add(Me.TextBox198)
        Me.Panel1.Controls.Add(Me.TextBox199)
        Me.Panel1.Controls.Add(Me.TextBox200)
        Me.Panel1.Controls.Add(Me.TextBox201)
        Me.Panel1.Controls.Add(Me.TextBox202)
        Me.Panel1.Controls.Add(Me.TextBox203)
        Me.Panel1.Controls.Add(Me.TextBox204)
        Me.Panel1.Controls.Add(Me.TextBox205)
        Me.Panel1.Controls.Add(Me.TextBox206)
        Me.Panel1.Controls.Add(Me.TextBox207)
        Me.Panel1.Controls.Add(Me.TextBox208)
        Me.Panel1.Controls.Add(Me.TextBox209)
        Me.Panel1.Controls.Add(Me.TextBox210)
        Me.Panel1.Controls.Add(Me.TextBox211)
        Me.Panel1.Controls.Add(Me.TextBox212)
        Me.Panel1.Controls.Add(Me.TextBox213)
        Me.Panel1.Controls.Add(Me.TextBox214)
        Me.Panel1.Controls.Add(Me.TextBox215)
        Me.Panel1.Controls.Add(Me.TextBox216)
        Me.Panel1.Controls.Add(Me.TextBox217)
        Me.Panel1.Controls.Add(Me.TextBox218)
        Me.Panel1.Controls.Add(Me.TextBox219)
        Me.Panel1.Controls.Add(Me.TextBox220)
        Me.Panel1.Controls.Add(Me.TextBox221)
        Me.Panel1.Controls.Add(Me.TextBox222)
        Me.Panel1.Controls.Add(Me.TextBox223)
        Me.Panel1.Controls.Add(Me.TextBox224)
        Me.Panel1.Controls.Add(Me.TextBox225)
        Me.Panel1.Controls.Add(Me.TextBox226)
        Me.Panel1.Controls.Add(Me.TextBox227)
        Me.Panel1.Controls.Add(Me.TextBox228)
        Me.Panel1.Controls.Add(Me.TextBox229)
        Me.Panel1.Controls.Add(Me.TextBox230)
        Me.Panel1.Controls.Add(Me.TextBox231)
        Me.Panel1.Controls.Add(Me.TextBox232)
        Me.Panel1.Controls.Add(Me.TextBox233)
        Me.Panel1.Controls.Add(Me.TextBox234)
        Me.Panel1.Controls.Add(Me.TextBox235)
        Me.Panel1.Controls.Add(Me.TextBox236)
        Me.Panel1.Controls.Add(Me.TextBox237)
        Me.Panel1.Controls.Add(Me.TextBox238)
        Me.Panel1.Controls.Add(Me.TextBox239)
        Me.Panel1.Controls.Add(Me.TextBox240)
        Me.Panel1.Controls.Add(Me.TextBox101)
        Me.Panel1.Controls.Add(Me.TextBox102)
        Me.Panel1.Controls.Add(Me.TextBox103)
        Me.Panel1.Controls.Add(Me.TextBox104)
        Me.Panel1.Controls.Add(Me.TextBox105)
        Me.Panel1.Controls.Add(Me.TextBox106)
        Me.Panel1.Controls.Add(Me.TextBox107)
        Me.Panel1.Controls.Add(Me.TextBox108)
        Me.Panel1.Controls.Add(Me.TextBox109)
        Me.Panel1.Controls.Add(Me.TextBox110)
        Me.Panel1.Controls.Add(Me.TextBox111)
        Me.Panel1.Controls.Add(Me.TextBox112)
        Me.Panel1.Controls.Add(Me.TextBox113)
        Me.Panel1.Controls.Add(Me.TextBox114)
        Me.Panel1.Controls.Add(Me.TextBox115)
        Me.Panel1.Controls.Add(Me.TextBox116)
        Me.Panel1.Controls.Add(Me.TextBox117)
        Me.Panel1.Controls.Add(Me.TextBox118)
        Me.Panel1.Controls.Add(Me.TextBox119)
        Me.Panel1.Controls.Add(Me.TextBox120)
        Me.Panel1.Controls.Add(Me.TextBox81)
        Me.Panel1.Controls.Add(Me.TextBox82)
        Me.Panel1.Controls.Add(Me.TextBox83)
        Me.Panel1.Controls.Add(Me.TextBox84)
        Me.Panel1.Controls.Add(Me.TextBox85)
        Me.Panel1.Controls.Add(Me.TextBox86)
        Me.Panel1.Controls.Add(Me.TextBox87)
        Me.Panel1.Controls.Add(Me.TextBox88)
        Me.Panel1.Controls.Add(Me.TextBox89)
        Me.Panel1.Controls.Add(Me.TextBox90)
        Me.Panel1.Controls.Add(Me.TextBox91)
        Me.Panel1.Controls.Add(Me.TextBox92)
        Me.Panel1.Controls.Add(Me.TextBox93)
        Me.Panel1.Controls.Add(Me.TextBox94)
        Me.Panel1.Controls.Add(Me.TextBox95)
        Me.Panel1.Controls.Add(Me.TextBox96)
        Me.Panel1.Controls.Add(Me.TextBox97)
        Me.Panel1.Controls.Add(Me.TextBox98)
        Me.Panel1.Controls.Add(Me.TextBox99)
        Me.Panel1.Controls.Add(Me.TextBox100)
        Me.Panel1.Controls.Add(Me.TextBox61)
        Me.Panel1.Controls.Add(Me.TextBox62)
        Me.Panel1.Controls.Add(Me.TextBox63)
        Me.Panel1.Controls.Add(Me.TextBox64)
        Me.Panel1.Controls.Add(Me.TextBox65)
        Me.Panel1.Controls.Add(Me.TextBox66)
        Me.Panel1.Controls.Add(Me.TextBox67)
        Me.Panel1.Controls.Add(Me.TextBox68)
        Me.Panel1.Controls.Add(Me.TextBox69)
        Me.Panel1.Controls.Add(Me.TextBox70)
        Me.Panel1.Controls.Add(Me.TextBox71)
        Me.Panel1.Controls.Add(Me.TextBox72)
        Me.Panel1.Controls.Add(Me.TextBox73)
        Me.Panel1.Controls.Add(Me.TextBox74)
        Me.Panel1.Controls.Add(Me.TextBox75)
        Me.Panel1.Controls.Add(Me.TextBox76)
        Me.Panel1.Controls.Add(Me.TextBox77)
        Me.Panel1.Controls.Add(Me.TextBox78)
        Me.Panel1.Controls.Add(Me.TextBox79)
        Me.Panel1.Controls.Add(Me.TextBox80)
        Me.Panel1.Controls.Add(Me.TextBox41)
        Me.Panel1.Controls.Add(Me.TextBox42)
        Me.Panel1.Controls.Add(Me.TextBox43)
        Me.Panel1.Controls.Add(Me.TextBox44)
        Me.Panel1.Controls.Add(Me.TextBox45)
        Me.Panel1.Controls.Add(Me.TextBox46)
        Me.Panel1.Controls.Add(Me.TextBox47)
        Me.Panel1.Controls.Add(Me.TextBox48)
        Me.Panel1.Controls.Add(Me.TextBox49)
        Me.Panel1.Controls.Add(Me.TextBox50)
        Me.Panel1.Controls.Add(Me.TextBox51)
        Me.Panel1.Controls.Add(Me.TextBox52)
        Me.Panel1.Controls.Add(Me.TextBox53)
        Me.Panel1.Controls.Add(Me.TextBox54)
        Me.Panel1.Controls.Add(Me.TextBox55)
        Me.Panel1.Controls.Add(Me.TextBox56)
        Me.Panel1.Controls.Add(Me.TextBox57)
        Me.Panel1.Controls.Add(Me.TextBox58)
        Me.Panel1.Controls.Add(Me.TextBox59)
        Me.Panel1.Controls.Add(Me.TextBox60)
        Me.Panel1.Controls.Add(Me.TextBox21)
        Me.Panel1.Controls.Add(Me.TextBox22)
        Me.Panel1.Controls.Add(Me.TextBox23)
        Me.Panel1.Controls.Add(Me.TextBox24)
        Me.Panel1.Controls.Add(Me.TextBox25)
        Me.Panel1.Controls.Add(Me.TextBox26)
        Me.Panel1.Controls.Add(Me.TextBox27)
        Me.Panel1.Controls.Add(Me.TextBox28)
        Me.Panel1.Controls.Add(Me.TextBox29)
        Me.Panel1.Controls.Add(Me.TextBox30)
        Me.Panel1.Controls.Add(Me.TextBox31)
        Me.Panel1.Controls.Add(Me.TextBox32)
        Me.Panel1.Controls.Add(Me.TextBox33)
        Me.Panel1.Controls.Add(Me.TextBox34)
        Me.Panel1.Controls.Add(Me.TextBox35)
        Me.Panel1.Controls.Add(Me.TextBox36)
        Me.Panel1.Controls.Add(Me.TextBox37)
        Me.Panel1.Controls.Add(Me.TextBox38)
        Me.Panel1.Controls.Add(Me.TextBox39)
        Me.Panel1.Controls.Add(Me.TextBox40)
        Me.Panel1.Controls.Add(Me.TextBox20)
        Me.Panel1.Controls.Add(Me.TextBox19)
        Me.Panel1.Controls.Add(Me.TextBox18)
        Me.Panel1.Controls.Add(Me.TextBox17)
        Me.Panel1.Controls.Add(Me.TextBox16)
        Me.Panel1.Controls.Add(Me.TextBox15)
        Me.Panel1.Controls.Add(Me.TextBox14)
        Me.Panel1.Controls.Add(Me.TextBox13)
        Me.Panel1.Controls.Add(Me.TextBox12)
        Me.Panel1.Controls.Add(Me.TextBox11)
        Me.Panel1.Controls.Add(Me.TextBox10)
        Me.Panel1.Controls.Add(Me.TextBox9)
        Me.Panel1.Controls.Add(Me.TextBox8)
        Me.Panel1.Controls.Add(Me.TextBox7)
        Me.Panel1.Controls.Add(Me.TextBox6)
        Me.Panel1.Controls.Add(Me.TextBox5)
        Me.Panel1.Controls.Add(Me.TextBox4)
        Me.Panel1.Controls.Add(Me.TextBox3)
        Me.Panel1.Controls.Add(Me.TextBox2)
        Me.Panel1.Controls.Add(Me.TextBox1)
        Me.Panel1.Location = New System.Drawing.Point(0, 33)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(546, 608)
        Me.Panel1.TabIndex = 105
        '
        'TextBox71
        '
        Me.TextBox71.BackColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TextBox71.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox71.Cursor = System.Windows.Forms.Cursors.Hand
        Me.TextBox71.Font = New System.Drawing.Font("Arial Unicode MS", 10.0!, System.Drawing.FontStyle.Bold)
        Me.TextBox71.ForeColor = System.Drawing.Color.Black
        Me.TextBox71.Location = New System.Drawing.Point(352, 78)
        Me.TextBox71.Name = "TextBox71"
        Me.TextBox71.ReadOnly = True
        Me.TextBox71.Size = New System.Drawing.Size(35, 25)
        Me.TextBox71.TabIndex = 170
        Me.TextBox71.Text = "டை"
        Me.TextBox71.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox72
        '
        Me.TextBox72.BackColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TextBox72.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox72.Cursor = System.Windows.Forms.Cursors.Hand
        Me.TextBox72.Font = New System.Drawing.Font("Arial Unicode MS", 10.0!, System.Drawing.FontStyle.Bold)
        Me.TextBox72.ForeColor = System.Drawing.Color.Black
        Me.TextBox72.Location = New System.Drawing.Point(317, 78)
        Me.TextBox72.Name = "TextBox72"
        Me.TextBox72.ReadOnly = True
        Me.TextBox72.Size = New System.Drawing.Size(35, 25)
        Me.TextBox72.TabIndex = 169
        Me.TextBox72.Text = "டே"
        Me.TextBox72.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox73
        '
        Me.TextBox73.BackColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TextBox73.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox73.Cursor = System.Windows.Forms.Cursors.Hand
        Me.TextBox73.Font = New System.Drawing.Font("Arial Unicode MS", 10.0!, System.Drawing.FontStyle.Bold)
        Me.TextBox73.ForeColor = System.Drawing.Color.Black
        Me.TextBox73.Location = New System.Drawing.Point(282, 78)
        Me.TextBox73.Name = "TextBox73"
        Me.TextBox73.ReadOnly = True
        Me.TextBox73.Size = New System.Drawing.Size(35, 25)
        Me.TextBox73.TabIndex = 168
        Me.TextBox73.Text = "டெ"
        Me.TextBox73.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox74
        '
        Me.TextBox74.BackColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TextBox74.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox74.Cursor = System.Windows.Forms.Cursors.Hand
        Me.TextBox74.Font = New System.Drawing.Font("Arial Unicode MS", 10.0!, System.Drawing.FontStyle.Bold)
        Me.TextBox74.ForeColor = System.Drawing.Color.Black
        Me.TextBox74.Location = New System.Drawing.Point(247, 78)
        Me.TextBox74.Name = "TextBox74"
        Me.TextBox74.ReadOnly = True
        Me.TextBox74.Size = New System.Drawing.Size(35, 25)
        Me.TextBox74.TabIndex = 167
        Me.TextBox74.Text = "டூ"
        Me.TextBox74.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox75
        '
        Me.TextBox75.BackColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TextBox75.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox75.Cursor = System.Windows.Forms.Cursors.Hand
        Me.TextBox75.Font = New System.Drawing.Font("Arial Unicode MS", 10.0!, System.Drawing.FontStyle.Bold)
        Me.TextBox75.ForeColor = System.Drawing.Color.Black
        Me.TextBox75.Location = New System.Drawing.Point(212, 78)
        Me.TextBox75.Name = "TextBox75"
        Me.TextBox75.ReadOnly = True
        Me.TextBox75.Size = New System.Drawing.Size(35, 25)
        Me.TextBox75.TabIndex = 166
        Me.TextBox75.Text = "டு"
        Me.TextBox75.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox76
        '
        Me.TextBox76.BackColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TextBox76.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox76.Cursor = System.Windows.Forms.Cursors.Hand
        Me.TextBox76.Font = New System.Drawing.Font("Arial Unicode MS", 10.0!, System.Drawing.FontStyle.Bold)
        Me.TextBox76.ForeColor = System.Drawing.Color.Black
        Me.TextBox76.Location = New System.Drawing.Point(177, 78)
        Me.TextBox76.Name = "TextBox76"
        Me.TextBox76.ReadOnly = True
        Me.TextBox76.Size = New System.Drawing.Size(35, 25)
        Me.TextBox76.TabIndex = 165
        Me.TextBox76.Text = "டீ"
        Me.TextBox76.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox77
        '
        Me.TextBox77.BackColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TextBox77.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox77.Cursor = System.Windows.Forms.Cursors.Hand
        Me.TextBox77.Font = New System.Drawing.Font("Arial Unicode MS", 10.0!, System.Drawing.FontStyle.Bold)

    End Sub

End Class
