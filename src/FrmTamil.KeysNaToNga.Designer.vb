Partial Class FrmTamil
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart3()
        Me.TextBox417.Location = New System.Drawing.Point(212, 403)
        Me.TextBox417.Name = "TextBox417"
        Me.TextBox417.ReadOnly = True
        Me.TextBox417.Size = New System.Drawing.Size(35, 25)
        Me.TextBox417.TabIndex = 454
        Me.TextBox417.Text = "நு"
        Me.TextBox417.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox418
        '
        Me.TextBox418.BackColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TextBox418.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox418.Cursor = System.Windows.Forms.Cursors.Hand
        Me.TextBox418.Font = New System.Drawing.Font("Arial Unicode MS", 10.0!, System.Drawing.FontStyle.Bold)
        Me.TextBox418.ForeColor = System.Drawing.Color.Black
        Me.TextBox418.Location = New System.Drawing.Point(177, 403)
        Me.TextBox418.Name = "TextBox418"
        Me.TextBox418.ReadOnly = True
        Me.TextBox418.Size = New System.Drawing.Size(35, 25)
        Me.TextBox418.TabIndex = 453
        Me.TextBox418.Text = "நீ"
        Me.TextBox418.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox419
        '
        Me.TextBox419.BackColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TextBox419.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox419.Cursor = System.Windows.Forms.Cursors.Hand
        Me.TextBox419.Font = New System.Drawing.Font("Arial Unicode MS", 10.0!, System.Drawing.FontStyle.Bold)
        Me.TextBox419.ForeColor = System.Drawing.Color.Black
        Me.TextBox419.Location = New System.Drawing.Point(142, 403)
        Me.TextBox419.Name = "TextBox419"
        Me.TextBox419.ReadOnly = True
        Me.TextBox419.Size = New System.Drawing.Size(35, 25)
        Me.TextBox419.TabIndex = 452
        Me.TextBox419.Text = "நி"
        Me.TextBox419.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox420
        '
        Me.TextBox420.BackColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TextBox420.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox420.Cursor = System.Windows.Forms.Cursors.Hand
        Me.TextBox420.Font = New System.Drawing.Font("Arial Unicode MS", 10.0!, System.Drawing.FontStyle.Bold)
        Me.TextBox420.ForeColor = System.Drawing.Color.Black
        Me.TextBox420.Location = New System.Drawing.Point(107, 403)
        Me.TextBox420.Name = "TextBox420"
        Me.TextBox420.ReadOnly = True
        Me.TextBox420.Size = New System.Drawing.Size(35, 25)
        Me.TextBox420.TabIndex = 451
        Me.TextBox420.Text = "நா"
        Me.TextBox420.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox421
        '
        Me.TextBox421.BackColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TextBox421.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox421.Cursor = System.Windows.Forms.Cursors.Hand
        Me.TextBox421.Font = New System.Drawing.Font("Arial Unicode MS", 10.0!, System.Drawing.FontStyle.Bold)
        Me.TextBox421.ForeColor = System.Drawing.Color.Black
        Me.TextBox421.Location = New System.Drawing.Point(72, 403)
        Me.TextBox421.Name = "TextBox421"
        Me.TextBox421.ReadOnly = True
        Me.TextBox421.Size = New System.Drawing.Size(35, 25)
        Me.TextBox421.TabIndex = 450
        Me.TextBox421.Text = "ந"
        Me.TextBox421.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox422
        '
        Me.TextBox422.BackColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TextBox422.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox422.Cursor = System.Windows.Forms.Cursors.Hand
        Me.TextBox422.Font = New System.Drawing.Font("Arial Unicode MS", 10.0!, System.Drawing.FontStyle.Bold)
        Me.TextBox422.ForeColor = System.Drawing.Color.Black
        Me.TextBox422.Location = New System.Drawing.Point(37, 403)
        Me.TextBox422.Name = "TextBox422"
        Me.TextBox422.ReadOnly = True
        Me.TextBox422.Size = New System.Drawing.Size(35, 25)
        Me.TextBox422.TabIndex = 449
        Me.TextBox422.Text = "ந்"
        Me.TextBox422.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox423
        '
        Me.TextBox423.BackColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TextBox423.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox423.Cursor = System.Windows.Forms.Cursors.Hand
        Me.TextBox423.Font = New System.Drawing.Font("Arial Unicode MS", 10.0!, System.Drawing.FontStyle.Bold)
        Me.TextBox423.ForeColor = System.Drawing.Color.Black
        Me.TextBox423.Location = New System.Drawing.Point(489, 378)
        Me.TextBox423.Name = "TextBox423"
        Me.TextBox423.ReadOnly = True
        Me.TextBox423.Size = New System.Drawing.Size(51, 25)
        Me.TextBox423.TabIndex = 448
        Me.TextBox423.Text = "ணெள"
        Me.TextBox423.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox424
        '
        Me.TextBox424.BackColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TextBox424.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox424.Cursor = System.Windows.Forms.Cursors.Hand
        Me.TextBox424.Font = New System.Drawing.Font("Arial Unicode MS", 10.0!, System.Drawing.FontStyle.Bold)
        Me.TextBox424.ForeColor = System.Drawing.Color.Black
        Me.TextBox424.Location = New System.Drawing.Point(438, 378)
        Me.TextBox424.Name = "TextBox424"
        Me.TextBox424.ReadOnly = True
        Me.TextBox424.Size = New System.Drawing.Size(51, 25)
        Me.TextBox424.TabIndex = 447
        Me.TextBox424.Text = "ணோ"
        Me.TextBox424.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox425
        '
        Me.TextBox425.BackColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TextBox425.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox425.Cursor = System.Windows.Forms.Cursors.Hand
        Me.TextBox425.Font = New System.Drawing.Font("Arial Unicode MS", 10.0!, System.Drawing.FontStyle.Bold)
        Me.TextBox425.ForeColor = System.Drawing.Color.Black
        Me.TextBox425.Location = New System.Drawing.Point(387, 378)
        Me.TextBox425.Name = "TextBox425"
        Me.TextBox425.ReadOnly = True
        Me.TextBox425.Size = New System.Drawing.Size(51, 25)
        Me.TextBox425.TabIndex = 446
        Me.TextBox425.Text = "ணொ"
        Me.TextBox425.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox426
        '
        Me.TextBox426.BackColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TextBox426.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox426.Cursor = System.Windows.Forms.Cursors.Hand
        Me.TextBox426.Font = New System.Drawing.Font("Arial Unicode MS", 10.0!, System.Drawing.FontStyle.Bold)
        Me.TextBox426.ForeColor = System.Drawing.Color.Black
        Me.TextBox426.Location = New System.Drawing.Point(352, 378)
        Me.TextBox426.Name = "TextBox426"
        Me.TextBox426.ReadOnly = True
        Me.TextBox426.Size = New System.Drawing.Size(35, 25)
        Me.TextBox426.TabIndex = 445
        Me.TextBox426.Text = "ணை"
        Me.TextBox426.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox427
        '
        Me.TextBox427.BackColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TextBox427.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox427.Cursor = System.Windows.Forms.Cursors.Hand
        Me.TextBox427.Font = New System.Drawing.Font("Arial Unicode MS", 10.0!, System.Drawing.FontStyle.Bold)
        Me.TextBox427.ForeColor = System.Drawing.Color.Black
        Me.TextBox427.Location = New System.Drawing.Point(317, 378)
        Me.TextBox427.Name = "TextBox427"
        Me.TextBox427.ReadOnly = True
        Me.TextBox427.Size = New System.Drawing.Size(35, 25)
        Me.TextBox427.TabIndex = 444
        Me.TextBox427.Text = "ணே"
        Me.TextBox427.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox428
        '
        Me.TextBox428.BackColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TextBox428.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox428.Cursor = System.Windows.Forms.Cursors.Hand
        Me.TextBox428.Font = New System.Drawing.Font("Arial Unicode MS", 10.0!, System.Drawing.FontStyle.Bold)
        Me.TextBox428.ForeColor = System.Drawing.Color.Black
        Me.TextBox428.Location = New System.Drawing.Point(282, 378)
        Me.TextBox428.Name = "TextBox428"
        Me.TextBox428.ReadOnly = True
        Me.TextBox428.Size = New System.Drawing.Size(35, 25)
        Me.TextBox428.TabIndex = 443
        Me.TextBox428.Text = "ணெ"
        Me.TextBox428.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox429
        '
        Me.TextBox429.BackColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TextBox429.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox429.Cursor = System.Windows.Forms.Cursors.Hand
        Me.TextBox429.Font = New System.Drawing.Font("Arial Unicode MS", 10.0!, System.Drawing.FontStyle.Bold)
        Me.TextBox429.ForeColor = System.Drawing.Color.Black
        Me.TextBox429.Location = New System.Drawing.Point(247, 378)
        Me.TextBox429.Name = "TextBox429"
        Me.TextBox429.ReadOnly = True
        Me.TextBox429.Size = New System.Drawing.Size(35, 25)
        Me.TextBox429.TabIndex = 442
        Me.TextBox429.Text = "ணூ"
        Me.TextBox429.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox430
        '
        Me.TextBox430.BackColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TextBox430.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox430.Cursor = System.Windows.Forms.Cursors.Hand
        Me.TextBox430.Font = New System.Drawing.Font("Arial Unicode MS", 10.0!, System.Drawing.FontStyle.Bold)
        Me.TextBox430.ForeColor = System.Drawing.Color.Black
        Me.TextBox430.Location = New System.Drawing.Point(212, 378)
        Me.TextBox430.Name = "TextBox430"
        Me.TextBox430.ReadOnly = True
        Me.TextBox430.Size = New System.Drawing.Size(35, 25)
        Me.TextBox430.TabIndex = 441
        Me.TextBox430.Text = "ணு"
        Me.TextBox430.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox431
        '
        Me.TextBox431.BackColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TextBox431.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox431.Cursor = System.Windows.Forms.Cursors.Hand
        Me.TextBox431.Font = New System.Drawing.Font("Arial Unicode MS", 10.0!, System.Drawing.FontStyle.Bold)
        Me.TextBox431.ForeColor = System.Drawing.Color.Black
        Me.TextBox431.Location = New System.Drawing.Point(177, 378)
        Me.TextBox431.Name = "TextBox431"
        Me.TextBox431.ReadOnly = True
        Me.TextBox431.Size = New System.Drawing.Size(35, 25)
        Me.TextBox431.TabIndex = 440
        Me.TextBox431.Text = "ணீ"
        Me.TextBox431.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox432
        '
        Me.TextBox432.BackColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TextBox432.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox432.Cursor = System.Windows.Forms.Cursors.Hand
        Me.TextBox432.Font = New System.Drawing.Font("Arial Unicode MS", 10.0!, System.Drawing.FontStyle.Bold)
        Me.TextBox432.ForeColor = System.Drawing.Color.Black
        Me.TextBox432.Location = New System.Drawing.Point(142, 378)
        Me.TextBox432.Name = "TextBox432"
        Me.TextBox432.ReadOnly = True
        Me.TextBox432.Size = New System.Drawing.Size(35, 25)
        Me.TextBox432.TabIndex = 439
        Me.TextBox432.Text = "ணி"
        Me.TextBox432.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox433
        '
        Me.TextBox433.BackColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TextBox433.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox433.Cursor = System.Windows.Forms.Cursors.Hand
        Me.TextBox433.Font = New System.Drawing.Font("Arial Unicode MS", 10.0!, System.Drawing.FontStyle.Bold)
        Me.TextBox433.ForeColor = System.Drawing.Color.Black
        Me.TextBox433.Location = New System.Drawing.Point(107, 378)
        Me.TextBox433.Name = "TextBox433"
        Me.TextBox433.ReadOnly = True
        Me.TextBox433.Size = New System.Drawing.Size(35, 25)
        Me.TextBox433.TabIndex = 438
        Me.TextBox433.Text = "ணா"
        Me.TextBox433.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox434
        '
        Me.TextBox434.BackColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TextBox434.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox434.Cursor = System.Windows.Forms.Cursors.Hand
        Me.TextBox434.Font = New System.Drawing.Font("Arial Unicode MS", 10.0!, System.Drawing.FontStyle.Bold)
        Me.TextBox434.ForeColor = System.Drawing.Color.Black
        Me.TextBox434.Location = New System.Drawing.Point(72, 378)
        Me.TextBox434.Name = "TextBox434"
        Me.TextBox434.ReadOnly = True
        Me.TextBox434.Size = New System.Drawing.Size(35, 25)
        Me.TextBox434.TabIndex = 437
        Me.TextBox434.Text = "ண"
        Me.TextBox434.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox435
        '
        Me.TextBox435.BackColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TextBox435.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox435.Cursor = System.Windows.Forms.Cursors.Hand
        Me.TextBox435.Font = New System.Drawing.Font("Arial Unicode MS", 10.0!, System.Drawing.FontStyle.Bold)
        Me.TextBox435.ForeColor = System.Drawing.Color.Black
        Me.TextBox435.Location = New System.Drawing.Point(37, 378)
        Me.TextBox435.Name = "TextBox435"
        Me.TextBox435.ReadOnly = True
        Me.TextBox435.Size = New System.Drawing.Size(35, 25)
        Me.TextBox435.TabIndex = 436
        Me.TextBox435.Text = "ண்"
        Me.TextBox435.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox436
        '
        Me.TextBox436.BackColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TextBox436.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox436.Cursor = System.Windows.Forms.Cursors.Hand
        Me.TextBox436.Font = New System.Drawing.Font("Arial Unicode MS", 10.0!, System.Drawing.FontStyle.Bold)
        Me.TextBox436.ForeColor = System.Drawing.Color.Black
        Me.TextBox436.Location = New System.Drawing.Point(489, 353)
        Me.TextBox436.Name = "TextBox436"
        Me.TextBox436.ReadOnly = True
        Me.TextBox436.Size = New System.Drawing.Size(51, 25)
        Me.TextBox436.TabIndex = 435
        Me.TextBox436.Text = "ஞெள"
        Me.TextBox436.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox437
        '
        Me.TextBox437.BackColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TextBox437.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox437.Cursor = System.Windows.Forms.Cursors.Hand
        Me.TextBox437.Font = New System.Drawing.Font("Arial Unicode MS", 10.0!, System.Drawing.FontStyle.Bold)
        Me.TextBox437.ForeColor = System.Drawing.Color.Black
        Me.TextBox437.Location = New System.Drawing.Point(438, 353)
        Me.TextBox437.Name = "TextBox437"
        Me.TextBox437.ReadOnly = True
        Me.TextBox437.Size = New System.Drawing.Size(51, 25)
        Me.TextBox437.TabIndex = 434
        Me.TextBox437.Text = "ஞோ"
        Me.TextBox437.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox438
        '
        Me.TextBox438.BackColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TextBox438.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox438.Cursor = System.Windows.Forms.Cursors.Hand
        Me.TextBox438.Font = New System.Drawing.Font("Arial Unicode MS", 10.0!, System.Drawing.FontStyle.Bold)
        Me.TextBox438.ForeColor = System.Drawing.Color.Black
        Me.TextBox438.Location = New System.Drawing.Point(387, 353)
        Me.TextBox438.Name = "TextBox438"
        Me.TextBox438.ReadOnly = True
        Me.TextBox438.Size = New System.Drawing.Size(51, 25)
        Me.TextBox438.TabIndex = 433
        Me.TextBox438.Text = "ஞொ"
        Me.TextBox438.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox439
        '
        Me.TextBox439.BackColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TextBox439.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox439.Cursor = System.Windows.Forms.Cursors.Hand
        Me.TextBox439.Font = New System.Drawing.Font("Arial Unicode MS", 10.0!, System.Drawing.FontStyle.Bold)
        Me.TextBox439.ForeColor = System.Drawing.Color.Black
        Me.TextBox439.Location = New System.Drawing.Point(352, 353)
        Me.TextBox439.Name = "TextBox439"
        Me.TextBox439.ReadOnly = True
        Me.TextBox439.Size = New System.Drawing.Size(35, 25)
        Me.TextBox439.TabIndex = 432
        Me.TextBox439.Text = "ஞை"
        Me.TextBox439.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox440
        '
        Me.TextBox440.BackColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TextBox440.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox440.Cursor = System.Windows.Forms.Cursors.Hand
        Me.TextBox440.Font = New System.Drawing.Font("Arial Unicode MS", 10.0!, System.Drawing.FontStyle.Bold)
        Me.TextBox440.ForeColor = System.Drawing.Color.Black
        Me.TextBox440.Location = New System.Drawing.Point(317, 353)
        Me.TextBox440.Name = "TextBox440"
        Me.TextBox440.ReadOnly = True
        Me.TextBox440.Size = New System.Drawing.Size(35, 25)
        Me.TextBox440.TabIndex = 431
        Me.TextBox440.Text = "ஞே"
        Me.TextBox440.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox441
        '
        Me.TextBox441.BackColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TextBox441.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox441.Cursor = System.Windows.Forms.Cursors.Hand
        Me.TextBox441.Font = New System.Drawing.Font("Arial Unicode MS", 10.0!, System.Drawing.FontStyle.Bold)
        Me.TextBox441.ForeColor = System.Drawing.Color.Black
        Me.TextBox441.Location = New System.Drawing.Point(282, 353)
        Me.TextBox441.Name = "TextBox441"
        Me.TextBox441.ReadOnly = True
        Me.TextBox441.Size = New System.Drawing.Size(35, 25)
        Me.TextBox441.TabIndex = 430
        Me.TextBox441.Text = "ஞெ"
        Me.TextBox441.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox442
        '
        Me.TextBox442.BackColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TextBox442.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox442.Cursor = System.Windows.Forms.Cursors.Hand
        Me.TextBox442.Font = New System.Drawing.Font("Arial Unicode MS", 10.0!, System.Drawing.FontStyle.Bold)
        Me.TextBox442.ForeColor = System.Drawing.Color.Black
        Me.TextBox442.Location = New System.Drawing.Point(247, 353)
        Me.TextBox442.Name = "TextBox442"
        Me.TextBox442.ReadOnly = True
        Me.TextBox442.Size = New System.Drawing.Size(35, 25)
        Me.TextBox442.TabIndex = 429
        Me.TextBox442.Text = "ஞூ"
        Me.TextBox442.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox443
        '
        Me.TextBox443.BackColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TextBox443.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox443.Cursor = System.Windows.Forms.Cursors.Hand
        Me.TextBox443.Font = New System.Drawing.Font("Arial Unicode MS", 10.0!, System.Drawing.FontStyle.Bold)
        Me.TextBox443.ForeColor = System.Drawing.Color.Black
        Me.TextBox443.Location = New System.Drawing.Point(212, 353)
        Me.TextBox443.Name = "TextBox443"
        Me.TextBox443.ReadOnly = True
        Me.TextBox443.Size = New System.Drawing.Size(35, 25)
        Me.TextBox443.TabIndex = 428
        Me.TextBox443.Text = "ஞு"
        Me.TextBox443.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox444
        '
        Me.TextBox444.BackColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TextBox444.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox444.Cursor = System.Windows.Forms.Cursors.Hand
        Me.TextBox444.Font = New System.Drawing.Font("Arial Unicode MS", 10.0!, System.Drawing.FontStyle.Bold)
        Me.TextBox444.ForeColor = System.Drawing.Color.Black
        Me.TextBox444.Location = New System.Drawing.Point(177, 353)
        Me.TextBox444.Name = "TextBox444"
        Me.TextBox444.ReadOnly = True
        Me.TextBox444.Size = New System.Drawing.Size(35, 25)
        Me.TextBox444.TabIndex = 427
        Me.TextBox444.Text = "ஞீ"
        Me.TextBox444.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox445
        '
        Me.TextBox445.BackColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TextBox445.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox445.Cursor = System.Windows.Forms.Cursors.Hand
        Me.TextBox445.Font = New System.Drawing.Font("Arial Unicode MS", 10.0!, System.Drawing.FontStyle.Bold)
        Me.TextBox445.ForeColor = System.Drawing.Color.Black
        Me.TextBox445.Location = New System.Drawing.Point(142, 353)
        Me.TextBox445.Name = "TextBox445"
        Me.TextBox445.ReadOnly = True
        Me.TextBox445.Size = New System.Drawing.Size(35, 25)
        Me.TextBox445.TabIndex = 426
        Me.TextBox445.Text = "ஞி"
        Me.TextBox445.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox446
        '
        Me.TextBox446.BackColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TextBox446.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox446.Cursor = System.Windows.Forms.Cursors.Hand
        Me.TextBox446.Font = New System.Drawing.Font("Arial Unicode MS", 10.0!, System.Drawing.FontStyle.Bold)
        Me.TextBox446.ForeColor = System.Drawing.Color.Black
        Me.TextBox446.Location = New System.Drawing.Point(107, 353)
        Me.TextBox446.Name = "TextBox446"
        Me.TextBox446.ReadOnly = True
        Me.TextBox446.Size = New System.Drawing.Size(35, 25)
        Me.TextBox446.TabIndex = 425
        Me.TextBox446.Text = "ஞா"
        Me.TextBox446.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox447
        '
        Me.TextBox447.BackColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TextBox447.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox447.Cursor = System.Windows.Forms.Cursors.Hand
        Me.TextBox447.Font = New System.Drawing.Font("Arial Unicode MS", 10.0!, System.Drawing.FontStyle.Bold)
        Me.TextBox447.ForeColor = System.Drawing.Color.Black
        Me.TextBox447.Location = New System.Drawing.Point(72, 353)
        Me.TextBox447.Name = "TextBox447"
        Me.TextBox447.ReadOnly = True
        Me.TextBox447.Size = New System.Drawing.Size(35, 25)
        Me.TextBox447.TabIndex = 424
        Me.TextBox447.Text = "ஞ"
        Me.TextBox447.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox448
        '
        Me.TextBox448.BackColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TextBox448.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox448.Cursor = System.Windows.Forms.Cursors.Hand
        Me.TextBox448.Font = New System.Drawing.Font("Arial Unicode MS", 10.0!, System.Drawing.FontStyle.Bold)
        Me.TextBox448.ForeColor = System.Drawing.Color.Black
        Me.TextBox448.Location = New System.Drawing.Point(37, 353)
        Me.TextBox448.Name = "TextBox448"
        Me.TextBox448.ReadOnly = True
        Me.TextBox448.Size = New System.Drawing.Size(35, 25)
        Me.TextBox448.TabIndex = 423
        Me.TextBox448.Text = "ஞ்"
        Me.TextBox448.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox300
        '
        Me.TextBox300.BackColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TextBox300.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox300.Cursor = System.Windows.Forms.Cursors.Hand
        Me.TextBox300.Font = New System.Drawing.Font("Arial Unicode MS", 10.0!, System.Drawing.FontStyle.Bold)
        Me.TextBox300.ForeColor = System.Drawing.Color.Black
        Me.TextBox300.Location = New System.Drawing.Point(2, 328)
        Me.TextBox300.Name = "TextBox300"
        Me.TextBox300.ReadOnly = True
        Me.TextBox300.Size = New System.Drawing.Size(35, 25)
        Me.TextBox300.TabIndex = 422
        Me.TextBox300.Text = "*"
        Me.TextBox300.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox301
        '
        Me.TextBox301.BackColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TextBox301.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox301.Cursor = System.Windows.Forms.Cursors.Hand
        Me.TextBox301.Font = New System.Drawing.Font("Arial Unicode MS", 10.0!, System.Drawing.FontStyle.Bold)
        Me.TextBox301.ForeColor = System.Drawing.Color.Black
        Me.TextBox301.Location = New System.Drawing.Point(941, 328)
        Me.TextBox301.Name = "TextBox301"
        Me.TextBox301.ReadOnly = True
        Me.TextBox301.Size = New System.Drawing.Size(51, 25)
        Me.TextBox301.TabIndex = 421
        Me.TextBox301.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox302
        '
        Me.TextBox302.BackColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TextBox302.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox302.Cursor = System.Windows.Forms.Cursors.Hand
        Me.TextBox302.Font = New System.Drawing.Font("Arial Unicode MS", 10.0!, System.Drawing.FontStyle.Bold)
        Me.TextBox302.ForeColor = System.Drawing.Color.Black
        Me.TextBox302.Location = New System.Drawing.Point(904, 328)
        Me.TextBox302.Name = "TextBox302"
        Me.TextBox302.ReadOnly = True
        Me.TextBox302.Size = New System.Drawing.Size(35, 25)
        Me.TextBox302.TabIndex = 420
        Me.TextBox302.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox303
        '
        Me.TextBox303.BackColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TextBox303.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox303.Cursor = System.Windows.Forms.Cursors.Hand
        Me.TextBox303.Font = New System.Drawing.Font("Arial Unicode MS", 10.0!, System.Drawing.FontStyle.Bold)
        Me.TextBox303.ForeColor = System.Drawing.Color.Black
        Me.TextBox303.Location = New System.Drawing.Point(867, 328)
        Me.TextBox303.Name = "TextBox303"
        Me.TextBox303.ReadOnly = True
        Me.TextBox303.Size = New System.Drawing.Size(35, 25)
        Me.TextBox303.TabIndex = 419
        Me.TextBox303.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox304
        '
        Me.TextBox304.BackColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TextBox304.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox304.Cursor = System.Windows.Forms.Cursors.Hand
        Me.TextBox304.Font = New System.Drawing.Font("Arial Unicode MS", 10.0!, System.Drawing.FontStyle.Bold)
        Me.TextBox304.ForeColor = System.Drawing.Color.Black
        Me.TextBox304.Location = New System.Drawing.Point(830, 328)
        Me.TextBox304.Name = "TextBox304"
        Me.TextBox304.ReadOnly = True
        Me.TextBox304.Size = New System.Drawing.Size(35, 25)
        Me.TextBox304.TabIndex = 418
        Me.TextBox304.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox305
        '
        Me.TextBox305.BackColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TextBox305.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox305.Cursor = System.Windows.Forms.Cursors.Hand
        Me.TextBox305.Font = New System.Drawing.Font("Arial Unicode MS", 10.0!, System.Drawing.FontStyle.Bold)
        Me.TextBox305.ForeColor = System.Drawing.Color.Black
        Me.TextBox305.Location = New System.Drawing.Point(793, 328)
        Me.TextBox305.Name = "TextBox305"
        Me.TextBox305.ReadOnly = True
        Me.TextBox305.Size = New System.Drawing.Size(35, 25)
        Me.TextBox305.TabIndex = 417
        Me.TextBox305.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox306
        '
        Me.TextBox306.BackColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TextBox306.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox306.Cursor = System.Windows.Forms.Cursors.Hand
        Me.TextBox306.Font = New System.Drawing.Font("Arial Unicode MS", 10.0!, System.Drawing.FontStyle.Bold)
        Me.TextBox306.ForeColor = System.Drawing.Color.Black
        Me.TextBox306.Location = New System.Drawing.Point(756, 328)
        Me.TextBox306.Name = "TextBox306"
        Me.TextBox306.ReadOnly = True
        Me.TextBox306.Size = New System.Drawing.Size(35, 25)
        Me.TextBox306.TabIndex = 416
        Me.TextBox306.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox307
        '
        Me.TextBox307.BackColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TextBox307.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox307.Cursor = System.Windows.Forms.Cursors.Hand
        Me.TextBox307.Font = New System.Drawing.Font("Arial Unicode MS", 10.0!, System.Drawing.FontStyle.Bold)
        Me.TextBox307.ForeColor = System.Drawing.Color.Black
        Me.TextBox307.Location = New System.Drawing.Point(719, 328)
        Me.TextBox307.Name = "TextBox307"
        Me.TextBox307.ReadOnly = True
        Me.TextBox307.Size = New System.Drawing.Size(35, 25)
        Me.TextBox307.TabIndex = 415
        Me.TextBox307.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox308
        '
        Me.TextBox308.BackColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TextBox308.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox308.Cursor = System.Windows.Forms.Cursors.Hand
        Me.TextBox308.Font = New System.Drawing.Font("Arial Unicode MS", 10.0!, System.Drawing.FontStyle.Bold)
        Me.TextBox308.ForeColor = System.Drawing.Color.Black
        Me.TextBox308.Location = New System.Drawing.Point(682, 328)
        Me.TextBox308.Name = "TextBox308"
        Me.TextBox308.ReadOnly = True
        Me.TextBox308.Size = New System.Drawing.Size(35, 25)
        Me.TextBox308.TabIndex = 414
        Me.TextBox308.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox309
        '
        Me.TextBox309.BackColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TextBox309.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox309.Cursor = System.Windows.Forms.Cursors.Hand
        Me.TextBox309.Font = New System.Drawing.Font("Arial Unicode MS", 10.0!, System.Drawing.FontStyle.Bold)
        Me.TextBox309.ForeColor = System.Drawing.Color.Black
        Me.TextBox309.Location = New System.Drawing.Point(645, 328)
        Me.TextBox309.Name = "TextBox309"
        Me.TextBox309.ReadOnly = True
        Me.TextBox309.Size = New System.Drawing.Size(35, 25)
        Me.TextBox309.TabIndex = 413
        Me.TextBox309.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox310
        '
        Me.TextBox310.BackColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TextBox310.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox310.Cursor = System.Windows.Forms.Cursors.Hand
        Me.TextBox310.Font = New System.Drawing.Font("Arial Unicode MS", 10.0!, System.Drawing.FontStyle.Bold)
        Me.TextBox310.ForeColor = System.Drawing.Color.Black
        Me.TextBox310.Location = New System.Drawing.Point(489, 328)
        Me.TextBox310.Name = "TextBox310"
        Me.TextBox310.ReadOnly = True
        Me.TextBox310.Size = New System.Drawing.Size(51, 25)
        Me.TextBox310.TabIndex = 412
        Me.TextBox310.Text = "ஙெள"
        Me.TextBox310.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox311
        '
        Me.TextBox311.BackColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TextBox311.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox311.Cursor = System.Windows.Forms.Cursors.Hand
        Me.TextBox311.Font = New System.Drawing.Font("Arial Unicode MS", 10.0!, System.Drawing.FontStyle.Bold)
        Me.TextBox311.ForeColor = System.Drawing.Color.Black
        Me.TextBox311.Location = New System.Drawing.Point(438, 328)
        Me.TextBox311.Name = "TextBox311"
        Me.TextBox311.ReadOnly = True
        Me.TextBox311.Size = New System.Drawing.Size(51, 25)
        Me.TextBox311.TabIndex = 411
        Me.TextBox311.Text = "ஙோ"
        Me.TextBox311.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox312
        '
        Me.TextBox312.BackColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TextBox312.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox312.Cursor = System.Windows.Forms.Cursors.Hand
        Me.TextBox312.Font = New System.Drawing.Font("Arial Unicode MS", 10.0!, System.Drawing.FontStyle.Bold)
        Me.TextBox312.ForeColor = System.Drawing.Color.Black
        Me.TextBox312.Location = New System.Drawing.Point(387, 328)
        Me.TextBox312.Name = "TextBox312"
        Me.TextBox312.ReadOnly = True
        Me.TextBox312.Size = New System.Drawing.Size(51, 25)
        Me.TextBox312.TabIndex = 410
        Me.TextBox312.Text = "ஙொ"
        Me.TextBox312.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox313
        '
        Me.TextBox313.BackColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TextBox313.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox313.Cursor = System.Windows.Forms.Cursors.Hand
        Me.TextBox313.Font = New System.Drawing.Font("Arial Unicode MS", 10.0!, System.Drawing.FontStyle.Bold)
        Me.TextBox313.ForeColor = System.Drawing.Color.Black
        Me.TextBox313.Location = New System.Drawing.Point(352, 328)
        Me.TextBox313.Name = "TextBox313"
        Me.TextBox313.ReadOnly = True
        Me.TextBox313.Size = New System.Drawing.Size(35, 25)
        Me.TextBox313.TabIndex = 409
        Me.TextBox313.Text = "ஙை"
        Me.TextBox313.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox314
        '
        Me.TextBox314.BackColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TextBox314.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox314.Cursor = System.Windows.Forms.Cursors.Hand
        Me.TextBox314.Font = New System.Drawing.Font("Arial Unicode MS", 10.0!, System.Drawing.FontStyle.Bold)
        Me.TextBox314.ForeColor = System.Drawing.Color.Black
        Me.TextBox314.Location = New System.Drawing.Point(317, 328)
        Me.TextBox314.Name = "TextBox314"
        Me.TextBox314.ReadOnly = True
        Me.TextBox314.Size = New System.Drawing.Size(35, 25)
        Me.TextBox314.TabIndex = 408
        Me.TextBox314.Text = "ஙே"
        Me.TextBox314.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox315
        '
        Me.TextBox315.BackColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TextBox315.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox315.Cursor = System.Windows.Forms.Cursors.Hand
        Me.TextBox315.Font = New System.Drawing.Font("Arial Unicode MS", 10.0!, System.Drawing.FontStyle.Bold)
        Me.TextBox315.ForeColor = System.Drawing.Color.Black
        Me.TextBox315.Location = New System.Drawing.Point(282, 328)
        Me.TextBox315.Name = "TextBox315"
        Me.TextBox315.ReadOnly = True
        Me.TextBox315.Size = New System.Drawing.Size(35, 25)
        Me.TextBox315.TabIndex = 407
        Me.TextBox315.Text = "ஙெ"
        Me.TextBox315.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox316
        '
        Me.TextBox316.BackColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TextBox316.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox316.Cursor = System.Windows.Forms.Cursors.Hand
        Me.TextBox316.Font = New System.Drawing.Font("Arial Unicode MS", 10.0!, System.Drawing.FontStyle.Bold)
        Me.TextBox316.ForeColor = System.Drawing.Color.Black
        Me.TextBox316.Location = New System.Drawing.Point(247, 328)
        Me.TextBox316.Name = "TextBox316"
        Me.TextBox316.ReadOnly = True
        Me.TextBox316.Size = New System.Drawing.Size(35, 25)
        Me.TextBox316.TabIndex = 406
        Me.TextBox316.Text = "ஙூ"
        Me.TextBox316.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox317
        '
        Me.TextBox317.BackColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TextBox317.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox317.Cursor = System.Windows.Forms.Cursors.Hand
        Me.TextBox317.Font = New System.Drawing.Font("Arial Unicode MS", 10.0!, System.Drawing.FontStyle.Bold)
        Me.TextBox317.ForeColor = System.Drawing.Color.Black
        Me.TextBox317.Location = New System.Drawing.Point(212, 328)
        Me.TextBox317.Name = "TextBox317"
        Me.TextBox317.ReadOnly = True
        Me.TextBox317.Size = New System.Drawing.Size(35, 25)
        Me.TextBox317.TabIndex = 405
        Me.TextBox317.Text = "ஙு"
        Me.TextBox317.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox318
        '
        Me.TextBox318.BackColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TextBox318.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox318.Cursor = System.Windows.Forms.Cursors.Hand
        Me.TextBox318.Font = New System.Drawing.Font("Arial Unicode MS", 10.0!, System.Drawing.FontStyle.Bold)
        Me.TextBox318.ForeColor = System.Drawing.Color.Black
        Me.TextBox318.Location = New System.Drawing.Point(177, 328)
        Me.TextBox318.Name = "TextBox318"
        Me.TextBox318.ReadOnly = True
        Me.TextBox318.Size = New System.Drawing.Size(35, 25)
        Me.TextBox318.TabIndex = 404
        Me.TextBox318.Text = "ஙீ"
        Me.TextBox318.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox319
        '
        Me.TextBox319.BackColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TextBox319.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox319.Cursor = System.Windows.Forms.Cursors.Hand
        Me.TextBox319.Font = New System.Drawing.Font("Arial Unicode MS", 10.0!, System.Drawing.FontStyle.Bold)
        Me.TextBox319.ForeColor = System.Drawing.Color.Black
        Me.TextBox319.Location = New System.Drawing.Point(142, 328)
        Me.TextBox319.Name = "TextBox319"
        Me.TextBox319.ReadOnly = True
        Me.TextBox319.Size = New System.Drawing.Size(35, 25)
        Me.TextBox319.TabIndex = 403
        Me.TextBox319.Text = "ஙி"
        Me.TextBox319.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox320
        '
        Me.TextBox320.BackColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TextBox320.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox320.Cursor = System.Windows.Forms.Cursors.Hand
        Me.TextBox320.Font = New System.Drawing.Font("Arial Unicode MS", 10.0!, System.Drawing.FontStyle.Bold)
        Me.TextBox320.ForeColor = System.Drawing.Color.Black
        Me.TextBox320.Location = New System.Drawing.Point(107, 328)
        Me.TextBox320.Name = "TextBox320"
        Me.TextBox320.ReadOnly = True
        Me.TextBox320.Size = New System.Drawing.Size(35, 25)
        Me.TextBox320.TabIndex = 402
        Me.TextBox320.Text = "ஙா"
        Me.TextBox320.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox321
        '
        Me.TextBox321.BackColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TextBox321.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox321.Cursor = System.Windows.Forms.Cursors.Hand
        Me.TextBox321.Font = New System.Drawing.Font("Arial Unicode MS", 10.0!, System.Drawing.FontStyle.Bold)
        Me.TextBox321.ForeColor = System.Drawing.Color.Black
        Me.TextBox321.Location = New System.Drawing.Point(72, 328)
        Me.TextBox321.Name = "TextBox321"
        Me.TextBox321.ReadOnly = True
        Me.TextBox321.Size = New System.Drawing.Size(35, 25)
        Me.TextBox321.TabIndex = 401
        Me.TextBox321.Text = "ங"
        Me.TextBox321.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox322
        '
        Me.TextBox322.BackColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TextBox322.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox322.Cursor = System.Windows.Forms.Cursors.Hand
        Me.TextBox322.Font = New System.Drawing.Font("Arial Unicode MS", 10.0!, System.Drawing.FontStyle.Bold)
        Me.TextBox322.ForeColor = System.Drawing.Color.Black
        Me.TextBox322.Location = New System.Drawing.Point(37, 328)
        Me.TextBox322.Name = "TextBox322"
        Me.TextBox322.ReadOnly = True
        Me.TextBox322.Size = New System.Drawing.Size(35, 25)
        Me.TextBox322.TabIndex = 400
        Me.TextBox322.Text = "ங்"
        Me.TextBox322.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox261
        '
        Me.TextBox261.BackColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TextBox261.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox261.Cursor = System.Windows.Forms.Cursors.Hand
        Me.TextBox261.Font = New System.Drawing.Font("Arial Unicode MS", 10.0!, System.Drawing.FontStyle.Bold)
        Me.TextBox261.ForeColor = System.Drawing.Color.Black
        Me.TextBox261.Location = New System.Drawing.Point(2, 303)
        Me.TextBox261.Name = "TextBox261"
        Me.TextBox261.ReadOnly = True
        Me.TextBox261.Size = New System.Drawing.Size(35, 25)
        Me.TextBox261.TabIndex = 399
        Me.TextBox261.Text = "/"
        Me.TextBox261.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox262
        '
        Me.TextBox262.BackColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TextBox262.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox262.Cursor = System.Windows.Forms.Cursors.Hand
        Me.TextBox262.Font = New System.Drawing.Font("Arial Unicode MS", 10.0!, System.Drawing.FontStyle.Bold)
        Me.TextBox262.ForeColor = System.Drawing.Color.Black
        Me.TextBox262.Location = New System.Drawing.Point(941, 303)
        Me.TextBox262.Name = "TextBox262"
        Me.TextBox262.ReadOnly = True
        Me.TextBox262.Size = New System.Drawing.Size(51, 25)
        Me.TextBox262.TabIndex = 398
        Me.TextBox262.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox263
        '
        Me.TextBox263.BackColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TextBox263.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox263.Cursor = System.Windows.Forms.Cursors.Hand
        Me.TextBox263.Font = New System.Drawing.Font("Arial Unicode MS", 10.0!, System.Drawing.FontStyle.Bold)
        Me.TextBox263.ForeColor = System.Drawing.Color.Black
        Me.TextBox263.Location = New System.Drawing.Point(904, 303)
        Me.TextBox263.Name = "TextBox263"
        Me.TextBox263.ReadOnly = True
        Me.TextBox263.Size = New System.Drawing.Size(35, 25)
        Me.TextBox263.TabIndex = 397
        Me.TextBox263.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox264
        '
        Me.TextBox264.BackColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TextBox264.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox264.Cursor = System.Windows.Forms.Cursors.Hand
        Me.TextBox264.Font = New System.Drawing.Font("Arial Unicode MS", 10.0!, System.Drawing.FontStyle.Bold)
        Me.TextBox264.ForeColor = System.Drawing.Color.Black
        Me.TextBox264.Location = New System.Drawing.Point(2, 278)
        Me.TextBox264.Name = "TextBox264"
        Me.TextBox264.ReadOnly = True
        Me.TextBox264.Size = New System.Drawing.Size(35, 25)
        Me.TextBox264.TabIndex = 396
        Me.TextBox264.Text = "-"
        Me.TextBox264.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox265
        '
        Me.TextBox265.BackColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TextBox265.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox265.Cursor = System.Windows.Forms.Cursors.Hand
        Me.TextBox265.Font = New System.Drawing.Font("Arial Unicode MS", 10.0!, System.Drawing.FontStyle.Bold)
        Me.TextBox265.ForeColor = System.Drawing.Color.Black
        Me.TextBox265.Location = New System.Drawing.Point(941, 278)
        Me.TextBox265.Name = "TextBox265"
        Me.TextBox265.ReadOnly = True
        Me.TextBox265.Size = New System.Drawing.Size(51, 25)
        Me.TextBox265.TabIndex = 395
        Me.TextBox265.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox266
        '
        Me.TextBox266.BackColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TextBox266.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox266.Cursor = System.Windows.Forms.Cursors.Hand
        Me.TextBox266.Font = New System.Drawing.Font("Arial Unicode MS", 10.0!, System.Drawing.FontStyle.Bold)
        Me.TextBox266.ForeColor = System.Drawing.Color.Black
        Me.TextBox266.Location = New System.Drawing.Point(904, 278)
        Me.TextBox266.Name = "TextBox266"
        Me.TextBox266.ReadOnly = True
        Me.TextBox266.Size = New System.Drawing.Size(35, 25)
        Me.TextBox266.TabIndex = 394
        Me.TextBox266.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox267
        '
        Me.TextBox267.BackColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TextBox267.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox267.Cursor = System.Windows.Forms.Cursors.Hand
        Me.TextBox267.Font = New System.Drawing.Font("Arial Unicode MS", 10.0!, System.Drawing.FontStyle.Bold)
        Me.TextBox267.ForeColor = System.Drawing.Color.Black
        Me.TextBox267.Location = New System.Drawing.Point(2, 253)
        Me.TextBox267.Name = "TextBox267"
        Me.TextBox267.ReadOnly = True
        Me.TextBox267.Size = New System.Drawing.Size(35, 25)
        Me.TextBox267.TabIndex = 393
        Me.TextBox267.Text = "+"
        Me.TextBox267.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox268
        '
        Me.TextBox268.BackColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TextBox268.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox268.Cursor = System.Windows.Forms.Cursors.Hand
        Me.TextBox268.Font = New System.Drawing.Font("Arial Unicode MS", 10.0!, System.Drawing.FontStyle.Bold)
        Me.TextBox268.ForeColor = System.Drawing.Color.Black
        Me.TextBox268.Location = New System.Drawing.Point(941, 253)
        Me.TextBox268.Name = "TextBox268"
        Me.TextBox268.ReadOnly = True
        Me.TextBox268.Size = New System.Drawing.Size(51, 25)
        Me.TextBox268.TabIndex = 392
        Me.TextBox268.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox269
        '
        Me.TextBox269.BackColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TextBox269.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox269.Cursor = System.Windows.Forms.Cursors.Hand
        Me.TextBox269.Font = New System.Drawing.Font("Arial Unicode MS", 10.0!, System.Drawing.FontStyle.Bold)
        Me.TextBox269.ForeColor = System.Drawing.Color.Black
        Me.TextBox269.Location = New System.Drawing.Point(904, 253)
        Me.TextBox269.Name = "TextBox269"
        Me.TextBox269.ReadOnly = True
        Me.TextBox269.Size = New System.Drawing.Size(35, 25)
        Me.TextBox269.TabIndex = 391
        Me.TextBox269.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox270
        '
        Me.TextBox270.BackColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TextBox270.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox270.Cursor = System.Windows.Forms.Cursors.Hand
        Me.TextBox270.Font = New System.Drawing.Font("Arial Unicode MS", 10.0!, System.Drawing.FontStyle.Bold)
        Me.TextBox270.ForeColor = System.Drawing.Color.Black
        Me.TextBox270.Location = New System.Drawing.Point(2, 228)
        Me.TextBox270.Name = "TextBox270"
        Me.TextBox270.ReadOnly = True
        Me.TextBox270.Size = New System.Drawing.Size(35, 25)
        Me.TextBox270.TabIndex = 390
        Me.TextBox270.Text = "9"
        Me.TextBox270.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox271
        '
        Me.TextBox271.BackColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TextBox271.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox271.Cursor = System.Windows.Forms.Cursors.Hand
        Me.TextBox271.Font = New System.Drawing.Font("Arial Unicode MS", 10.0!, System.Drawing.FontStyle.Bold)
        Me.TextBox271.ForeColor = System.Drawing.Color.Black
        Me.TextBox271.Location = New System.Drawing.Point(941, 228)
        Me.TextBox271.Name = "TextBox271"
        Me.TextBox271.ReadOnly = True
        Me.TextBox271.Size = New System.Drawing.Size(51, 25)
        Me.TextBox271.TabIndex = 389
        Me.TextBox271.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox272
        '
        Me.TextBox272.BackColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TextBox272.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox272.Cursor = System.Windows.Forms.Cursors.Hand
        Me.TextBox272.Font = New System.Drawing.Font("Arial Unicode MS", 10.0!, System.Drawing.FontStyle.Bold)
        Me.TextBox272.ForeColor = System.Drawing.Color.Black
        Me.TextBox272.Location = New System.Drawing.Point(904, 228)
        Me.TextBox272.Name = "TextBox272"
        Me.TextBox272.ReadOnly = True
        Me.TextBox272.Size = New System.Drawing.Size(35, 25)
        Me.TextBox272.TabIndex = 388
        Me.TextBox272.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox273
        '
        Me.TextBox273.BackColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TextBox273.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox273.Cursor = System.Windows.Forms.Cursors.Hand
        Me.TextBox273.Font = New System.Drawing.Font("Arial Unicode MS", 10.0!, System.Drawing.FontStyle.Bold)
        Me.TextBox273.ForeColor = System.Drawing.Color.Black
        Me.TextBox273.Location = New System.Drawing.Point(2, 203)
        Me.TextBox273.Name = "TextBox273"
        Me.TextBox273.ReadOnly = True
        Me.TextBox273.Size = New System.Drawing.Size(35, 25)
        Me.TextBox273.TabIndex = 387
        Me.TextBox273.Text = "8"
        Me.TextBox273.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox274
        '
        Me.TextBox274.BackColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TextBox274.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox274.Cursor = System.Windows.Forms.Cursors.Hand
        Me.TextBox274.Font = New System.Drawing.Font("Arial Unicode MS", 10.0!, System.Drawing.FontStyle.Bold)
        Me.TextBox274.ForeColor = System.Drawing.Color.Black
        Me.TextBox274.Location = New System.Drawing.Point(941, 203)
        Me.TextBox274.Name = "TextBox274"
        Me.TextBox274.ReadOnly = True
        Me.TextBox274.Size = New System.Drawing.Size(51, 25)
        Me.TextBox274.TabIndex = 386
        Me.TextBox274.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox275
        '
        Me.TextBox275.BackColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TextBox275.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox275.Cursor = System.Windows.Forms.Cursors.Hand
        Me.TextBox275.Font = New System.Drawing.Font("Arial Unicode MS", 10.0!, System.Drawing.FontStyle.Bold)
        Me.TextBox275.ForeColor = System.Drawing.Color.Black
        Me.TextBox275.Location = New System.Drawing.Point(904, 203)
        Me.TextBox275.Name = "TextBox275"
        Me.TextBox275.ReadOnly = True
        Me.TextBox275.Size = New System.Drawing.Size(35, 25)
        Me.TextBox275.TabIndex = 385
        Me.TextBox275.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox276
        '
        Me.TextBox276.BackColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TextBox276.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox276.Cursor = System.Windows.Forms.Cursors.Hand
        Me.TextBox276.Font = New System.Drawing.Font("Arial Unicode MS", 10.0!, System.Drawing.FontStyle.Bold)
        Me.TextBox276.ForeColor = System.Drawing.Color.Black
        Me.TextBox276.Location = New System.Drawing.Point(2, 178)
        Me.TextBox276.Name = "TextBox276"
        Me.TextBox276.ReadOnly = True

    End Sub

End Class
