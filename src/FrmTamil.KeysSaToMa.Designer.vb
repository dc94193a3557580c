Partial Class FrmTamil
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart2()
        Me.TextBox347.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox348
        '
        Me.TextBox348.BackColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TextBox348.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox348.Cursor = System.Windows.Forms.Cursors.Hand
        Me.TextBox348.Font = New System.Drawing.Font("Arial Unicode MS", 10.0!, System.Drawing.FontStyle.Bold)
        Me.TextBox348.ForeColor = System.Drawing.Color.Black
        Me.TextBox348.Location = New System.Drawing.Point(352, 528)
        Me.TextBox348.Name = "TextBox348"
        Me.TextBox348.ReadOnly = True
        Me.TextBox348.Size = New System.Drawing.Size(35, 25)
        Me.TextBox348.TabIndex = 523
        Me.TextBox348.Text = "ஸை"
        Me.TextBox348.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox349
        '
        Me.TextBox349.BackColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TextBox349.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox349.Cursor = System.Windows.Forms.Cursors.Hand
        Me.TextBox349.Font = New System.Drawing.Font("Arial Unicode MS", 10.0!, System.Drawing.FontStyle.Bold)
        Me.TextBox349.ForeColor = System.Drawing.Color.Black
        Me.TextBox349.Location = New System.Drawing.Point(317, 528)
        Me.TextBox349.Name = "TextBox349"
        Me.TextBox349.ReadOnly = True
        Me.TextBox349.Size = New System.Drawing.Size(35, 25)
        Me.TextBox349.TabIndex = 522
        Me.TextBox349.Text = "ஸே"
        Me.TextBox349.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox350
        '
        Me.TextBox350.BackColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TextBox350.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox350.Cursor = System.Windows.Forms.Cursors.Hand
        Me.TextBox350.Font = New System.Drawing.Font("Arial Unicode MS", 10.0!, System.Drawing.FontStyle.Bold)
        Me.TextBox350.ForeColor = System.Drawing.Color.Black
        Me.TextBox350.Location = New System.Drawing.Point(282, 528)
        Me.TextBox350.Name = "TextBox350"
        Me.TextBox350.ReadOnly = True
        Me.TextBox350.Size = New System.Drawing.Size(35, 25)
        Me.TextBox350.TabIndex = 521
        Me.TextBox350.Text = "ஸெ"
        Me.TextBox350.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox351
        '
        Me.TextBox351.BackColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TextBox351.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox351.Cursor = System.Windows.Forms.Cursors.Hand
        Me.TextBox351.Font = New System.Drawing.Font("Arial Unicode MS", 10.0!, System.Drawing.FontStyle.Bold)
        Me.TextBox351.ForeColor = System.Drawing.Color.Black
        Me.TextBox351.Location = New System.Drawing.Point(247, 528)
        Me.TextBox351.Name = "TextBox351"
        Me.TextBox351.ReadOnly = True
        Me.TextBox351.Size = New System.Drawing.Size(35, 25)
        Me.TextBox351.TabIndex = 520
        Me.TextBox351.Text = "ஸூ"
        Me.TextBox351.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox352
        '
        Me.TextBox352.BackColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TextBox352.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox352.Cursor = System.Windows.Forms.Cursors.Hand
        Me.TextBox352.Font = New System.Drawing.Font("Arial Unicode MS", 10.0!, System.Drawing.FontStyle.Bold)
        Me.TextBox352.ForeColor = System.Drawing.Color.Black
        Me.TextBox352.Location = New System.Drawing.Point(212, 528)
        Me.TextBox352.Name = "TextBox352"
        Me.TextBox352.ReadOnly = True
        Me.TextBox352.Size = New System.Drawing.Size(35, 25)
        Me.TextBox352.TabIndex = 519
        Me.TextBox352.Text = "ஸு"
        Me.TextBox352.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox353
        '
        Me.TextBox353.BackColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TextBox353.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox353.Cursor = System.Windows.Forms.Cursors.Hand
        Me.TextBox353.Font = New System.Drawing.Font("Arial Unicode MS", 10.0!, System.Drawing.FontStyle.Bold)
        Me.TextBox353.ForeColor = System.Drawing.Color.Black
        Me.TextBox353.Location = New System.Drawing.Point(177, 528)
        Me.TextBox353.Name = "TextBox353"
        Me.TextBox353.ReadOnly = True
        Me.TextBox353.Size = New System.Drawing.Size(35, 25)
        Me.TextBox353.TabIndex = 518
        Me.TextBox353.Text = "ஸீ"
        Me.TextBox353.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox354
        '
        Me.TextBox354.BackColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TextBox354.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox354.Cursor = System.Windows.Forms.Cursors.Hand
        Me.TextBox354.Font = New System.Drawing.Font("Arial Unicode MS", 10.0!, System.Drawing.FontStyle.Bold)
        Me.TextBox354.ForeColor = System.Drawing.Color.Black
        Me.TextBox354.Location = New System.Drawing.Point(142, 528)
        Me.TextBox354.Name = "TextBox354"
        Me.TextBox354.ReadOnly = True
        Me.TextBox354.Size = New System.Drawing.Size(35, 25)
        Me.TextBox354.TabIndex = 517
        Me.TextBox354.Text = "ஸி"
        Me.TextBox354.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox355
        '
        Me.TextBox355.BackColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TextBox355.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox355.Cursor = System.Windows.Forms.Cursors.Hand
        Me.TextBox355.Font = New System.Drawing.Font("Arial Unicode MS", 10.0!, System.Drawing.FontStyle.Bold)
        Me.TextBox355.ForeColor = System.Drawing.Color.Black
        Me.TextBox355.Location = New System.Drawing.Point(107, 528)
        Me.TextBox355.Name = "TextBox355"
        Me.TextBox355.ReadOnly = True
        Me.TextBox355.Size = New System.Drawing.Size(35, 25)
        Me.TextBox355.TabIndex = 516
        Me.TextBox355.Text = "ஸா"
        Me.TextBox355.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox356
        '
        Me.TextBox356.BackColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TextBox356.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox356.Cursor = System.Windows.Forms.Cursors.Hand
        Me.TextBox356.Font = New System.Drawing.Font("Arial Unicode MS", 10.0!, System.Drawing.FontStyle.Bold)
        Me.TextBox356.ForeColor = System.Drawing.Color.Black
        Me.TextBox356.Location = New System.Drawing.Point(72, 528)
        Me.TextBox356.Name = "TextBox356"
        Me.TextBox356.ReadOnly = True
        Me.TextBox356.Size = New System.Drawing.Size(35, 25)
        Me.TextBox356.TabIndex = 515
        Me.TextBox356.Text = "ஸ"
        Me.TextBox356.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox357
        '
        Me.TextBox357.BackColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TextBox357.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox357.Cursor = System.Windows.Forms.Cursors.Hand
        Me.TextBox357.Font = New System.Drawing.Font("Arial Unicode MS", 10.0!, System.Drawing.FontStyle.Bold)
        Me.TextBox357.ForeColor = System.Drawing.Color.Black
        Me.TextBox357.Location = New System.Drawing.Point(37, 528)
        Me.TextBox357.Name = "TextBox357"
        Me.TextBox357.ReadOnly = True
        Me.TextBox357.Size = New System.Drawing.Size(35, 25)
        Me.TextBox357.TabIndex = 514
        Me.TextBox357.Text = "ஸ்"
        Me.TextBox357.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox358
        '
        Me.TextBox358.BackColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TextBox358.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox358.Cursor = System.Windows.Forms.Cursors.Hand
        Me.TextBox358.Font = New System.Drawing.Font("Arial Unicode MS", 10.0!, System.Drawing.FontStyle.Bold)
        Me.TextBox358.ForeColor = System.Drawing.Color.Black
        Me.TextBox358.Location = New System.Drawing.Point(489, 503)
        Me.TextBox358.Name = "TextBox358"
        Me.TextBox358.ReadOnly = True
        Me.TextBox358.Size = New System.Drawing.Size(51, 25)
        Me.TextBox358.TabIndex = 513
        Me.TextBox358.Text = "ஷெள"
        Me.TextBox358.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox359
        '
        Me.TextBox359.BackColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TextBox359.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox359.Cursor = System.Windows.Forms.Cursors.Hand
        Me.TextBox359.Font = New System.Drawing.Font("Arial Unicode MS", 10.0!, System.Drawing.FontStyle.Bold)
        Me.TextBox359.ForeColor = System.Drawing.Color.Black
        Me.TextBox359.Location = New System.Drawing.Point(438, 503)
        Me.TextBox359.Name = "TextBox359"
        Me.TextBox359.ReadOnly = True
        Me.TextBox359.Size = New System.Drawing.Size(51, 25)
        Me.TextBox359.TabIndex = 512
        Me.TextBox359.Text = "ஷோ"
        Me.TextBox359.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox360
        '
        Me.TextBox360.BackColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TextBox360.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox360.Cursor = System.Windows.Forms.Cursors.Hand
        Me.TextBox360.Font = New System.Drawing.Font("Arial Unicode MS", 10.0!, System.Drawing.FontStyle.Bold)
        Me.TextBox360.ForeColor = System.Drawing.Color.Black
        Me.TextBox360.Location = New System.Drawing.Point(387, 503)
        Me.TextBox360.Name = "TextBox360"
        Me.TextBox360.ReadOnly = True
        Me.TextBox360.Size = New System.Drawing.Size(51, 25)
        Me.TextBox360.TabIndex = 511
        Me.TextBox360.Text = "ஷொ"
        Me.TextBox360.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox361
        '
        Me.TextBox361.BackColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TextBox361.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox361.Cursor = System.Windows.Forms.Cursors.Hand
        Me.TextBox361.Font = New System.Drawing.Font("Arial Unicode MS", 10.0!, System.Drawing.FontStyle.Bold)
        Me.TextBox361.ForeColor = System.Drawing.Color.Black
        Me.TextBox361.Location = New System.Drawing.Point(352, 503)
        Me.TextBox361.Name = "TextBox361"
        Me.TextBox361.ReadOnly = True
        Me.TextBox361.Size = New System.Drawing.Size(35, 25)
        Me.TextBox361.TabIndex = 510
        Me.TextBox361.Text = "ஷை"
        Me.TextBox361.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox362
        '
        Me.TextBox362.BackColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TextBox362.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox362.Cursor = System.Windows.Forms.Cursors.Hand
        Me.TextBox362.Font = New System.Drawing.Font("Arial Unicode MS", 10.0!, System.Drawing.FontStyle.Bold)
        Me.TextBox362.ForeColor = System.Drawing.Color.Black
        Me.TextBox362.Location = New System.Drawing.Point(317, 503)
        Me.TextBox362.Name = "TextBox362"
        Me.TextBox362.ReadOnly = True
        Me.TextBox362.Size = New System.Drawing.Size(35, 25)
        Me.TextBox362.TabIndex = 509
        Me.TextBox362.Text = "ஷே"
        Me.TextBox362.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox363
        '
        Me.TextBox363.BackColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TextBox363.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox363.Cursor = System.Windows.Forms.Cursors.Hand
        Me.TextBox363.Font = New System.Drawing.Font("Arial Unicode MS", 10.0!, System.Drawing.FontStyle.Bold)
        Me.TextBox363.ForeColor = System.Drawing.Color.Black
        Me.TextBox363.Location = New System.Drawing.Point(282, 503)
        Me.TextBox363.Name = "TextBox363"
        Me.TextBox363.ReadOnly = True
        Me.TextBox363.Size = New System.Drawing.Size(35, 25)
        Me.TextBox363.TabIndex = 508
        Me.TextBox363.Text = "ஷெ"
        Me.TextBox363.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox364
        '
        Me.TextBox364.BackColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TextBox364.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox364.Cursor = System.Windows.Forms.Cursors.Hand
        Me.TextBox364.Font = New System.Drawing.Font("Arial Unicode MS", 10.0!, System.Drawing.FontStyle.Bold)
        Me.TextBox364.ForeColor = System.Drawing.Color.Black
        Me.TextBox364.Location = New System.Drawing.Point(247, 503)
        Me.TextBox364.Name = "TextBox364"
        Me.TextBox364.ReadOnly = True
        Me.TextBox364.Size = New System.Drawing.Size(35, 25)
        Me.TextBox364.TabIndex = 507
        Me.TextBox364.Text = "ஷூ"
        Me.TextBox364.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox365
        '
        Me.TextBox365.BackColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TextBox365.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox365.Cursor = System.Windows.Forms.Cursors.Hand
        Me.TextBox365.Font = New System.Drawing.Font("Arial Unicode MS", 10.0!, System.Drawing.FontStyle.Bold)
        Me.TextBox365.ForeColor = System.Drawing.Color.Black
        Me.TextBox365.Location = New System.Drawing.Point(212, 503)
        Me.TextBox365.Name = "TextBox365"
        Me.TextBox365.ReadOnly = True
        Me.TextBox365.Size = New System.Drawing.Size(35, 25)
        Me.TextBox365.TabIndex = 506
        Me.TextBox365.Text = "ஷு"
        Me.TextBox365.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox366
        '
        Me.TextBox366.BackColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TextBox366.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox366.Cursor = System.Windows.Forms.Cursors.Hand
        Me.TextBox366.Font = New System.Drawing.Font("Arial Unicode MS", 10.0!, System.Drawing.FontStyle.Bold)
        Me.TextBox366.ForeColor = System.Drawing.Color.Black
        Me.TextBox366.Location = New System.Drawing.Point(177, 503)
        Me.TextBox366.Name = "TextBox366"
        Me.TextBox366.ReadOnly = True
        Me.TextBox366.Size = New System.Drawing.Size(35, 25)
        Me.TextBox366.TabIndex = 505
        Me.TextBox366.Text = "ஷீ"
        Me.TextBox366.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox367
        '
        Me.TextBox367.BackColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TextBox367.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox367.Cursor = System.Windows.Forms.Cursors.Hand
        Me.TextBox367.Font = New System.Drawing.Font("Arial Unicode MS", 10.0!, System.Drawing.FontStyle.Bold)
        Me.TextBox367.ForeColor = System.Drawing.Color.Black
        Me.TextBox367.Location = New System.Drawing.Point(142, 503)
        Me.TextBox367.Name = "TextBox367"
        Me.TextBox367.ReadOnly = True
        Me.TextBox367.Size = New System.Drawing.Size(35, 25)
        Me.TextBox367.TabIndex = 504
        Me.TextBox367.Text = "ஷி"
        Me.TextBox367.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox368
        '
        Me.TextBox368.BackColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TextBox368.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox368.Cursor = System.Windows.Forms.Cursors.Hand
        Me.TextBox368.Font = New System.Drawing.Font("Arial Unicode MS", 10.0!, System.Drawing.FontStyle.Bold)
        Me.TextBox368.ForeColor = System.Drawing.Color.Black
        Me.TextBox368.Location = New System.Drawing.Point(107, 503)
        Me.TextBox368.Name = "TextBox368"
        Me.TextBox368.ReadOnly = True
        Me.TextBox368.Size = New System.Drawing.Size(35, 25)
        Me.TextBox368.TabIndex = 503
        Me.TextBox368.Text = "ஷா"
        Me.TextBox368.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox369
        '
        Me.TextBox369.BackColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TextBox369.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox369.Cursor = System.Windows.Forms.Cursors.Hand
        Me.TextBox369.Font = New System.Drawing.Font("Arial Unicode MS", 10.0!, System.Drawing.FontStyle.Bold)
        Me.TextBox369.ForeColor = System.Drawing.Color.Black
        Me.TextBox369.Location = New System.Drawing.Point(72, 503)
        Me.TextBox369.Name = "TextBox369"
        Me.TextBox369.ReadOnly = True
        Me.TextBox369.Size = New System.Drawing.Size(35, 25)
        Me.TextBox369.TabIndex = 502
        Me.TextBox369.Text = "ஷ"
        Me.TextBox369.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox370
        '
        Me.TextBox370.BackColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TextBox370.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox370.Cursor = System.Windows.Forms.Cursors.Hand
        Me.TextBox370.Font = New System.Drawing.Font("Arial Unicode MS", 10.0!, System.Drawing.FontStyle.Bold)
        Me.TextBox370.ForeColor = System.Drawing.Color.Black
        Me.TextBox370.Location = New System.Drawing.Point(37, 503)
        Me.TextBox370.Name = "TextBox370"
        Me.TextBox370.ReadOnly = True
        Me.TextBox370.Size = New System.Drawing.Size(35, 25)
        Me.TextBox370.TabIndex = 501
        Me.TextBox370.Text = "ஷ்"
        Me.TextBox370.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox371
        '
        Me.TextBox371.BackColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TextBox371.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox371.Cursor = System.Windows.Forms.Cursors.Hand
        Me.TextBox371.Font = New System.Drawing.Font("Arial Unicode MS", 10.0!, System.Drawing.FontStyle.Bold)
        Me.TextBox371.ForeColor = System.Drawing.Color.Black
        Me.TextBox371.Location = New System.Drawing.Point(489, 478)
        Me.TextBox371.Name = "TextBox371"
        Me.TextBox371.ReadOnly = True
        Me.TextBox371.Size = New System.Drawing.Size(51, 25)
        Me.TextBox371.TabIndex = 500
        Me.TextBox371.Text = "ஜெள"
        Me.TextBox371.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox372
        '
        Me.TextBox372.BackColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TextBox372.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox372.Cursor = System.Windows.Forms.Cursors.Hand
        Me.TextBox372.Font = New System.Drawing.Font("Arial Unicode MS", 10.0!, System.Drawing.FontStyle.Bold)
        Me.TextBox372.ForeColor = System.Drawing.Color.Black
        Me.TextBox372.Location = New System.Drawing.Point(438, 478)
        Me.TextBox372.Name = "TextBox372"
        Me.TextBox372.ReadOnly = True
        Me.TextBox372.Size = New System.Drawing.Size(51, 25)
        Me.TextBox372.TabIndex = 499
        Me.TextBox372.Text = "ஜோ"
        Me.TextBox372.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox373
        '
        Me.TextBox373.BackColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TextBox373.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox373.Cursor = System.Windows.Forms.Cursors.Hand
        Me.TextBox373.Font = New System.Drawing.Font("Arial Unicode MS", 10.0!, System.Drawing.FontStyle.Bold)
        Me.TextBox373.ForeColor = System.Drawing.Color.Black
        Me.TextBox373.Location = New System.Drawing.Point(387, 478)
        Me.TextBox373.Name = "TextBox373"
        Me.TextBox373.ReadOnly = True
        Me.TextBox373.Size = New System.Drawing.Size(51, 25)
        Me.TextBox373.TabIndex = 498
        Me.TextBox373.Text = "ஜொ"
        Me.TextBox373.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox374
        '
        Me.TextBox374.BackColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TextBox374.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox374.Cursor = System.Windows.Forms.Cursors.Hand
        Me.TextBox374.Font = New System.Drawing.Font("Arial Unicode MS", 10.0!, System.Drawing.FontStyle.Bold)
        Me.TextBox374.ForeColor = System.Drawing.Color.Black
        Me.TextBox374.Location = New System.Drawing.Point(352, 478)
        Me.TextBox374.Name = "TextBox374"
        Me.TextBox374.ReadOnly = True
        Me.TextBox374.Size = New System.Drawing.Size(35, 25)
        Me.TextBox374.TabIndex = 497
        Me.TextBox374.Text = "ஜை"
        Me.TextBox374.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox375
        '
        Me.TextBox375.BackColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TextBox375.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox375.Cursor = System.Windows.Forms.Cursors.Hand
        Me.TextBox375.Font = New System.Drawing.Font("Arial Unicode MS", 10.0!, System.Drawing.FontStyle.Bold)
        Me.TextBox375.ForeColor = System.Drawing.Color.Black
        Me.TextBox375.Location = New System.Drawing.Point(317, 478)
        Me.TextBox375.Name = "TextBox375"
        Me.TextBox375.ReadOnly = True
        Me.TextBox375.Size = New System.Drawing.Size(35, 25)
        Me.TextBox375.TabIndex = 496
        Me.TextBox375.Text = "ஜே"
        Me.TextBox375.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox376
        '
        Me.TextBox376.BackColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TextBox376.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox376.Cursor = System.Windows.Forms.Cursors.Hand
        Me.TextBox376.Font = New System.Drawing.Font("Arial Unicode MS", 10.0!, System.Drawing.FontStyle.Bold)
        Me.TextBox376.ForeColor = System.Drawing.Color.Black
        Me.TextBox376.Location = New System.Drawing.Point(282, 478)
        Me.TextBox376.Name = "TextBox376"
        Me.TextBox376.ReadOnly = True
        Me.TextBox376.Size = New System.Drawing.Size(35, 25)
        Me.TextBox376.TabIndex = 495
        Me.TextBox376.Text = "ஜெ"
        Me.TextBox376.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox377
        '
        Me.TextBox377.BackColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TextBox377.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox377.Cursor = System.Windows.Forms.Cursors.Hand
        Me.TextBox377.Font = New System.Drawing.Font("Arial Unicode MS", 10.0!, System.Drawing.FontStyle.Bold)
        Me.TextBox377.ForeColor = System.Drawing.Color.Black
        Me.TextBox377.Location = New System.Drawing.Point(247, 478)
        Me.TextBox377.Name = "TextBox377"
        Me.TextBox377.ReadOnly = True
        Me.TextBox377.Size = New System.Drawing.Size(35, 25)
        Me.TextBox377.TabIndex = 494
        Me.TextBox377.Text = "ஜூ"
        Me.TextBox377.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox378
        '
        Me.TextBox378.BackColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TextBox378.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox378.Cursor = System.Windows.Forms.Cursors.Hand
        Me.TextBox378.Font = New System.Drawing.Font("Arial Unicode MS", 10.0!, System.Drawing.FontStyle.Bold)
        Me.TextBox378.ForeColor = System.Drawing.Color.Black
        Me.TextBox378.Location = New System.Drawing.Point(212, 478)
        Me.TextBox378.Name = "TextBox378"
        Me.TextBox378.ReadOnly = True
        Me.TextBox378.Size = New System.Drawing.Size(35, 25)
        Me.TextBox378.TabIndex = 493
        Me.TextBox378.Text = "ஜு"
        Me.TextBox378.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox379
        '
        Me.TextBox379.BackColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TextBox379.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox379.Cursor = System.Windows.Forms.Cursors.Hand
        Me.TextBox379.Font = New System.Drawing.Font("Arial Unicode MS", 10.0!, System.Drawing.FontStyle.Bold)
        Me.TextBox379.ForeColor = System.Drawing.Color.Black
        Me.TextBox379.Location = New System.Drawing.Point(177, 478)
        Me.TextBox379.Name = "TextBox379"
        Me.TextBox379.ReadOnly = True
        Me.TextBox379.Size = New System.Drawing.Size(35, 25)
        Me.TextBox379.TabIndex = 492
        Me.TextBox379.Text = "ஜீ"
        Me.TextBox379.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox380
        '
        Me.TextBox380.BackColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TextBox380.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox380.Cursor = System.Windows.Forms.Cursors.Hand
        Me.TextBox380.Font = New System.Drawing.Font("Arial Unicode MS", 10.0!, System.Drawing.FontStyle.Bold)
        Me.TextBox380.ForeColor = System.Drawing.Color.Black
        Me.TextBox380.Location = New System.Drawing.Point(142, 478)
        Me.TextBox380.Name = "TextBox380"
        Me.TextBox380.ReadOnly = True
        Me.TextBox380.Size = New System.Drawing.Size(35, 25)
        Me.TextBox380.TabIndex = 491
        Me.TextBox380.Text = "ஜி"
        Me.TextBox380.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox381
        '
        Me.TextBox381.BackColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TextBox381.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox381.Cursor = System.Windows.Forms.Cursors.Hand
        Me.TextBox381.Font = New System.Drawing.Font("Arial Unicode MS", 10.0!, System.Drawing.FontStyle.Bold)
        Me.TextBox381.ForeColor = System.Drawing.Color.Black
        Me.TextBox381.Location = New System.Drawing.Point(107, 478)
        Me.TextBox381.Name = "TextBox381"
        Me.TextBox381.ReadOnly = True
        Me.TextBox381.Size = New System.Drawing.Size(35, 25)
        Me.TextBox381.TabIndex = 490
        Me.TextBox381.Text = "ஜா"
        Me.TextBox381.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox382
        '
        Me.TextBox382.BackColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TextBox382.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox382.Cursor = System.Windows.Forms.Cursors.Hand
        Me.TextBox382.Font = New System.Drawing.Font("Arial Unicode MS", 10.0!, System.Drawing.FontStyle.Bold)
        Me.TextBox382.ForeColor = System.Drawing.Color.Black
        Me.TextBox382.Location = New System.Drawing.Point(72, 478)
        Me.TextBox382.Name = "TextBox382"
        Me.TextBox382.ReadOnly = True
        Me.TextBox382.Size = New System.Drawing.Size(35, 25)
        Me.TextBox382.TabIndex = 489
        Me.TextBox382.Text = "ஜ"
        Me.TextBox382.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox383
        '
        Me.TextBox383.BackColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TextBox383.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox383.Cursor = System.Windows.Forms.Cursors.Hand
        Me.TextBox383.Font = New System.Drawing.Font("Arial Unicode MS", 10.0!, System.Drawing.FontStyle.Bold)
        Me.TextBox383.ForeColor = System.Drawing.Color.Black
        Me.TextBox383.Location = New System.Drawing.Point(37, 478)
        Me.TextBox383.Name = "TextBox383"
        Me.TextBox383.ReadOnly = True
        Me.TextBox383.Size = New System.Drawing.Size(35, 25)
        Me.TextBox383.TabIndex = 488
        Me.TextBox383.Text = "ஜ்"
        Me.TextBox383.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox384
        '
        Me.TextBox384.BackColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TextBox384.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox384.Cursor = System.Windows.Forms.Cursors.Hand
        Me.TextBox384.Font = New System.Drawing.Font("Arial Unicode MS", 10.0!, System.Drawing.FontStyle.Bold)
        Me.TextBox384.ForeColor = System.Drawing.Color.Black
        Me.TextBox384.Location = New System.Drawing.Point(489, 453)
        Me.TextBox384.Name = "TextBox384"
        Me.TextBox384.ReadOnly = True
        Me.TextBox384.Size = New System.Drawing.Size(51, 25)
        Me.TextBox384.TabIndex = 487
        Me.TextBox384.Text = "னெள"
        Me.TextBox384.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox385
        '
        Me.TextBox385.BackColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TextBox385.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox385.Cursor = System.Windows.Forms.Cursors.Hand
        Me.TextBox385.Font = New System.Drawing.Font("Arial Unicode MS", 10.0!, System.Drawing.FontStyle.Bold)
        Me.TextBox385.ForeColor = System.Drawing.Color.Black
        Me.TextBox385.Location = New System.Drawing.Point(438, 453)
        Me.TextBox385.Name = "TextBox385"
        Me.TextBox385.ReadOnly = True
        Me.TextBox385.Size = New System.Drawing.Size(51, 25)
        Me.TextBox385.TabIndex = 486
        Me.TextBox385.Text = "னோ"
        Me.TextBox385.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox386
        '
        Me.TextBox386.BackColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TextBox386.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox386.Cursor = System.Windows.Forms.Cursors.Hand
        Me.TextBox386.Font = New System.Drawing.Font("Arial Unicode MS", 10.0!, System.Drawing.FontStyle.Bold)
        Me.TextBox386.ForeColor = System.Drawing.Color.Black
        Me.TextBox386.Location = New System.Drawing.Point(387, 453)
        Me.TextBox386.Name = "TextBox386"
        Me.TextBox386.ReadOnly = True
        Me.TextBox386.Size = New System.Drawing.Size(51, 25)
        Me.TextBox386.TabIndex = 485
        Me.TextBox386.Text = "னொ"
        Me.TextBox386.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox387
        '
        Me.TextBox387.BackColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TextBox387.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox387.Cursor = System.Windows.Forms.Cursors.Hand
        Me.TextBox387.Font = New System.Drawing.Font("Arial Unicode MS", 10.0!, System.Drawing.FontStyle.Bold)
        Me.TextBox387.ForeColor = System.Drawing.Color.Black
        Me.TextBox387.Location = New System.Drawing.Point(352, 453)
        Me.TextBox387.Name = "TextBox387"
        Me.TextBox387.ReadOnly = True
        Me.TextBox387.Size = New System.Drawing.Size(35, 25)
        Me.TextBox387.TabIndex = 484
        Me.TextBox387.Text = "னை"
        Me.TextBox387.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox388
        '
        Me.TextBox388.BackColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TextBox388.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox388.Cursor = System.Windows.Forms.Cursors.Hand
        Me.TextBox388.Font = New System.Drawing.Font("Arial Unicode MS", 10.0!, System.Drawing.FontStyle.Bold)
        Me.TextBox388.ForeColor = System.Drawing.Color.Black
        Me.TextBox388.Location = New System.Drawing.Point(317, 453)
        Me.TextBox388.Name = "TextBox388"
        Me.TextBox388.ReadOnly = True
        Me.TextBox388.Size = New System.Drawing.Size(35, 25)
        Me.TextBox388.TabIndex = 483
        Me.TextBox388.Text = "னே"
        Me.TextBox388.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox389
        '
        Me.TextBox389.BackColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TextBox389.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox389.Cursor = System.Windows.Forms.Cursors.Hand
        Me.TextBox389.Font = New System.Drawing.Font("Arial Unicode MS", 10.0!, System.Drawing.FontStyle.Bold)
        Me.TextBox389.ForeColor = System.Drawing.Color.Black
        Me.TextBox389.Location = New System.Drawing.Point(282, 453)
        Me.TextBox389.Name = "TextBox389"
        Me.TextBox389.ReadOnly = True
        Me.TextBox389.Size = New System.Drawing.Size(35, 25)
        Me.TextBox389.TabIndex = 482
        Me.TextBox389.Text = "னெ"
        Me.TextBox389.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox390
        '
        Me.TextBox390.BackColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TextBox390.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox390.Cursor = System.Windows.Forms.Cursors.Hand
        Me.TextBox390.Font = New System.Drawing.Font("Arial Unicode MS", 10.0!, System.Drawing.FontStyle.Bold)
        Me.TextBox390.ForeColor = System.Drawing.Color.Black
        Me.TextBox390.Location = New System.Drawing.Point(247, 453)
        Me.TextBox390.Name = "TextBox390"
        Me.TextBox390.ReadOnly = True
        Me.TextBox390.Size = New System.Drawing.Size(35, 25)
        Me.TextBox390.TabIndex = 481
        Me.TextBox390.Text = "னூ"
        Me.TextBox390.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox391
        '
        Me.TextBox391.BackColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TextBox391.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox391.Cursor = System.Windows.Forms.Cursors.Hand
        Me.TextBox391.Font = New System.Drawing.Font("Arial Unicode MS", 10.0!, System.Drawing.FontStyle.Bold)
        Me.TextBox391.ForeColor = System.Drawing.Color.Black
        Me.TextBox391.Location = New System.Drawing.Point(212, 453)
        Me.TextBox391.Name = "TextBox391"
        Me.TextBox391.ReadOnly = True
        Me.TextBox391.Size = New System.Drawing.Size(35, 25)
        Me.TextBox391.TabIndex = 480
        Me.TextBox391.Text = "னு"
        Me.TextBox391.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox392
        '
        Me.TextBox392.BackColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TextBox392.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox392.Cursor = System.Windows.Forms.Cursors.Hand
        Me.TextBox392.Font = New System.Drawing.Font("Arial Unicode MS", 10.0!, System.Drawing.FontStyle.Bold)
        Me.TextBox392.ForeColor = System.Drawing.Color.Black
        Me.TextBox392.Location = New System.Drawing.Point(177, 453)
        Me.TextBox392.Name = "TextBox392"
        Me.TextBox392.ReadOnly = True
        Me.TextBox392.Size = New System.Drawing.Size(35, 25)
        Me.TextBox392.TabIndex = 479
        Me.TextBox392.Text = "னீ"
        Me.TextBox392.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox393
        '
        Me.TextBox393.BackColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TextBox393.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox393.Cursor = System.Windows.Forms.Cursors.Hand
        Me.TextBox393.Font = New System.Drawing.Font("Arial Unicode MS", 10.0!, System.Drawing.FontStyle.Bold)
        Me.TextBox393.ForeColor = System.Drawing.Color.Black
        Me.TextBox393.Location = New System.Drawing.Point(142, 453)
        Me.TextBox393.Name = "TextBox393"
        Me.TextBox393.ReadOnly = True
        Me.TextBox393.Size = New System.Drawing.Size(35, 25)
        Me.TextBox393.TabIndex = 478
        Me.TextBox393.Text = "னி"
        Me.TextBox393.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox394
        '
        Me.TextBox394.BackColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TextBox394.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox394.Cursor = System.Windows.Forms.Cursors.Hand
        Me.TextBox394.Font = New System.Drawing.Font("Arial Unicode MS", 10.0!, System.Drawing.FontStyle.Bold)
        Me.TextBox394.ForeColor = System.Drawing.Color.Black
        Me.TextBox394.Location = New System.Drawing.Point(107, 453)
        Me.TextBox394.Name = "TextBox394"
        Me.TextBox394.ReadOnly = True
        Me.TextBox394.Size = New System.Drawing.Size(35, 25)
        Me.TextBox394.TabIndex = 477
        Me.TextBox394.Text = "னா"
        Me.TextBox394.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox395
        '
        Me.TextBox395.BackColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TextBox395.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox395.Cursor = System.Windows.Forms.Cursors.Hand
        Me.TextBox395.Font = New System.Drawing.Font("Arial Unicode MS", 10.0!, System.Drawing.FontStyle.Bold)
        Me.TextBox395.ForeColor = System.Drawing.Color.Black
        Me.TextBox395.Location = New System.Drawing.Point(72, 453)
        Me.TextBox395.Name = "TextBox395"
        Me.TextBox395.ReadOnly = True
        Me.TextBox395.Size = New System.Drawing.Size(35, 25)
        Me.TextBox395.TabIndex = 476
        Me.TextBox395.Text = "ன"
        Me.TextBox395.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox396
        '
        Me.TextBox396.BackColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TextBox396.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox396.Cursor = System.Windows.Forms.Cursors.Hand
        Me.TextBox396.Font = New System.Drawing.Font("Arial Unicode MS", 10.0!, System.Drawing.FontStyle.Bold)
        Me.TextBox396.ForeColor = System.Drawing.Color.Black
        Me.TextBox396.Location = New System.Drawing.Point(37, 453)
        Me.TextBox396.Name = "TextBox396"
        Me.TextBox396.ReadOnly = True
        Me.TextBox396.Size = New System.Drawing.Size(35, 25)
        Me.TextBox396.TabIndex = 475
        Me.TextBox396.Text = "ன்"
        Me.TextBox396.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox397
        '
        Me.TextBox397.BackColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TextBox397.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox397.Cursor = System.Windows.Forms.Cursors.Hand
        Me.TextBox397.Font = New System.Drawing.Font("Arial Unicode MS", 10.0!, System.Drawing.FontStyle.Bold)
        Me.TextBox397.ForeColor = System.Drawing.Color.Black
        Me.TextBox397.Location = New System.Drawing.Point(489, 428)
        Me.TextBox397.Name = "TextBox397"
        Me.TextBox397.ReadOnly = True
        Me.TextBox397.Size = New System.Drawing.Size(51, 25)
        Me.TextBox397.TabIndex = 474
        Me.TextBox397.Text = "மெள"
        Me.TextBox397.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox398
        '
        Me.TextBox398.BackColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TextBox398.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox398.Cursor = System.Windows.Forms.Cursors.Hand
        Me.TextBox398.Font = New System.Drawing.Font("Arial Unicode MS", 10.0!, System.Drawing.FontStyle.Bold)
        Me.TextBox398.ForeColor = System.Drawing.Color.Black
        Me.TextBox398.Location = New System.Drawing.Point(438, 428)
        Me.TextBox398.Name = "TextBox398"
        Me.TextBox398.ReadOnly = True
        Me.TextBox398.Size = New System.Drawing.Size(51, 25)
        Me.TextBox398.TabIndex = 473
        Me.TextBox398.Text = "மோ"
        Me.TextBox398.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox399
        '
        Me.TextBox399.BackColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TextBox399.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox399.Cursor = System.Windows.Forms.Cursors.Hand
        Me.TextBox399.Font = New System.Drawing.Font("Arial Unicode MS", 10.0!, System.Drawing.FontStyle.Bold)
        Me.TextBox399.ForeColor = System.Drawing.Color.Black
        Me.TextBox399.Location = New System.Drawing.Point(387, 428)
        Me.TextBox399.Name = "TextBox399"
        Me.TextBox399.ReadOnly = True
        Me.TextBox399.Size = New System.Drawing.Size(51, 25)
        Me.TextBox399.TabIndex = 472
        Me.TextBox399.Text = "மொ"
        Me.TextBox399.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox400
        '
        Me.TextBox400.BackColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TextBox400.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox400.Cursor = System.Windows.Forms.Cursors.Hand
        Me.TextBox400.Font = New System.Drawing.Font("Arial Unicode MS", 10.0!, System.Drawing.FontStyle.Bold)
        Me.TextBox400.ForeColor = System.Drawing.Color.Black
        Me.TextBox400.Location = New System.Drawing.Point(352, 428)
        Me.TextBox400.Name = "TextBox400"
        Me.TextBox400.ReadOnly = True
        Me.TextBox400.Size = New System.Drawing.Size(35, 25)
        Me.TextBox400.TabIndex = 471
        Me.TextBox400.Text = "மை"
        Me.TextBox400.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox401
        '
        Me.TextBox401.BackColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TextBox401.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox401.Cursor = System.Windows.Forms.Cursors.Hand
        Me.TextBox401.Font = New System.Drawing.Font("Arial Unicode MS", 10.0!, System.Drawing.FontStyle.Bold)
        Me.TextBox401.ForeColor = System.Drawing.Color.Black
        Me.TextBox401.Location = New System.Drawing.Point(317, 428)
        Me.TextBox401.Name = "TextBox401"
        Me.TextBox401.ReadOnly = True
        Me.TextBox401.Size = New System.Drawing.Size(35, 25)
        Me.TextBox401.TabIndex = 470
        Me.TextBox401.Text = "மே"
        Me.TextBox401.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox402
        '
        Me.TextBox402.BackColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TextBox402.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox402.Cursor = System.Windows.Forms.Cursors.Hand
        Me.TextBox402.Font = New System.Drawing.Font("Arial Unicode MS", 10.0!, System.Drawing.FontStyle.Bold)
        Me.TextBox402.ForeColor = System.Drawing.Color.Black
        Me.TextBox402.Location = New System.Drawing.Point(282, 428)
        Me.TextBox402.Name = "TextBox402"
        Me.TextBox402.ReadOnly = True
        Me.TextBox402.Size = New System.Drawing.Size(35, 25)
        Me.TextBox402.TabIndex = 469
        Me.TextBox402.Text = "மெ"
        Me.TextBox402.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox403
        '
        Me.TextBox403.BackColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TextBox403.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox403.Cursor = System.Windows.Forms.Cursors.Hand
        Me.TextBox403.Font = New System.Drawing.Font("Arial Unicode MS", 10.0!, System.Drawing.FontStyle.Bold)
        Me.TextBox403.ForeColor = System.Drawing.Color.Black
        Me.TextBox403.Location = New System.Drawing.Point(247, 428)
        Me.TextBox403.Name = "TextBox403"
        Me.TextBox403.ReadOnly = True
        Me.TextBox403.Size = New System.Drawing.Size(35, 25)
        Me.TextBox403.TabIndex = 468
        Me.TextBox403.Text = "மூ"
        Me.TextBox403.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox404
        '
        Me.TextBox404.BackColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TextBox404.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox404.Cursor = System.Windows.Forms.Cursors.Hand
        Me.TextBox404.Font = New System.Drawing.Font("Arial Unicode MS", 10.0!, System.Drawing.FontStyle.Bold)
        Me.TextBox404.ForeColor = System.Drawing.Color.Black
        Me.TextBox404.Location = New System.Drawing.Point(212, 428)
        Me.TextBox404.Name = "TextBox404"
        Me.TextBox404.ReadOnly = True
        Me.TextBox404.Size = New System.Drawing.Size(35, 25)
        Me.TextBox404.TabIndex = 467
        Me.TextBox404.Text = "மு"
        Me.TextBox404.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox405
        '
        Me.TextBox405.BackColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TextBox405.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox405.Cursor = System.Windows.Forms.Cursors.Hand
        Me.TextBox405.Font = New System.Drawing.Font("Arial Unicode MS", 10.0!, System.Drawing.FontStyle.Bold)
        Me.TextBox405.ForeColor = System.Drawing.Color.Black
        Me.TextBox405.Location = New System.Drawing.Point(177, 428)
        Me.TextBox405.Name = "TextBox405"
        Me.TextBox405.ReadOnly = True
        Me.TextBox405.Size = New System.Drawing.Size(35, 25)
        Me.TextBox405.TabIndex = 466
        Me.TextBox405.Text = "மீ"
        Me.TextBox405.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox406
        '
        Me.TextBox406.BackColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TextBox406.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox406.Cursor = System.Windows.Forms.Cursors.Hand
        Me.TextBox406.Font = New System.Drawing.Font("Arial Unicode MS", 10.0!, System.Drawing.FontStyle.Bold)
        Me.TextBox406.ForeColor = System.Drawing.Color.Black
        Me.TextBox406.Location = New System.Drawing.Point(142, 428)
        Me.TextBox406.Name = "TextBox406"
        Me.TextBox406.ReadOnly = True
        Me.TextBox406.Size = New System.Drawing.Size(35, 25)
        Me.TextBox406.TabIndex = 465
        Me.TextBox406.Text = "மி"
        Me.TextBox406.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox407
        '
        Me.TextBox407.BackColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TextBox407.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox407.Cursor = System.Windows.Forms.Cursors.Hand
        Me.TextBox407.Font = New System.Drawing.Font("Arial Unicode MS", 10.0!, System.Drawing.FontStyle.Bold)
        Me.TextBox407.ForeColor = System.Drawing.Color.Black
        Me.TextBox407.Location = New System.Drawing.Point(107, 428)
        Me.TextBox407.Name = "TextBox407"
        Me.TextBox407.ReadOnly = True
        Me.TextBox407.Size = New System.Drawing.Size(35, 25)
        Me.TextBox407.TabIndex = 464
        Me.TextBox407.Text = "மா"
        Me.TextBox407.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox408
        '
        Me.TextBox408.BackColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TextBox408.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox408.Cursor = System.Windows.Forms.Cursors.Hand
        Me.TextBox408.Font = New System.Drawing.Font("Arial Unicode MS", 10.0!, System.Drawing.FontStyle.Bold)
        Me.TextBox408.ForeColor = System.Drawing.Color.Black
        Me.TextBox408.Location = New System.Drawing.Point(72, 428)
        Me.TextBox408.Name = "TextBox408"
        Me.TextBox408.ReadOnly = True
        Me.TextBox408.Size = New System.Drawing.Size(35, 25)
        Me.TextBox408.TabIndex = 463
        Me.TextBox408.Text = "ம"
        Me.TextBox408.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox409
        '
        Me.TextBox409.BackColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TextBox409.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox409.Cursor = System.Windows.Forms.Cursors.Hand
        Me.TextBox409.Font = New System.Drawing.Font("Arial Unicode MS", 10.0!, System.Drawing.FontStyle.Bold)
        Me.TextBox409.ForeColor = System.Drawing.Color.Black
        Me.TextBox409.Location = New System.Drawing.Point(37, 428)
        Me.TextBox409.Name = "TextBox409"
        Me.TextBox409.ReadOnly = True
        Me.TextBox409.Size = New System.Drawing.Size(35, 25)
        Me.TextBox409.TabIndex = 462
        Me.TextBox409.Text = "ம்"
        Me.TextBox409.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox410
        '
        Me.TextBox410.BackColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TextBox410.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox410.Cursor = System.Windows.Forms.Cursors.Hand
        Me.TextBox410.Font = New System.Drawing.Font("Arial Unicode MS", 10.0!, System.Drawing.FontStyle.Bold)
        Me.TextBox410.ForeColor = System.Drawing.Color.Black
        Me.TextBox410.Location = New System.Drawing.Point(489, 403)
        Me.TextBox410.Name = "TextBox410"
        Me.TextBox410.ReadOnly = True
        Me.TextBox410.Size = New System.Drawing.Size(51, 25)
        Me.TextBox410.TabIndex = 461
        Me.TextBox410.Text = "நெள"
        Me.TextBox410.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox411
        '
        Me.TextBox411.BackColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TextBox411.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox411.Cursor = System.Windows.Forms.Cursors.Hand
        Me.TextBox411.Font = New System.Drawing.Font("Arial Unicode MS", 10.0!, System.Drawing.FontStyle.Bold)
        Me.TextBox411.ForeColor = System.Drawing.Color.Black
        Me.TextBox411.Location = New System.Drawing.Point(438, 403)
        Me.TextBox411.Name = "TextBox411"
        Me.TextBox411.ReadOnly = True
        Me.TextBox411.Size = New System.Drawing.Size(51, 25)
        Me.TextBox411.TabIndex = 460
        Me.TextBox411.Text = "நோ"
        Me.TextBox411.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox412
        '
        Me.TextBox412.BackColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TextBox412.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox412.Cursor = System.Windows.Forms.Cursors.Hand
        Me.TextBox412.Font = New System.Drawing.Font("Arial Unicode MS", 10.0!, System.Drawing.FontStyle.Bold)
        Me.TextBox412.ForeColor = System.Drawing.Color.Black
        Me.TextBox412.Location = New System.Drawing.Point(387, 403)
        Me.TextBox412.Name = "TextBox412"
        Me.TextBox412.ReadOnly = True
        Me.TextBox412.Size = New System.Drawing.Size(51, 25)
        Me.TextBox412.TabIndex = 459
        Me.TextBox412.Text = "நொ"
        Me.TextBox412.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox413
        '
        Me.TextBox413.BackColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TextBox413.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox413.Cursor = System.Windows.Forms.Cursors.Hand
        Me.TextBox413.Font = New System.Drawing.Font("Arial Unicode MS", 10.0!, System.Drawing.FontStyle.Bold)
        Me.TextBox413.ForeColor = System.Drawing.Color.Black
        Me.TextBox413.Location = New System.Drawing.Point(352, 403)
        Me.TextBox413.Name = "TextBox413"
        Me.TextBox413.ReadOnly = True
        Me.TextBox413.Size = New System.Drawing.Size(35, 25)
        Me.TextBox413.TabIndex = 458
        Me.TextBox413.Text = "நை"
        Me.TextBox413.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox414
        '
        Me.TextBox414.BackColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TextBox414.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox414.Cursor = System.Windows.Forms.Cursors.Hand
        Me.TextBox414.Font = New System.Drawing.Font("Arial Unicode MS", 10.0!, System.Drawing.FontStyle.Bold)
        Me.TextBox414.ForeColor = System.Drawing.Color.Black
        Me.TextBox414.Location = New System.Drawing.Point(317, 403)
        Me.TextBox414.Name = "TextBox414"
        Me.TextBox414.ReadOnly = True
        Me.TextBox414.Size = New System.Drawing.Size(35, 25)
        Me.TextBox414.TabIndex = 457
        Me.TextBox414.Text = "நே"
        Me.TextBox414.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox415
        '
        Me.TextBox415.BackColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TextBox415.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox415.Cursor = System.Windows.Forms.Cursors.Hand
        Me.TextBox415.Font = New System.Drawing.Font("Arial Unicode MS", 10.0!, System.Drawing.FontStyle.Bold)
        Me.TextBox415.ForeColor = System.Drawing.Color.Black
        Me.TextBox415.Location = New System.Drawing.Point(282, 403)
        Me.TextBox415.Name = "TextBox415"
        Me.TextBox415.ReadOnly = True
        Me.TextBox415.Size = New System.Drawing.Size(35, 25)
        Me.TextBox415.TabIndex = 456
        Me.TextBox415.Text = "நெ"
        Me.TextBox415.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox416
        '
        Me.TextBox416.BackColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TextBox416.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox416.Cursor = System.Windows.Forms.Cursors.Hand
        Me.TextBox416.Font = New System.Drawing.Font("Arial Unicode MS", 10.0!, System.Drawing.FontStyle.Bold)
        Me.TextBox416.ForeColor = System.Drawing.Color.Black
        Me.TextBox416.Location = New System.Drawing.Point(247, 403)
        Me.TextBox416.Name = "TextBox416"
        Me.TextBox416.ReadOnly = True
        Me.TextBox416.Size = New System.Drawing.Size(35, 25)
        Me.TextBox416.TabIndex = 455
        Me.TextBox416.Text = "நூ"
        Me.TextBox416.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox417
        '
        Me.TextBox417.BackColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TextBox417.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox417.Cursor = System.Windows.Forms.Cursors.Hand
        Me.TextBox417.Font = New System.Drawing.Font("Arial Unicode MS", 10.0!, System.Drawing.FontStyle.Bold)
        Me.TextBox417.ForeColor = System.Drawing.Color.Black
    End Sub

End Class
