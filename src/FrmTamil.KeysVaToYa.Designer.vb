Partial Class FrmTamil
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart5()
        Me.TextBox148.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox148.Cursor = System.Windows.Forms.Cursors.Hand
        Me.TextBox148.Font = New System.Drawing.Font("Arial Unicode MS", 10.0!, System.Drawing.FontStyle.Bold)
        Me.TextBox148.ForeColor = System.Drawing.Color.Black
        Me.TextBox148.Location = New System.Drawing.Point(489, 253)
        Me.TextBox148.Name = "TextBox148"
        Me.TextBox148.ReadOnly = True
        Me.TextBox148.Size = New System.Drawing.Size(51, 25)
        Me.TextBox148.TabIndex = 313
        Me.TextBox148.Text = "வெள"
        Me.TextBox148.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox149
        '
        Me.TextBox149.BackColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TextBox149.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox149.Cursor = System.Windows.Forms.Cursors.Hand
        Me.TextBox149.Font = New System.Drawing.Font("Arial Unicode MS", 10.0!, System.Drawing.FontStyle.Bold)
        Me.TextBox149.ForeColor = System.Drawing.Color.Black
        Me.TextBox149.Location = New System.Drawing.Point(438, 253)
        Me.TextBox149.Name = "TextBox149"
        Me.TextBox149.ReadOnly = True
        Me.TextBox149.Size = New System.Drawing.Size(51, 25)
        Me.TextBox149.TabIndex = 312
        Me.TextBox149.Text = "வோ"
        Me.TextBox149.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox150
        '
        Me.TextBox150.BackColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TextBox150.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox150.Cursor = System.Windows.Forms.Cursors.Hand
        Me.TextBox150.Font = New System.Drawing.Font("Arial Unicode MS", 10.0!, System.Drawing.FontStyle.Bold)
        Me.TextBox150.ForeColor = System.Drawing.Color.Black
        Me.TextBox150.Location = New System.Drawing.Point(387, 253)
        Me.TextBox150.Name = "TextBox150"
        Me.TextBox150.ReadOnly = True
        Me.TextBox150.Size = New System.Drawing.Size(51, 25)
        Me.TextBox150.TabIndex = 311
        Me.TextBox150.Text = "வொ"
        Me.TextBox150.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox151
        '
        Me.TextBox151.BackColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TextBox151.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox151.Cursor = System.Windows.Forms.Cursors.Hand
        Me.TextBox151.Font = New System.Drawing.Font("Arial Unicode MS", 10.0!, System.Drawing.FontStyle.Bold)
        Me.TextBox151.ForeColor = System.Drawing.Color.Black
        Me.TextBox151.Location = New System.Drawing.Point(352, 253)
        Me.TextBox151.Name = "TextBox151"
        Me.TextBox151.ReadOnly = True
        Me.TextBox151.Size = New System.Drawing.Size(35, 25)
        Me.TextBox151.TabIndex = 310
        Me.TextBox151.Text = "வை"
        Me.TextBox151.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox152
        '
        Me.TextBox152.BackColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TextBox152.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox152.Cursor = System.Windows.Forms.Cursors.Hand
        Me.TextBox152.Font = New System.Drawing.Font("Arial Unicode MS", 10.0!, System.Drawing.FontStyle.Bold)
        Me.TextBox152.ForeColor = System.Drawing.Color.Black
        Me.TextBox152.Location = New System.Drawing.Point(317, 253)
        Me.TextBox152.Name = "TextBox152"
        Me.TextBox152.ReadOnly = True
        Me.TextBox152.Size = New System.Drawing.Size(35, 25)
        Me.TextBox152.TabIndex = 309
        Me.TextBox152.Text = "வே"
        Me.TextBox152.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox153
        '
        Me.TextBox153.BackColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TextBox153.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox153.Cursor = System.Windows.Forms.Cursors.Hand
        Me.TextBox153.Font = New System.Drawing.Font("Arial Unicode MS", 10.0!, System.Drawing.FontStyle.Bold)
        Me.TextBox153.ForeColor = System.Drawing.Color.Black
        Me.TextBox153.Location = New System.Drawing.Point(282, 253)
        Me.TextBox153.Name = "TextBox153"
        Me.TextBox153.ReadOnly = True
        Me.TextBox153.Size = New System.Drawing.Size(35, 25)
        Me.TextBox153.TabIndex = 308
        Me.TextBox153.Text = "வெ"
        Me.TextBox153.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox154
        '
        Me.TextBox154.BackColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TextBox154.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox154.Cursor = System.Windows.Forms.Cursors.Hand
        Me.TextBox154.Font = New System.Drawing.Font("Arial Unicode MS", 10.0!, System.Drawing.FontStyle.Bold)
        Me.TextBox154.ForeColor = System.Drawing.Color.Black
        Me.TextBox154.Location = New System.Drawing.Point(247, 253)
        Me.TextBox154.Name = "TextBox154"
        Me.TextBox154.ReadOnly = True
        Me.TextBox154.Size = New System.Drawing.Size(35, 25)
        Me.TextBox154.TabIndex = 307
        Me.TextBox154.Text = "வூ"
        Me.TextBox154.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox155
        '
        Me.TextBox155.BackColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TextBox155.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox155.Cursor = System.Windows.Forms.Cursors.Hand
        Me.TextBox155.Font = New System.Drawing.Font("Arial Unicode MS", 10.0!, System.Drawing.FontStyle.Bold)
        Me.TextBox155.ForeColor = System.Drawing.Color.Black
        Me.TextBox155.Location = New System.Drawing.Point(212, 253)
        Me.TextBox155.Name = "TextBox155"
        Me.TextBox155.ReadOnly = True
        Me.TextBox155.Size = New System.Drawing.Size(35, 25)
        Me.TextBox155.TabIndex = 306
        Me.TextBox155.Text = "வு"
        Me.TextBox155.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox156
        '
        Me.TextBox156.BackColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TextBox156.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox156.Cursor = System.Windows.Forms.Cursors.Hand
        Me.TextBox156.Font = New System.Drawing.Font("Arial Unicode MS", 10.0!, System.Drawing.FontStyle.Bold)
        Me.TextBox156.ForeColor = System.Drawing.Color.Black
        Me.TextBox156.Location = New System.Drawing.Point(177, 253)
        Me.TextBox156.Name = "TextBox156"
        Me.TextBox156.ReadOnly = True
        Me.TextBox156.Size = New System.Drawing.Size(35, 25)
        Me.TextBox156.TabIndex = 305
        Me.TextBox156.Text = "வீ"
        Me.TextBox156.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox157
        '
        Me.TextBox157.BackColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TextBox157.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox157.Cursor = System.Windows.Forms.Cursors.Hand
        Me.TextBox157.Font = New System.Drawing.Font("Arial Unicode MS", 10.0!, System.Drawing.FontStyle.Bold)
        Me.TextBox157.ForeColor = System.Drawing.Color.Black
        Me.TextBox157.Location = New System.Drawing.Point(142, 253)
        Me.TextBox157.Name = "TextBox157"
        Me.TextBox157.ReadOnly = True
        Me.TextBox157.Size = New System.Drawing.Size(35, 25)
        Me.TextBox157.TabIndex = 304
        Me.TextBox157.Text = "வி"
        Me.TextBox157.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox158
        '
        Me.TextBox158.BackColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TextBox158.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox158.Cursor = System.Windows.Forms.Cursors.Hand
        Me.TextBox158.Font = New System.Drawing.Font("Arial Unicode MS", 10.0!, System.Drawing.FontStyle.Bold)
        Me.TextBox158.ForeColor = System.Drawing.Color.Black
        Me.TextBox158.Location = New System.Drawing.Point(107, 253)
        Me.TextBox158.Name = "TextBox158"
        Me.TextBox158.ReadOnly = True
        Me.TextBox158.Size = New System.Drawing.Size(35, 25)
        Me.TextBox158.TabIndex = 303
        Me.TextBox158.Text = "வா"
        Me.TextBox158.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox159
        '
        Me.TextBox159.BackColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TextBox159.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox159.Cursor = System.Windows.Forms.Cursors.Hand
        Me.TextBox159.Font = New System.Drawing.Font("Arial Unicode MS", 10.0!, System.Drawing.FontStyle.Bold)
        Me.TextBox159.ForeColor = System.Drawing.Color.Black
        Me.TextBox159.Location = New System.Drawing.Point(72, 253)
        Me.TextBox159.Name = "TextBox159"
        Me.TextBox159.ReadOnly = True
        Me.TextBox159.Size = New System.Drawing.Size(35, 25)
        Me.TextBox159.TabIndex = 302
        Me.TextBox159.Text = "வ"
        Me.TextBox159.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox160
        '
        Me.TextBox160.BackColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TextBox160.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox160.Cursor = System.Windows.Forms.Cursors.Hand
        Me.TextBox160.Font = New System.Drawing.Font("Arial Unicode MS", 10.0!, System.Drawing.FontStyle.Bold)
        Me.TextBox160.ForeColor = System.Drawing.Color.Black
        Me.TextBox160.Location = New System.Drawing.Point(37, 253)
        Me.TextBox160.Name = "TextBox160"
        Me.TextBox160.ReadOnly = True
        Me.TextBox160.Size = New System.Drawing.Size(35, 25)
        Me.TextBox160.TabIndex = 301
        Me.TextBox160.Text = "வ்"
        Me.TextBox160.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox161
        '
        Me.TextBox161.BackColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TextBox161.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox161.Cursor = System.Windows.Forms.Cursors.Hand
        Me.TextBox161.Font = New System.Drawing.Font("Arial Unicode MS", 10.0!, System.Drawing.FontStyle.Bold)
        Me.TextBox161.ForeColor = System.Drawing.Color.Black
        Me.TextBox161.Location = New System.Drawing.Point(867, 228)
        Me.TextBox161.Name = "TextBox161"
        Me.TextBox161.ReadOnly = True
        Me.TextBox161.Size = New System.Drawing.Size(35, 25)
        Me.TextBox161.TabIndex = 300
        Me.TextBox161.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox162
        '
        Me.TextBox162.BackColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TextBox162.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox162.Cursor = System.Windows.Forms.Cursors.Hand
        Me.TextBox162.Font = New System.Drawing.Font("Arial Unicode MS", 10.0!, System.Drawing.FontStyle.Bold)
        Me.TextBox162.ForeColor = System.Drawing.Color.Black
        Me.TextBox162.Location = New System.Drawing.Point(830, 228)
        Me.TextBox162.Name = "TextBox162"
        Me.TextBox162.ReadOnly = True
        Me.TextBox162.Size = New System.Drawing.Size(35, 25)
        Me.TextBox162.TabIndex = 299
        Me.TextBox162.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox163
        '
        Me.TextBox163.BackColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TextBox163.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox163.Cursor = System.Windows.Forms.Cursors.Hand
        Me.TextBox163.Font = New System.Drawing.Font("Arial Unicode MS", 10.0!, System.Drawing.FontStyle.Bold)
        Me.TextBox163.ForeColor = System.Drawing.Color.Black
        Me.TextBox163.Location = New System.Drawing.Point(793, 228)
        Me.TextBox163.Name = "TextBox163"
        Me.TextBox163.ReadOnly = True
        Me.TextBox163.Size = New System.Drawing.Size(35, 25)
        Me.TextBox163.TabIndex = 298
        Me.TextBox163.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox164
        '
        Me.TextBox164.BackColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TextBox164.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox164.Cursor = System.Windows.Forms.Cursors.Hand
        Me.TextBox164.Font = New System.Drawing.Font("Arial Unicode MS", 10.0!, System.Drawing.FontStyle.Bold)
        Me.TextBox164.ForeColor = System.Drawing.Color.Black
        Me.TextBox164.Location = New System.Drawing.Point(756, 228)
        Me.TextBox164.Name = "TextBox164"
        Me.TextBox164.ReadOnly = True
        Me.TextBox164.Size = New System.Drawing.Size(35, 25)
        Me.TextBox164.TabIndex = 297
        Me.TextBox164.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox165
        '
        Me.TextBox165.BackColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TextBox165.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox165.Cursor = System.Windows.Forms.Cursors.Hand
        Me.TextBox165.Font = New System.Drawing.Font("Arial Unicode MS", 10.0!, System.Drawing.FontStyle.Bold)
        Me.TextBox165.ForeColor = System.Drawing.Color.Black
        Me.TextBox165.Location = New System.Drawing.Point(719, 228)
        Me.TextBox165.Name = "TextBox165"
        Me.TextBox165.ReadOnly = True
        Me.TextBox165.Size = New System.Drawing.Size(35, 25)
        Me.TextBox165.TabIndex = 296
        Me.TextBox165.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox166
        '
        Me.TextBox166.BackColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TextBox166.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox166.Cursor = System.Windows.Forms.Cursors.Hand
        Me.TextBox166.Font = New System.Drawing.Font("Arial Unicode MS", 10.0!, System.Drawing.FontStyle.Bold)
        Me.TextBox166.ForeColor = System.Drawing.Color.Black
        Me.TextBox166.Location = New System.Drawing.Point(682, 228)
        Me.TextBox166.Name = "TextBox166"
        Me.TextBox166.ReadOnly = True
        Me.TextBox166.Size = New System.Drawing.Size(35, 25)
        Me.TextBox166.TabIndex = 295
        Me.TextBox166.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox167
        '
        Me.TextBox167.BackColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TextBox167.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox167.Cursor = System.Windows.Forms.Cursors.Hand
        Me.TextBox167.Font = New System.Drawing.Font("Arial Unicode MS", 10.0!, System.Drawing.FontStyle.Bold)
        Me.TextBox167.ForeColor = System.Drawing.Color.Black
        Me.TextBox167.Location = New System.Drawing.Point(645, 228)
        Me.TextBox167.Name = "TextBox167"
        Me.TextBox167.ReadOnly = True
        Me.TextBox167.Size = New System.Drawing.Size(35, 25)
        Me.TextBox167.TabIndex = 294
        Me.TextBox167.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox168
        '
        Me.TextBox168.BackColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TextBox168.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox168.Cursor = System.Windows.Forms.Cursors.Hand
        Me.TextBox168.Font = New System.Drawing.Font("Arial Unicode MS", 10.0!, System.Drawing.FontStyle.Bold)
        Me.TextBox168.ForeColor = System.Drawing.Color.Black
        Me.TextBox168.Location = New System.Drawing.Point(489, 228)
        Me.TextBox168.Name = "TextBox168"
        Me.TextBox168.ReadOnly = True
        Me.TextBox168.Size = New System.Drawing.Size(51, 25)
        Me.TextBox168.TabIndex = 293
        Me.TextBox168.Text = "லெள"
        Me.TextBox168.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox169
        '
        Me.TextBox169.BackColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TextBox169.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox169.Cursor = System.Windows.Forms.Cursors.Hand
        Me.TextBox169.Font = New System.Drawing.Font("Arial Unicode MS", 10.0!, System.Drawing.FontStyle.Bold)
        Me.TextBox169.ForeColor = System.Drawing.Color.Black
        Me.TextBox169.Location = New System.Drawing.Point(438, 228)
        Me.TextBox169.Name = "TextBox169"
        Me.TextBox169.ReadOnly = True
        Me.TextBox169.Size = New System.Drawing.Size(51, 25)
        Me.TextBox169.TabIndex = 292
        Me.TextBox169.Text = "லோ"
        Me.TextBox169.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox170
        '
        Me.TextBox170.BackColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TextBox170.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox170.Cursor = System.Windows.Forms.Cursors.Hand
        Me.TextBox170.Font = New System.Drawing.Font("Arial Unicode MS", 10.0!, System.Drawing.FontStyle.Bold)
        Me.TextBox170.ForeColor = System.Drawing.Color.Black
        Me.TextBox170.Location = New System.Drawing.Point(387, 228)
        Me.TextBox170.Name = "TextBox170"
        Me.TextBox170.ReadOnly = True
        Me.TextBox170.Size = New System.Drawing.Size(51, 25)
        Me.TextBox170.TabIndex = 291
        Me.TextBox170.Text = "லொ"
        Me.TextBox170.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox171
        '
        Me.TextBox171.BackColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TextBox171.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox171.Cursor = System.Windows.Forms.Cursors.Hand
        Me.TextBox171.Font = New System.Drawing.Font("Arial Unicode MS", 10.0!, System.Drawing.FontStyle.Bold)
        Me.TextBox171.ForeColor = System.Drawing.Color.Black
        Me.TextBox171.Location = New System.Drawing.Point(352, 228)
        Me.TextBox171.Name = "TextBox171"
        Me.TextBox171.ReadOnly = True
        Me.TextBox171.Size = New System.Drawing.Size(35, 25)
        Me.TextBox171.TabIndex = 290
        Me.TextBox171.Text = "லை"
        Me.TextBox171.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox172
        '
        Me.TextBox172.BackColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TextBox172.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox172.Cursor = System.Windows.Forms.Cursors.Hand
        Me.TextBox172.Font = New System.Drawing.Font("Arial Unicode MS", 10.0!, System.Drawing.FontStyle.Bold)
        Me.TextBox172.ForeColor = System.Drawing.Color.Black
        Me.TextBox172.Location = New System.Drawing.Point(317, 228)
        Me.TextBox172.Name = "TextBox172"
        Me.TextBox172.ReadOnly = True
        Me.TextBox172.Size = New System.Drawing.Size(35, 25)
        Me.TextBox172.TabIndex = 289
        Me.TextBox172.Text = "லே"
        Me.TextBox172.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox173
        '
        Me.TextBox173.BackColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TextBox173.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox173.Cursor = System.Windows.Forms.Cursors.Hand
        Me.TextBox173.Font = New System.Drawing.Font("Arial Unicode MS", 10.0!, System.Drawing.FontStyle.Bold)
        Me.TextBox173.ForeColor = System.Drawing.Color.Black
        Me.TextBox173.Location = New System.Drawing.Point(282, 228)
        Me.TextBox173.Name = "TextBox173"
        Me.TextBox173.ReadOnly = True
        Me.TextBox173.Size = New System.Drawing.Size(35, 25)
        Me.TextBox173.TabIndex = 288
        Me.TextBox173.Text = "லெ"
        Me.TextBox173.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox174
        '
        Me.TextBox174.BackColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TextBox174.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox174.Cursor = System.Windows.Forms.Cursors.Hand
        Me.TextBox174.Font = New System.Drawing.Font("Arial Unicode MS", 10.0!, System.Drawing.FontStyle.Bold)
        Me.TextBox174.ForeColor = System.Drawing.Color.Black
        Me.TextBox174.Location = New System.Drawing.Point(247, 228)
        Me.TextBox174.Name = "TextBox174"
        Me.TextBox174.ReadOnly = True
        Me.TextBox174.Size = New System.Drawing.Size(35, 25)
        Me.TextBox174.TabIndex = 287
        Me.TextBox174.Text = "லூ"
        Me.TextBox174.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox175
        '
        Me.TextBox175.BackColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TextBox175.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox175.Cursor = System.Windows.Forms.Cursors.Hand
        Me.TextBox175.Font = New System.Drawing.Font("Arial Unicode MS", 10.0!, System.Drawing.FontStyle.Bold)
        Me.TextBox175.ForeColor = System.Drawing.Color.Black
        Me.TextBox175.Location = New System.Drawing.Point(212, 228)
        Me.TextBox175.Name = "TextBox175"
        Me.TextBox175.ReadOnly = True
        Me.TextBox175.Size = New System.Drawing.Size(35, 25)
        Me.TextBox175.TabIndex = 286
        Me.TextBox175.Text = "லு"
        Me.TextBox175.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox176
        '
        Me.TextBox176.BackColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TextBox176.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox176.Cursor = System.Windows.Forms.Cursors.Hand
        Me.TextBox176.Font = New System.Drawing.Font("Arial Unicode MS", 10.0!, System.Drawing.FontStyle.Bold)
        Me.TextBox176.ForeColor = System.Drawing.Color.Black
        Me.TextBox176.Location = New System.Drawing.Point(177, 228)
        Me.TextBox176.Name = "TextBox176"
        Me.TextBox176.ReadOnly = True
        Me.TextBox176.Size = New System.Drawing.Size(35, 25)
        Me.TextBox176.TabIndex = 285
        Me.TextBox176.Text = "லீ"
        Me.TextBox176.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox177
        '
        Me.TextBox177.BackColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TextBox177.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox177.Cursor = System.Windows.Forms.Cursors.Hand
        Me.TextBox177.Font = New System.Drawing.Font("Arial Unicode MS", 10.0!, System.Drawing.FontStyle.Bold)
        Me.TextBox177.ForeColor = System.Drawing.Color.Black
        Me.TextBox177.Location = New System.Drawing.Point(142, 228)
        Me.TextBox177.Name = "TextBox177"
        Me.TextBox177.ReadOnly = True
        Me.TextBox177.Size = New System.Drawing.Size(35, 25)
        Me.TextBox177.TabIndex = 284
        Me.TextBox177.Text = "லி"
        Me.TextBox177.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox178
        '
        Me.TextBox178.BackColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TextBox178.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox178.Cursor = System.Windows.Forms.Cursors.Hand
        Me.TextBox178.Font = New System.Drawing.Font("Arial Unicode MS", 10.0!, System.Drawing.FontStyle.Bold)
        Me.TextBox178.ForeColor = System.Drawing.Color.Black
        Me.TextBox178.Location = New System.Drawing.Point(107, 228)
        Me.TextBox178.Name = "TextBox178"
        Me.TextBox178.ReadOnly = True
        Me.TextBox178.Size = New System.Drawing.Size(35, 25)
        Me.TextBox178.TabIndex = 283
        Me.TextBox178.Text = "லா"
        Me.TextBox178.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox179
        '
        Me.TextBox179.BackColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TextBox179.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox179.Cursor = System.Windows.Forms.Cursors.Hand
        Me.TextBox179.Font = New System.Drawing.Font("Arial Unicode MS", 10.0!, System.Drawing.FontStyle.Bold)
        Me.TextBox179.ForeColor = System.Drawing.Color.Black
        Me.TextBox179.Location = New System.Drawing.Point(72, 228)
        Me.TextBox179.Name = "TextBox179"
        Me.TextBox179.ReadOnly = True
        Me.TextBox179.Size = New System.Drawing.Size(35, 25)
        Me.TextBox179.TabIndex = 282
        Me.TextBox179.Text = "ல"
        Me.TextBox179.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox180
        '
        Me.TextBox180.BackColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TextBox180.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox180.Cursor = System.Windows.Forms.Cursors.Hand
        Me.TextBox180.Font = New System.Drawing.Font("Arial Unicode MS", 10.0!, System.Drawing.FontStyle.Bold)
        Me.TextBox180.ForeColor = System.Drawing.Color.Black
        Me.TextBox180.Location = New System.Drawing.Point(37, 228)
        Me.TextBox180.Name = "TextBox180"
        Me.TextBox180.ReadOnly = True
        Me.TextBox180.Size = New System.Drawing.Size(35, 25)
        Me.TextBox180.TabIndex = 281
        Me.TextBox180.Text = "ல்"
        Me.TextBox180.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox181
        '
        Me.TextBox181.BackColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TextBox181.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox181.Cursor = System.Windows.Forms.Cursors.Hand
        Me.TextBox181.Font = New System.Drawing.Font("Arial Unicode MS", 10.0!, System.Drawing.FontStyle.Bold)
        Me.TextBox181.ForeColor = System.Drawing.Color.Black
        Me.TextBox181.Location = New System.Drawing.Point(867, 203)
        Me.TextBox181.Name = "TextBox181"
        Me.TextBox181.ReadOnly = True
        Me.TextBox181.Size = New System.Drawing.Size(35, 25)
        Me.TextBox181.TabIndex = 280
        Me.TextBox181.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox182
        '
        Me.TextBox182.BackColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TextBox182.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox182.Cursor = System.Windows.Forms.Cursors.Hand
        Me.TextBox182.Font = New System.Drawing.Font("Arial Unicode MS", 10.0!, System.Drawing.FontStyle.Bold)
        Me.TextBox182.ForeColor = System.Drawing.Color.Black
        Me.TextBox182.Location = New System.Drawing.Point(830, 203)
        Me.TextBox182.Name = "TextBox182"
        Me.TextBox182.ReadOnly = True
        Me.TextBox182.Size = New System.Drawing.Size(35, 25)
        Me.TextBox182.TabIndex = 279
        Me.TextBox182.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox183
        '
        Me.TextBox183.BackColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TextBox183.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox183.Cursor = System.Windows.Forms.Cursors.Hand
        Me.TextBox183.Font = New System.Drawing.Font("Arial Unicode MS", 10.0!, System.Drawing.FontStyle.Bold)
        Me.TextBox183.ForeColor = System.Drawing.Color.Black
        Me.TextBox183.Location = New System.Drawing.Point(793, 203)
        Me.TextBox183.Name = "TextBox183"
        Me.TextBox183.ReadOnly = True
        Me.TextBox183.Size = New System.Drawing.Size(35, 25)
        Me.TextBox183.TabIndex = 278
        Me.TextBox183.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox184
        '
        Me.TextBox184.BackColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TextBox184.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox184.Cursor = System.Windows.Forms.Cursors.Hand
        Me.TextBox184.Font = New System.Drawing.Font("Arial Unicode MS", 10.0!, System.Drawing.FontStyle.Bold)
        Me.TextBox184.ForeColor = System.Drawing.Color.Black
        Me.TextBox184.Location = New System.Drawing.Point(756, 203)
        Me.TextBox184.Name = "TextBox184"
        Me.TextBox184.ReadOnly = True
        Me.TextBox184.Size = New System.Drawing.Size(35, 25)
        Me.TextBox184.TabIndex = 277
        Me.TextBox184.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox185
        '
        Me.TextBox185.BackColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TextBox185.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox185.Cursor = System.Windows.Forms.Cursors.Hand
        Me.TextBox185.Font = New System.Drawing.Font("Arial Unicode MS", 10.0!, System.Drawing.FontStyle.Bold)
        Me.TextBox185.ForeColor = System.Drawing.Color.Black
        Me.TextBox185.Location = New System.Drawing.Point(719, 203)
        Me.TextBox185.Name = "TextBox185"
        Me.TextBox185.ReadOnly = True
        Me.TextBox185.Size = New System.Drawing.Size(35, 25)
        Me.TextBox185.TabIndex = 276
        Me.TextBox185.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox186
        '
        Me.TextBox186.BackColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TextBox186.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox186.Cursor = System.Windows.Forms.Cursors.Hand
        Me.TextBox186.Font = New System.Drawing.Font("Arial Unicode MS", 10.0!, System.Drawing.FontStyle.Bold)
        Me.TextBox186.ForeColor = System.Drawing.Color.Black
        Me.TextBox186.Location = New System.Drawing.Point(682, 203)
        Me.TextBox186.Name = "TextBox186"
        Me.TextBox186.ReadOnly = True
        Me.TextBox186.Size = New System.Drawing.Size(35, 25)
        Me.TextBox186.TabIndex = 275
        Me.TextBox186.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox187
        '
        Me.TextBox187.BackColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TextBox187.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox187.Cursor = System.Windows.Forms.Cursors.Hand
        Me.TextBox187.Font = New System.Drawing.Font("Arial Unicode MS", 10.0!, System.Drawing.FontStyle.Bold)
        Me.TextBox187.ForeColor = System.Drawing.Color.Black
        Me.TextBox187.Location = New System.Drawing.Point(645, 203)
        Me.TextBox187.Name = "TextBox187"
        Me.TextBox187.ReadOnly = True
        Me.TextBox187.Size = New System.Drawing.Size(35, 25)
        Me.TextBox187.TabIndex = 274
        Me.TextBox187.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox188
        '
        Me.TextBox188.BackColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TextBox188.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox188.Cursor = System.Windows.Forms.Cursors.Hand
        Me.TextBox188.Font = New System.Drawing.Font("Arial Unicode MS", 10.0!, System.Drawing.FontStyle.Bold)
        Me.TextBox188.ForeColor = System.Drawing.Color.Black
        Me.TextBox188.Location = New System.Drawing.Point(489, 203)
        Me.TextBox188.Name = "TextBox188"
        Me.TextBox188.ReadOnly = True
        Me.TextBox188.Size = New System.Drawing.Size(51, 25)
        Me.TextBox188.TabIndex = 273
        Me.TextBox188.Text = "ரெள"
        Me.TextBox188.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox189
        '
        Me.TextBox189.BackColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TextBox189.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox189.Cursor = System.Windows.Forms.Cursors.Hand
        Me.TextBox189.Font = New System.Drawing.Font("Arial Unicode MS", 10.0!, System.Drawing.FontStyle.Bold)
        Me.TextBox189.ForeColor = System.Drawing.Color.Black
        Me.TextBox189.Location = New System.Drawing.Point(438, 203)
        Me.TextBox189.Name = "TextBox189"
        Me.TextBox189.ReadOnly = True
        Me.TextBox189.Size = New System.Drawing.Size(51, 25)
        Me.TextBox189.TabIndex = 272
        Me.TextBox189.Text = "ரோ"
        Me.TextBox189.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox190
        '
        Me.TextBox190.BackColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TextBox190.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox190.Cursor = System.Windows.Forms.Cursors.Hand
        Me.TextBox190.Font = New System.Drawing.Font("Arial Unicode MS", 10.0!, System.Drawing.FontStyle.Bold)
        Me.TextBox190.ForeColor = System.Drawing.Color.Black
        Me.TextBox190.Location = New System.Drawing.Point(387, 203)
        Me.TextBox190.Name = "TextBox190"
        Me.TextBox190.ReadOnly = True
        Me.TextBox190.Size = New System.Drawing.Size(51, 25)
        Me.TextBox190.TabIndex = 271
        Me.TextBox190.Text = "ரொ"
        Me.TextBox190.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox191
        '
        Me.TextBox191.BackColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TextBox191.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox191.Cursor = System.Windows.Forms.Cursors.Hand
        Me.TextBox191.Font = New System.Drawing.Font("Arial Unicode MS", 10.0!, System.Drawing.FontStyle.Bold)
        Me.TextBox191.ForeColor = System.Drawing.Color.Black
        Me.TextBox191.Location = New System.Drawing.Point(352, 203)
        Me.TextBox191.Name = "TextBox191"
        Me.TextBox191.ReadOnly = True
        Me.TextBox191.Size = New System.Drawing.Size(35, 25)
        Me.TextBox191.TabIndex = 270
        Me.TextBox191.Text = "ரை"
        Me.TextBox191.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox192
        '
        Me.TextBox192.BackColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TextBox192.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox192.Cursor = System.Windows.Forms.Cursors.Hand
        Me.TextBox192.Font = New System.Drawing.Font("Arial Unicode MS", 10.0!, System.Drawing.FontStyle.Bold)
        Me.TextBox192.ForeColor = System.Drawing.Color.Black
        Me.TextBox192.Location = New System.Drawing.Point(317, 203)
        Me.TextBox192.Name = "TextBox192"
        Me.TextBox192.ReadOnly = True
        Me.TextBox192.Size = New System.Drawing.Size(35, 25)
        Me.TextBox192.TabIndex = 269
        Me.TextBox192.Text = "ரே"
        Me.TextBox192.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox193
        '
        Me.TextBox193.BackColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TextBox193.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox193.Cursor = System.Windows.Forms.Cursors.Hand
        Me.TextBox193.Font = New System.Drawing.Font("Arial Unicode MS", 10.0!, System.Drawing.FontStyle.Bold)
        Me.TextBox193.ForeColor = System.Drawing.Color.Black
        Me.TextBox193.Location = New System.Drawing.Point(282, 203)
        Me.TextBox193.Name = "TextBox193"
        Me.TextBox193.ReadOnly = True
        Me.TextBox193.Size = New System.Drawing.Size(35, 25)
        Me.TextBox193.TabIndex = 268
        Me.TextBox193.Text = "ரெ"
        Me.TextBox193.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox194
        '
        Me.TextBox194.BackColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TextBox194.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox194.Cursor = System.Windows.Forms.Cursors.Hand
        Me.TextBox194.Font = New System.Drawing.Font("Arial Unicode MS", 10.0!, System.Drawing.FontStyle.Bold)
        Me.TextBox194.ForeColor = System.Drawing.Color.Black
        Me.TextBox194.Location = New System.Drawing.Point(247, 203)
        Me.TextBox194.Name = "TextBox194"
        Me.TextBox194.ReadOnly = True
        Me.TextBox194.Size = New System.Drawing.Size(35, 25)
        Me.TextBox194.TabIndex = 267
        Me.TextBox194.Text = "ரூ"
        Me.TextBox194.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox195
        '
        Me.TextBox195.BackColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TextBox195.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox195.Cursor = System.Windows.Forms.Cursors.Hand
        Me.TextBox195.Font = New System.Drawing.Font("Arial Unicode MS", 10.0!, System.Drawing.FontStyle.Bold)
        Me.TextBox195.ForeColor = System.Drawing.Color.Black
        Me.TextBox195.Location = New System.Drawing.Point(212, 203)
        Me.TextBox195.Name = "TextBox195"
        Me.TextBox195.ReadOnly = True
        Me.TextBox195.Size = New System.Drawing.Size(35, 25)
        Me.TextBox195.TabIndex = 266
        Me.TextBox195.Text = "ரு"
        Me.TextBox195.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox196
        '
        Me.TextBox196.BackColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TextBox196.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox196.Cursor = System.Windows.Forms.Cursors.Hand
        Me.TextBox196.Font = New System.Drawing.Font("Arial Unicode MS", 10.0!, System.Drawing.FontStyle.Bold)
        Me.TextBox196.ForeColor = System.Drawing.Color.Black
        Me.TextBox196.Location = New System.Drawing.Point(177, 203)
        Me.TextBox196.Name = "TextBox196"
        Me.TextBox196.ReadOnly = True
        Me.TextBox196.Size = New System.Drawing.Size(35, 25)
        Me.TextBox196.TabIndex = 265
        Me.TextBox196.Text = "ரீ"
        Me.TextBox196.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox197
        '
        Me.TextBox197.BackColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TextBox197.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox197.Cursor = System.Windows.Forms.Cursors.Hand
        Me.TextBox197.Font = New System.Drawing.Font("Arial Unicode MS", 10.0!, System.Drawing.FontStyle.Bold)
        Me.TextBox197.ForeColor = System.Drawing.Color.Black
        Me.TextBox197.Location = New System.Drawing.Point(142, 203)
        Me.TextBox197.Name = "TextBox197"
        Me.TextBox197.ReadOnly = True
        Me.TextBox197.Size = New System.Drawing.Size(35, 25)
        Me.TextBox197.TabIndex = 264
        Me.TextBox197.Text = "ரி"
        Me.TextBox197.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox198
        '
        Me.TextBox198.BackColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TextBox198.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox198.Cursor = System.Windows.Forms.Cursors.Hand
        Me.TextBox198.Font = New System.Drawing.Font("Arial Unicode MS", 10.0!, System.Drawing.FontStyle.Bold)
        Me.TextBox198.ForeColor = System.Drawing.Color.Black
        Me.TextBox198.Location = New System.Drawing.Point(107, 203)
        Me.TextBox198.Name = "TextBox198"
        Me.TextBox198.ReadOnly = True
        Me.TextBox198.Size = New System.Drawing.Size(35, 25)
        Me.TextBox198.TabIndex = 263
        Me.TextBox198.Text = "ரா"
        Me.TextBox198.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox199
        '
        Me.TextBox199.BackColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TextBox199.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox199.Cursor = System.Windows.Forms.Cursors.Hand
        Me.TextBox199.Font = New System.Drawing.Font("Arial Unicode MS", 10.0!, System.Drawing.FontStyle.Bold)
        Me.TextBox199.ForeColor = System.Drawing.Color.Black
        Me.TextBox199.Location = New System.Drawing.Point(72, 203)
        Me.TextBox199.Name = "TextBox199"
        Me.TextBox199.ReadOnly = True
        Me.TextBox199.Size = New System.Drawing.Size(35, 25)
        Me.TextBox199.TabIndex = 262
        Me.TextBox199.Text = "ர"
        Me.TextBox199.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox200
        '
        Me.TextBox200.BackColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TextBox200.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox200.Cursor = System.Windows.Forms.Cursors.Hand
        Me.TextBox200.Font = New System.Drawing.Font("Arial Unicode MS", 10.0!, System.Drawing.FontStyle.Bold)
        Me.TextBox200.ForeColor = System.Drawing.Color.Black
        Me.TextBox200.Location = New System.Drawing.Point(37, 203)
        Me.TextBox200.Name = "TextBox200"
        Me.TextBox200.ReadOnly = True
        Me.TextBox200.Size = New System.Drawing.Size(35, 25)
        Me.TextBox200.TabIndex = 261
        Me.TextBox200.Text = "ர்"
        Me.TextBox200.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox201
        '
        Me.TextBox201.BackColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TextBox201.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox201.Cursor = System.Windows.Forms.Cursors.Hand
        Me.TextBox201.Font = New System.Drawing.Font("Arial Unicode MS", 10.0!, System.Drawing.FontStyle.Bold)
        Me.TextBox201.ForeColor = System.Drawing.Color.Black
        Me.TextBox201.Location = New System.Drawing.Point(867, 178)
        Me.TextBox201.Name = "TextBox201"
        Me.TextBox201.ReadOnly = True
        Me.TextBox201.Size = New System.Drawing.Size(35, 25)
        Me.TextBox201.TabIndex = 260
        Me.TextBox201.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox202
        '
        Me.TextBox202.BackColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TextBox202.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox202.Cursor = System.Windows.Forms.Cursors.Hand
        Me.TextBox202.Font = New System.Drawing.Font("Arial Unicode MS", 10.0!, System.Drawing.FontStyle.Bold)
        Me.TextBox202.ForeColor = System.Drawing.Color.Black
        Me.TextBox202.Location = New System.Drawing.Point(830, 178)
        Me.TextBox202.Name = "TextBox202"
        Me.TextBox202.ReadOnly = True
        Me.TextBox202.Size = New System.Drawing.Size(35, 25)
        Me.TextBox202.TabIndex = 259
        Me.TextBox202.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox203
        '
        Me.TextBox203.BackColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TextBox203.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox203.Cursor = System.Windows.Forms.Cursors.Hand
        Me.TextBox203.Font = New System.Drawing.Font("Arial Unicode MS", 10.0!, System.Drawing.FontStyle.Bold)
        Me.TextBox203.ForeColor = System.Drawing.Color.Black
        Me.TextBox203.Location = New System.Drawing.Point(793, 178)
        Me.TextBox203.Name = "TextBox203"
        Me.TextBox203.ReadOnly = True
        Me.TextBox203.Size = New System.Drawing.Size(35, 25)
        Me.TextBox203.TabIndex = 258
        Me.TextBox203.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox204
        '
        Me.TextBox204.BackColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TextBox204.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox204.Cursor = System.Windows.Forms.Cursors.Hand
        Me.TextBox204.Font = New System.Drawing.Font("Arial Unicode MS", 10.0!, System.Drawing.FontStyle.Bold)
        Me.TextBox204.ForeColor = System.Drawing.Color.Black
        Me.TextBox204.Location = New System.Drawing.Point(756, 178)
        Me.TextBox204.Name = "TextBox204"
        Me.TextBox204.ReadOnly = True
        Me.TextBox204.Size = New System.Drawing.Size(35, 25)
        Me.TextBox204.TabIndex = 257
        Me.TextBox204.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox205
        '
        Me.TextBox205.BackColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TextBox205.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox205.Cursor = System.Windows.Forms.Cursors.Hand
        Me.TextBox205.Font = New System.Drawing.Font("Arial Unicode MS", 10.0!, System.Drawing.FontStyle.Bold)
        Me.TextBox205.ForeColor = System.Drawing.Color.Black
        Me.TextBox205.Location = New System.Drawing.Point(719, 178)
        Me.TextBox205.Name = "TextBox205"
        Me.TextBox205.ReadOnly = True
        Me.TextBox205.Size = New System.Drawing.Size(35, 25)
        Me.TextBox205.TabIndex = 256
        Me.TextBox205.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox206
        '
        Me.TextBox206.BackColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TextBox206.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox206.Cursor = System.Windows.Forms.Cursors.Hand
        Me.TextBox206.Font = New System.Drawing.Font("Arial Unicode MS", 10.0!, System.Drawing.FontStyle.Bold)
        Me.TextBox206.ForeColor = System.Drawing.Color.Black
        Me.TextBox206.Location = New System.Drawing.Point(682, 178)
        Me.TextBox206.Name = "TextBox206"
        Me.TextBox206.ReadOnly = True
        Me.TextBox206.Size = New System.Drawing.Size(35, 25)
        Me.TextBox206.TabIndex = 255
        Me.TextBox206.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox207
        '
        Me.TextBox207.BackColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TextBox207.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox207.Cursor = System.Windows.Forms.Cursors.Hand
        Me.TextBox207.Font = New System.Drawing.Font("Arial Unicode MS", 10.0!, System.Drawing.FontStyle.Bold)
        Me.TextBox207.ForeColor = System.Drawing.Color.Black
        Me.TextBox207.Location = New System.Drawing.Point(645, 178)
        Me.TextBox207.Name = "TextBox207"
        Me.TextBox207.ReadOnly = True
        Me.TextBox207.Size = New System.Drawing.Size(35, 25)
        Me.TextBox207.TabIndex = 254
        Me.TextBox207.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox208
        '
        Me.TextBox208.BackColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TextBox208.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox208.Cursor = System.Windows.Forms.Cursors.Hand
        Me.TextBox208.Font = New System.Drawing.Font("Arial Unicode MS", 10.0!, System.Drawing.FontStyle.Bold)
        Me.TextBox208.ForeColor = System.Drawing.Color.Black
        Me.TextBox208.Location = New System.Drawing.Point(489, 178)
        Me.TextBox208.Name = "TextBox208"
        Me.TextBox208.ReadOnly = True
        Me.TextBox208.Size = New System.Drawing.Size(51, 25)
        Me.TextBox208.TabIndex = 253
        Me.TextBox208.Text = "யெள"
        Me.TextBox208.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox209
        '
        Me.TextBox209.BackColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TextBox209.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox209.Cursor = System.Windows.Forms.Cursors.Hand
        Me.TextBox209.Font = New System.Drawing.Font("Arial Unicode MS", 10.0!, System.Drawing.FontStyle.Bold)
        Me.TextBox209.ForeColor = System.Drawing.Color.Black
        Me.TextBox209.Location = New System.Drawing.Point(438, 178)
        Me.TextBox209.Name = "TextBox209"
        Me.TextBox209.ReadOnly = True
        Me.TextBox209.Size = New System.Drawing.Size(51, 25)
        Me.TextBox209.TabIndex = 252
        Me.TextBox209.Text = "யோ"
        Me.TextBox209.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox210
        '
        Me.TextBox210.BackColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TextBox210.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox210.Cursor = System.Windows.Forms.Cursors.Hand
        Me.TextBox210.Font = New System.Drawing.Font("Arial Unicode MS", 10.0!, System.Drawing.FontStyle.Bold)
        Me.TextBox210.ForeColor = System.Drawing.Color.Black
        Me.TextBox210.Location = New System.Drawing.Point(387, 178)
        Me.TextBox210.Name = "TextBox210"
        Me.TextBox210.ReadOnly = True
        Me.TextBox210.Size = New System.Drawing.Size(51, 25)
        Me.TextBox210.TabIndex = 251
        Me.TextBox210.Text = "யொ"
        Me.TextBox210.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox211
        '
        Me.TextBox211.BackColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TextBox211.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox211.Cursor = System.Windows.Forms.Cursors.Hand
        Me.TextBox211.Font = New System.Drawing.Font("Arial Unicode MS", 10.0!, System.Drawing.FontStyle.Bold)
        Me.TextBox211.ForeColor = System.Drawing.Color.Black
        Me.TextBox211.Location = New System.Drawing.Point(352, 178)
        Me.TextBox211.Name = "TextBox211"
        Me.TextBox211.ReadOnly = True
        Me.TextBox211.Size = New System.Drawing.Size(35, 25)
        Me.TextBox211.TabIndex = 250
        Me.TextBox211.Text = "யை"
        Me.TextBox211.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox212
        '
        Me.TextBox212.BackColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TextBox212.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox212.Cursor = System.Windows.Forms.Cursors.Hand
        Me.TextBox212.Font = New System.Drawing.Font("Arial Unicode MS", 10.0!, System.Drawing.FontStyle.Bold)
        Me.TextBox212.ForeColor = System.Drawing.Color.Black
        Me.TextBox212.Location = New System.Drawing.Point(317, 178)
        Me.TextBox212.Name = "TextBox212"
        Me.TextBox212.ReadOnly = True
        Me.TextBox212.Size = New System.Drawing.Size(35, 25)
        Me.TextBox212.TabIndex = 249
        Me.TextBox212.Text = "யே"
        Me.TextBox212.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox213
        '
        Me.TextBox213.BackColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TextBox213.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox213.Cursor = System.Windows.Forms.Cursors.Hand
        Me.TextBox213.Font = New System.Drawing.Font("Arial Unicode MS", 10.0!, System.Drawing.FontStyle.Bold)
        Me.TextBox213.ForeColor = System.Drawing.Color.Black
        Me.TextBox213.Location = New System.Drawing.Point(282, 178)
        Me.TextBox213.Name = "TextBox213"
        Me.TextBox213.ReadOnly = True
        Me.TextBox213.Size = New System.Drawing.Size(35, 25)
        Me.TextBox213.TabIndex = 248
        Me.TextBox213.Text = "யெ"
        Me.TextBox213.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox214
        '
        Me.TextBox214.BackColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TextBox214.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox214.Cursor = System.Windows.Forms.Cursors.Hand
        Me.TextBox214.Font = New System.Drawing.Font("Arial Unicode MS", 10.0!, System.Drawing.FontStyle.Bold)
        Me.TextBox214.ForeColor = System.Drawing.Color.Black
        Me.TextBox214.Location = New System.Drawing.Point(247, 178)
        Me.TextBox214.Name = "TextBox214"
        Me.TextBox214.ReadOnly = True
        Me.TextBox214.Size = New System.Drawing.Size(35, 25)
        Me.TextBox214.TabIndex = 247
        Me.TextBox214.Text = "யூ"
        Me.TextBox214.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox215
        '
        Me.TextBox215.BackColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TextBox215.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox215.Cursor = System.Windows.Forms.Cursors.Hand
        Me.TextBox215.Font = New System.Drawing.Font("Arial Unicode MS", 10.0!, System.Drawing.FontStyle.Bold)
        Me.TextBox215.ForeColor = System.Drawing.Color.Black
        Me.TextBox215.Location = New System.Drawing.Point(212, 178)
        Me.TextBox215.Name = "TextBox215"
        Me.TextBox215.ReadOnly = True
        Me.TextBox215.Size = New System.Drawing.Size(35, 25)
        Me.TextBox215.TabIndex = 246
        Me.TextBox215.Text = "யு"
        Me.TextBox215.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox216
        '
        Me.TextBox216.BackColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TextBox216.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox216.Cursor = System.Windows.Forms.Cursors.Hand
        Me.TextBox216.Font = New System.Drawing.Font("Arial Unicode MS", 10.0!, System.Drawing.FontStyle.Bold)
        Me.TextBox216.ForeColor = System.Drawing.Color.Black
        Me.TextBox216.Location = New System.Drawing.Point(177, 178)
        Me.TextBox216.Name = "TextBox216"
        Me.TextBox216.ReadOnly = True
        Me.TextBox216.Size = New System.Drawing.Size(35, 25)
        Me.TextBox216.TabIndex = 245
        Me.TextBox216.Text = "யீ"
        Me.TextBox216.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox217
        '
        Me.TextBox217.BackColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TextBox217.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox217.Cursor = System.Windows.Forms.Cursors.Hand
        Me.TextBox217.Font = New System.Drawing.Font("Arial Unicode MS", 10.0!, System.Drawing.FontStyle.Bold)
        Me.TextBox217.ForeColor = System.Drawing.Color.Black
        Me.TextBox217.Location = New System.Drawing.Point(142, 178)
        Me.TextBox217.Name = "TextBox217"
        Me.TextBox217.ReadOnly = True
        Me.TextBox217.Size = New System.Drawing.Size(35, 25)
        Me.TextBox217.TabIndex = 244
        Me.TextBox217.Text = "யி"
        Me.TextBox217.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox218
        '
        Me.TextBox218.BackColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TextBox218.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox218.Cursor = System.Windows.Forms.Cursors.Hand
        Me.TextBox218.Font = New System.Drawing.Font("Arial Unicode MS", 10.0!, System.Drawing.FontStyle.Bold)
        Me.TextBox218.ForeColor = System.Drawing.Color.Black
    End Sub
End Class
