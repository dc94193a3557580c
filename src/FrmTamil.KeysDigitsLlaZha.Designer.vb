Partial Class FrmTamil
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart4()
        TextBox276.Size = New System.Drawing.Size(35, 25)
        TextBox276.TabIndex = 384
        TextBox276.Text = "7"
        TextBox276.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox277
        '
        TextBox277.BackColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(255, Byte), Integer))
        TextBox277.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        TextBox277.Cursor = System.Windows.Forms.Cursors.Hand
        TextBox277.Font = New System.Drawing.Font("Arial Unicode MS", 10.0!, System.Drawing.FontStyle.Bold)
        TextBox277.ForeColor = System.Drawing.Color.Black
        TextBox277.Location = New System.Drawing.Point(941, 178)
        TextBox277.Name = "TextBox277"
        TextBox277.ReadOnly = True
        TextBox277.Size = New System.Drawing.Size(51, 25)
        TextBox277.TabIndex = 383
        TextBox277.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox278
        '
        TextBox278.BackColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(255, Byte), Integer))
        TextBox278.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        TextBox278.Cursor = System.Windows.Forms.Cursors.Hand
        TextBox278.Font = New System.Drawing.Font("Arial Unicode MS", 10.0!, System.Drawing.FontStyle.Bold)
        TextBox278.ForeColor = System.Drawing.Color.Black
        TextBox278.Location = New System.Drawing.Point(904, 178)
        TextBox278.Name = "TextBox278"
        TextBox278.ReadOnly = True
        TextBox278.Size = New System.Drawing.Size(35, 25)
        TextBox278.TabIndex = 382
        TextBox278.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox279
        '
        TextBox279.BackColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(255, Byte), Integer))
        TextBox279.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        TextBox279.Cursor = System.Windows.Forms.Cursors.Hand
        TextBox279.Font = New System.Drawing.Font("Arial Unicode MS", 10.0!, System.Drawing.FontStyle.Bold)
        TextBox279.ForeColor = System.Drawing.Color.Black
        TextBox279.Location = New System.Drawing.Point(2, 153)
        TextBox279.Name = "TextBox279"
        TextBox279.ReadOnly = True
        TextBox279.Size = New System.Drawing.Size(35, 25)
        TextBox279.TabIndex = 381
        TextBox279.Text = "6"
        TextBox279.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox280
        '
        TextBox280.BackColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(255, Byte), Integer))
        TextBox280.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        TextBox280.Cursor = System.Windows.Forms.Cursors.Hand
        TextBox280.Font = New System.Drawing.Font("Arial Unicode MS", 10.0!, System.Drawing.FontStyle.Bold)
        TextBox280.ForeColor = System.Drawing.Color.Black
        TextBox280.Location = New System.Drawing.Point(941, 153)
        TextBox280.Name = "TextBox280"
        TextBox280.ReadOnly = True
        TextBox280.Size = New System.Drawing.Size(51, 25)
        TextBox280.TabIndex = 380
        TextBox280.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox281
        '
        TextBox281.BackColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(255, Byte), Integer))
        TextBox281.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        TextBox281.Cursor = System.Windows.Forms.Cursors.Hand
        TextBox281.Font = New System.Drawing.Font("Arial Unicode MS", 10.0!, System.Drawing.FontStyle.Bold)
        TextBox281.ForeColor = System.Drawing.Color.Black
        TextBox281.Location = New System.Drawing.Point(904, 153)
        TextBox281.Name = "TextBox281"
        TextBox281.ReadOnly = True
        TextBox281.Size = New System.Drawing.Size(35, 25)
        TextBox281.TabIndex = 379
        TextBox281.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox282
        '
        TextBox282.BackColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(255, Byte), Integer))
        TextBox282.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        TextBox282.Cursor = System.Windows.Forms.Cursors.Hand
        TextBox282.Font = New System.Drawing.Font("Arial Unicode MS", 10.0!, System.Drawing.FontStyle.Bold)
        TextBox282.ForeColor = System.Drawing.Color.Black
        TextBox282.Location = New System.Drawing.Point(2, 128)
        TextBox282.Name = "TextBox282"
        TextBox282.ReadOnly = True
        TextBox282.Size = New System.Drawing.Size(35, 25)
        TextBox282.TabIndex = 378
        TextBox282.Text = "5"
        TextBox282.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox283
        '
        TextBox283.BackColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(255, Byte), Integer))
        TextBox283.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        TextBox283.Cursor = System.Windows.Forms.Cursors.Hand
        TextBox283.Font = New System.Drawing.Font("Arial Unicode MS", 10.0!, System.Drawing.FontStyle.Bold)
        TextBox283.ForeColor = System.Drawing.Color.Black
        TextBox283.Location = New System.Drawing.Point(941, 128)
        TextBox283.Name = "TextBox283"
        TextBox283.ReadOnly = True
        TextBox283.Size = New System.Drawing.Size(51, 25)
        TextBox283.TabIndex = 377
        TextBox283.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox284
        '
        TextBox284.BackColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(255, Byte), Integer))
        TextBox284.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        TextBox284.Cursor = System.Windows.Forms.Cursors.Hand
        TextBox284.Font = New System.Drawing.Font("Arial Unicode MS", 10.0!, System.Drawing.FontStyle.Bold)
        TextBox284.ForeColor = System.Drawing.Color.Black
        TextBox284.Location = New System.Drawing.Point(904, 128)
        TextBox284.Name = "TextBox284"
        TextBox284.ReadOnly = True
        TextBox284.Size = New System.Drawing.Size(35, 25)
        TextBox284.TabIndex = 376
        TextBox284.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox285
        '
        TextBox285.BackColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(255, Byte), Integer))
        TextBox285.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        TextBox285.Cursor = System.Windows.Forms.Cursors.Hand
        TextBox285.Font = New System.Drawing.Font("Arial Unicode MS", 10.0!, System.Drawing.FontStyle.Bold)
        TextBox285.ForeColor = System.Drawing.Color.Black
        TextBox285.Location = New System.Drawing.Point(2, 103)
        TextBox285.Name = "TextBox285"
        TextBox285.ReadOnly = True
        TextBox285.Size = New System.Drawing.Size(35, 25)
        TextBox285.TabIndex = 375
        TextBox285.Text = "4"
        TextBox285.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox286
        '
        TextBox286.BackColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(255, Byte), Integer))
        TextBox286.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        TextBox286.Cursor = System.Windows.Forms.Cursors.Hand
        TextBox286.Font = New System.Drawing.Font("Arial Unicode MS", 10.0!, System.Drawing.FontStyle.Bold)
        TextBox286.ForeColor = System.Drawing.Color.Black
        TextBox286.Location = New System.Drawing.Point(941, 103)
        TextBox286.Name = "TextBox286"
        TextBox286.ReadOnly = True
        TextBox286.Size = New System.Drawing.Size(51, 25)
        TextBox286.TabIndex = 374
        TextBox286.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox287
        '
        TextBox287.BackColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(255, Byte), Integer))
        TextBox287.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        TextBox287.Cursor = System.Windows.Forms.Cursors.Hand
        TextBox287.Font = New System.Drawing.Font("Arial Unicode MS", 10.0!, System.Drawing.FontStyle.Bold)
        TextBox287.ForeColor = System.Drawing.Color.Black
        TextBox287.Location = New System.Drawing.Point(904, 103)
        TextBox287.Name = "TextBox287"
        TextBox287.ReadOnly = True
        TextBox287.Size = New System.Drawing.Size(35, 25)
        TextBox287.TabIndex = 373
        TextBox287.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox288
        '
        TextBox288.BackColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(255, Byte), Integer))
        TextBox288.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        TextBox288.Cursor = System.Windows.Forms.Cursors.Hand
        TextBox288.Font = New System.Drawing.Font("Arial Unicode MS", 10.0!, System.Drawing.FontStyle.Bold)
        TextBox288.ForeColor = System.Drawing.Color.Black
        TextBox288.Location = New System.Drawing.Point(2, 78)
        TextBox288.Name = "TextBox288"
        TextBox288.ReadOnly = True
        TextBox288.Size = New System.Drawing.Size(35, 25)
        TextBox288.TabIndex = 372
        TextBox288.Text = "3"
        TextBox288.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox289
        '
        TextBox289.BackColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(255, Byte), Integer))
        TextBox289.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        TextBox289.Cursor = System.Windows.Forms.Cursors.Hand
        TextBox289.Font = New System.Drawing.Font("Arial Unicode MS", 10.0!, System.Drawing.FontStyle.Bold)
        TextBox289.ForeColor = System.Drawing.Color.Black
        TextBox289.Location = New System.Drawing.Point(941, 78)
        TextBox289.Name = "TextBox289"
        TextBox289.ReadOnly = True
        TextBox289.Size = New System.Drawing.Size(51, 25)
        TextBox289.TabIndex = 371
        TextBox289.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox290
        '
        TextBox290.BackColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(255, Byte), Integer))
        TextBox290.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        TextBox290.Cursor = System.Windows.Forms.Cursors.Hand
        TextBox290.Font = New System.Drawing.Font("Arial Unicode MS", 10.0!, System.Drawing.FontStyle.Bold)
        TextBox290.ForeColor = System.Drawing.Color.Black
        TextBox290.Location = New System.Drawing.Point(904, 78)
        TextBox290.Name = "TextBox290"
        TextBox290.ReadOnly = True
        TextBox290.Size = New System.Drawing.Size(35, 25)
        TextBox290.TabIndex = 370
        TextBox290.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox291
        '
        TextBox291.BackColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(255, Byte), Integer))
        TextBox291.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        TextBox291.Cursor = System.Windows.Forms.Cursors.Hand
        TextBox291.Font = New System.Drawing.Font("Arial Unicode MS", 10.0!, System.Drawing.FontStyle.Bold)
        TextBox291.ForeColor = System.Drawing.Color.Black
        TextBox291.Location = New System.Drawing.Point(2, 53)
        TextBox291.Name = "TextBox291"
        TextBox291.ReadOnly = True
        TextBox291.Size = New System.Drawing.Size(35, 25)
        TextBox291.TabIndex = 369
        TextBox291.Text = "2"
        TextBox291.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox292
        '
        TextBox292.BackColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(255, Byte), Integer))
        TextBox292.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        TextBox292.Cursor = System.Windows.Forms.Cursors.Hand
        TextBox292.Font = New System.Drawing.Font("Arial Unicode MS", 10.0!, System.Drawing.FontStyle.Bold)
        TextBox292.ForeColor = System.Drawing.Color.Black
        TextBox292.Location = New System.Drawing.Point(941, 53)
        TextBox292.Name = "TextBox292"
        TextBox292.ReadOnly = True
        TextBox292.Size = New System.Drawing.Size(51, 25)
        TextBox292.TabIndex = 368
        TextBox292.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox293
        '
        TextBox293.BackColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(255, Byte), Integer))
        TextBox293.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        TextBox293.Cursor = System.Windows.Forms.Cursors.Hand
        TextBox293.Font = New System.Drawing.Font("Arial Unicode MS", 10.0!, System.Drawing.FontStyle.Bold)
        TextBox293.ForeColor = System.Drawing.Color.Black
        TextBox293.Location = New System.Drawing.Point(904, 53)
        TextBox293.Name = "TextBox293"
        TextBox293.ReadOnly = True
        TextBox293.Size = New System.Drawing.Size(35, 25)
        TextBox293.TabIndex = 367
        TextBox293.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Txt1
        '
        Txt1.BackColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(255, Byte), Integer))
        Txt1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Txt1.Cursor = System.Windows.Forms.Cursors.Hand
        Txt1.Font = New System.Drawing.Font("Arial Unicode MS", 10.0!, System.Drawing.FontStyle.Bold)
        Txt1.ForeColor = System.Drawing.Color.Black
        Txt1.Location = New System.Drawing.Point(2, 28)
        Txt1.Name = "Txt1"
        Txt1.ReadOnly = True
        Txt1.Size = New System.Drawing.Size(35, 25)
        Txt1.TabIndex = 366
        Txt1.Text = "1"
        Txt1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox295
        '
        TextBox295.BackColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(255, Byte), Integer))
        TextBox295.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        TextBox295.Cursor = System.Windows.Forms.Cursors.Hand
        TextBox295.Font = New System.Drawing.Font("Arial Unicode MS", 10.0!, System.Drawing.FontStyle.Bold)
        TextBox295.ForeColor = System.Drawing.Color.Black
        TextBox295.Location = New System.Drawing.Point(939, 28)
        TextBox295.Name = "TextBox295"
        TextBox295.ReadOnly = True
        TextBox295.Size = New System.Drawing.Size(51, 25)
        TextBox295.TabIndex = 365
        TextBox295.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox296
        '
        TextBox296.BackColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(255, Byte), Integer))
        TextBox296.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        TextBox296.Cursor = System.Windows.Forms.Cursors.Hand
        TextBox296.Font = New System.Drawing.Font("Arial Unicode MS", 10.0!, System.Drawing.FontStyle.Bold)
        TextBox296.ForeColor = System.Drawing.Color.Black
        TextBox296.Location = New System.Drawing.Point(904, 28)
        TextBox296.Name = "TextBox296"
        TextBox296.ReadOnly = True
        TextBox296.Size = New System.Drawing.Size(35, 25)
        TextBox296.TabIndex = 364
        TextBox296.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Txt0
        '
        Txt0.BackColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(255, Byte), Integer))
        Txt0.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Txt0.Cursor = System.Windows.Forms.Cursors.Hand
        Txt0.Font = New System.Drawing.Font("Arial Unicode MS", 10.0!, System.Drawing.FontStyle.Bold)
        Txt0.ForeColor = System.Drawing.Color.Black
        Txt0.Location = New System.Drawing.Point(2, 3)
        Txt0.Name = "Txt0"
        Txt0.ReadOnly = True
        Txt0.Size = New System.Drawing.Size(35, 25)
        Txt0.TabIndex = 363
        Txt0.Text = "0"
        Txt0.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox298
        '
        TextBox298.BackColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(255, Byte), Integer))
        TextBox298.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        TextBox298.Cursor = System.Windows.Forms.Cursors.Hand
        TextBox298.Font = New System.Drawing.Font("Arial Unicode MS", 10.0!, System.Drawing.FontStyle.Bold)
        TextBox298.ForeColor = System.Drawing.Color.Black
        TextBox298.Location = New System.Drawing.Point(939, 3)
        TextBox298.Name = "TextBox298"
        TextBox298.ReadOnly = True
        TextBox298.Size = New System.Drawing.Size(51, 25)
        TextBox298.TabIndex = 362
        TextBox298.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox299
        '
        TextBox299.BackColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(255, Byte), Integer))
        TextBox299.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        TextBox299.Cursor = System.Windows.Forms.Cursors.Hand
        TextBox299.Font = New System.Drawing.Font("Arial Unicode MS", 10.0!, System.Drawing.FontStyle.Bold)
        TextBox299.ForeColor = System.Drawing.Color.Black
        TextBox299.Location = New System.Drawing.Point(904, 3)
        TextBox299.Name = "TextBox299"
        TextBox299.ReadOnly = True
        TextBox299.Size = New System.Drawing.Size(35, 25)
        TextBox299.TabIndex = 361
        TextBox299.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox241
        '
        TextBox241.BackColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(255, Byte), Integer))
        TextBox241.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        TextBox241.Cursor = System.Windows.Forms.Cursors.Hand
        TextBox241.Font = New System.Drawing.Font("Arial Unicode MS", 10.0!, System.Drawing.FontStyle.Bold)
        TextBox241.ForeColor = System.Drawing.Color.Black
        TextBox241.Location = New System.Drawing.Point(867, 303)
        TextBox241.Name = "TextBox241"
        TextBox241.ReadOnly = True
        TextBox241.Size = New System.Drawing.Size(35, 25)
        TextBox241.TabIndex = 360
        TextBox241.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox242
        '
        TextBox242.BackColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(255, Byte), Integer))
        TextBox242.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        TextBox242.Cursor = System.Windows.Forms.Cursors.Hand
        TextBox242.Font = New System.Drawing.Font("Arial Unicode MS", 10.0!, System.Drawing.FontStyle.Bold)
        TextBox242.ForeColor = System.Drawing.Color.Black
        TextBox242.Location = New System.Drawing.Point(830, 303)
        TextBox242.Name = "TextBox242"
        TextBox242.ReadOnly = True
        TextBox242.Size = New System.Drawing.Size(35, 25)
        TextBox242.TabIndex = 359
        TextBox242.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox243
        '
        TextBox243.BackColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(255, Byte), Integer))
        TextBox243.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        TextBox243.Cursor = System.Windows.Forms.Cursors.Hand
        TextBox243.Font = New System.Drawing.Font("Arial Unicode MS", 10.0!, System.Drawing.FontStyle.Bold)
        TextBox243.ForeColor = System.Drawing.Color.Black
        TextBox243.Location = New System.Drawing.Point(793, 303)
        TextBox243.Name = "TextBox243"
        TextBox243.ReadOnly = True
        TextBox243.Size = New System.Drawing.Size(35, 25)
        TextBox243.TabIndex = 358
        TextBox243.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox244
        '
        TextBox244.BackColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(255, Byte), Integer))
        TextBox244.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        TextBox244.Cursor = System.Windows.Forms.Cursors.Hand
        TextBox244.Font = New System.Drawing.Font("Arial Unicode MS", 10.0!, System.Drawing.FontStyle.Bold)
        TextBox244.ForeColor = System.Drawing.Color.Black
        TextBox244.Location = New System.Drawing.Point(756, 303)
        TextBox244.Name = "TextBox244"
        TextBox244.ReadOnly = True
        TextBox244.Size = New System.Drawing.Size(35, 25)
        TextBox244.TabIndex = 357
        TextBox244.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox245
        '
        TextBox245.BackColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(255, Byte), Integer))
        TextBox245.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        TextBox245.Cursor = System.Windows.Forms.Cursors.Hand
        TextBox245.Font = New System.Drawing.Font("Arial Unicode MS", 10.0!, System.Drawing.FontStyle.Bold)
        TextBox245.ForeColor = System.Drawing.Color.Black
        TextBox245.Location = New System.Drawing.Point(719, 303)
        TextBox245.Name = "TextBox245"
        TextBox245.ReadOnly = True
        TextBox245.Size = New System.Drawing.Size(35, 25)
        TextBox245.TabIndex = 356
        TextBox245.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox246
        '
        TextBox246.BackColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(255, Byte), Integer))
        TextBox246.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        TextBox246.Cursor = System.Windows.Forms.Cursors.Hand
        TextBox246.Font = New System.Drawing.Font("Arial Unicode MS", 10.0!, System.Drawing.FontStyle.Bold)
        TextBox246.ForeColor = System.Drawing.Color.Black
        TextBox246.Location = New System.Drawing.Point(682, 303)
        TextBox246.Name = "TextBox246"
        TextBox246.ReadOnly = True
        TextBox246.Size = New System.Drawing.Size(35, 25)
        TextBox246.TabIndex = 355
        TextBox246.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox247
        '
        TextBox247.BackColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(255, Byte), Integer))
        TextBox247.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        TextBox247.Cursor = System.Windows.Forms.Cursors.Hand
        TextBox247.Font = New System.Drawing.Font("Arial Unicode MS", 10.0!, System.Drawing.FontStyle.Bold)
        TextBox247.ForeColor = System.Drawing.Color.Black
        TextBox247.Location = New System.Drawing.Point(645, 303)
        TextBox247.Name = "TextBox247"
        TextBox247.ReadOnly = True
        TextBox247.Size = New System.Drawing.Size(35, 25)
        TextBox247.TabIndex = 354
        TextBox247.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox248
        '
        TextBox248.BackColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(255, Byte), Integer))
        TextBox248.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        TextBox248.Cursor = System.Windows.Forms.Cursors.Hand
        TextBox248.Font = New System.Drawing.Font("Arial Unicode MS", 10.0!, System.Drawing.FontStyle.Bold)
        TextBox248.ForeColor = System.Drawing.Color.Black
        TextBox248.Location = New System.Drawing.Point(489, 303)
        TextBox248.Name = "TextBox248"
        TextBox248.ReadOnly = True
        TextBox248.Size = New System.Drawing.Size(51, 25)
        TextBox248.TabIndex = 353
        TextBox248.Text = "ளெள"
        TextBox248.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox249
        '
        TextBox249.BackColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(255, Byte), Integer))
        TextBox249.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        TextBox249.Cursor = System.Windows.Forms.Cursors.Hand
        TextBox249.Font = New System.Drawing.Font("Arial Unicode MS", 10.0!, System.Drawing.FontStyle.Bold)
        TextBox249.ForeColor = System.Drawing.Color.Black
        TextBox249.Location = New System.Drawing.Point(438, 303)
        TextBox249.Name = "TextBox249"
        TextBox249.ReadOnly = True
        TextBox249.Size = New System.Drawing.Size(51, 25)
        TextBox249.TabIndex = 352
        TextBox249.Text = "ளோ"
        TextBox249.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox250
        '
        TextBox250.BackColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(255, Byte), Integer))
        TextBox250.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        TextBox250.Cursor = System.Windows.Forms.Cursors.Hand
        TextBox250.Font = New System.Drawing.Font("Arial Unicode MS", 10.0!, System.Drawing.FontStyle.Bold)
        TextBox250.ForeColor = System.Drawing.Color.Black
        TextBox250.Location = New System.Drawing.Point(387, 303)
        TextBox250.Name = "TextBox250"
        TextBox250.ReadOnly = True
        TextBox250.Size = New System.Drawing.Size(51, 25)
        TextBox250.TabIndex = 351
        TextBox250.Text = "ளொ"
        TextBox250.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox251
        '
        TextBox251.BackColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(255, Byte), Integer))
        TextBox251.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        TextBox251.Cursor = System.Windows.Forms.Cursors.Hand
        TextBox251.Font = New System.Drawing.Font("Arial Unicode MS", 10.0!, System.Drawing.FontStyle.Bold)
        TextBox251.ForeColor = System.Drawing.Color.Black
        TextBox251.Location = New System.Drawing.Point(352, 303)
        TextBox251.Name = "TextBox251"
        TextBox251.ReadOnly = True
        TextBox251.Size = New System.Drawing.Size(35, 25)
        TextBox251.TabIndex = 350
        TextBox251.Text = "ளை"
        TextBox251.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox252
        '
        TextBox252.BackColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(255, Byte), Integer))
        TextBox252.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        TextBox252.Cursor = System.Windows.Forms.Cursors.Hand
        TextBox252.Font = New System.Drawing.Font("Arial Unicode MS", 10.0!, System.Drawing.FontStyle.Bold)
        TextBox252.ForeColor = System.Drawing.Color.Black
        TextBox252.Location = New System.Drawing.Point(317, 303)
        TextBox252.Name = "TextBox252"
        TextBox252.ReadOnly = True
        TextBox252.Size = New System.Drawing.Size(35, 25)
        TextBox252.TabIndex = 349
        TextBox252.Text = "ளே"
        TextBox252.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox253
        '
        TextBox253.BackColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(255, Byte), Integer))
        TextBox253.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        TextBox253.Cursor = System.Windows.Forms.Cursors.Hand
        TextBox253.Font = New System.Drawing.Font("Arial Unicode MS", 10.0!, System.Drawing.FontStyle.Bold)
        TextBox253.ForeColor = System.Drawing.Color.Black
        TextBox253.Location = New System.Drawing.Point(282, 303)
        TextBox253.Name = "TextBox253"
        TextBox253.ReadOnly = True
        TextBox253.Size = New System.Drawing.Size(35, 25)
        TextBox253.TabIndex = 348
        TextBox253.Text = "ளெ"
        TextBox253.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox254
        '
        TextBox254.BackColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(255, Byte), Integer))
        TextBox254.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        TextBox254.Cursor = System.Windows.Forms.Cursors.Hand
        TextBox254.Font = New System.Drawing.Font("Arial Unicode MS", 10.0!, System.Drawing.FontStyle.Bold)
        TextBox254.ForeColor = System.Drawing.Color.Black
        TextBox254.Location = New System.Drawing.Point(247, 303)
        TextBox254.Name = "TextBox254"
        TextBox254.ReadOnly = True
        TextBox254.Size = New System.Drawing.Size(35, 25)
        TextBox254.TabIndex = 347
        TextBox254.Text = "ளூ"
        TextBox254.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox255
        '
        TextBox255.BackColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(255, Byte), Integer))
        TextBox255.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        TextBox255.Cursor = System.Windows.Forms.Cursors.Hand
        TextBox255.Font = New System.Drawing.Font("Arial Unicode MS", 10.0!, System.Drawing.FontStyle.Bold)
        TextBox255.ForeColor = System.Drawing.Color.Black
        TextBox255.Location = New System.Drawing.Point(212, 303)
        TextBox255.Name = "TextBox255"
        TextBox255.ReadOnly = True
        TextBox255.Size = New System.Drawing.Size(35, 25)
        TextBox255.TabIndex = 346
        TextBox255.Text = "ளு"
        TextBox255.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox256
        '
        TextBox256.BackColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(255, Byte), Integer))
        TextBox256.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        TextBox256.Cursor = System.Windows.Forms.Cursors.Hand
        TextBox256.Font = New System.Drawing.Font("Arial Unicode MS", 10.0!, System.Drawing.FontStyle.Bold)
        TextBox256.ForeColor = System.Drawing.Color.Black
        TextBox256.Location = New System.Drawing.Point(177, 303)
        TextBox256.Name = "TextBox256"
        TextBox256.ReadOnly = True
        TextBox256.Size = New System.Drawing.Size(35, 25)
        TextBox256.TabIndex = 345
        TextBox256.Text = "ளீ"
        TextBox256.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox257
        '
        TextBox257.BackColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(255, Byte), Integer))
        TextBox257.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        TextBox257.Cursor = System.Windows.Forms.Cursors.Hand
        TextBox257.Font = New System.Drawing.Font("Arial Unicode MS", 10.0!, System.Drawing.FontStyle.Bold)
        TextBox257.ForeColor = System.Drawing.Color.Black
        TextBox257.Location = New System.Drawing.Point(142, 303)
        TextBox257.Name = "TextBox257"
        TextBox257.ReadOnly = True
        TextBox257.Size = New System.Drawing.Size(35, 25)
        TextBox257.TabIndex = 344
        TextBox257.Text = "ளி"
        TextBox257.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox258
        '
        TextBox258.BackColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(255, Byte), Integer))
        TextBox258.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        TextBox258.Cursor = System.Windows.Forms.Cursors.Hand
        TextBox258.Font = New System.Drawing.Font("Arial Unicode MS", 10.0!, System.Drawing.FontStyle.Bold)
        TextBox258.ForeColor = System.Drawing.Color.Black
        TextBox258.Location = New System.Drawing.Point(107, 303)
        TextBox258.Name = "TextBox258"
        TextBox258.ReadOnly = True
        TextBox258.Size = New System.Drawing.Size(35, 25)
        TextBox258.TabIndex = 343
        TextBox258.Text = "ளா"
        TextBox258.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox259
        '
        TextBox259.BackColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(255, Byte), Integer))
        TextBox259.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        TextBox259.Cursor = System.Windows.Forms.Cursors.Hand
        TextBox259.Font = New System.Drawing.Font("Arial Unicode MS", 10.0!, System.Drawing.FontStyle.Bold)
        TextBox259.ForeColor = System.Drawing.Color.Black
        TextBox259.Location = New System.Drawing.Point(72, 303)
        TextBox259.Name = "TextBox259"
        TextBox259.ReadOnly = True
        TextBox259.Size = New System.Drawing.Size(35, 25)
        TextBox259.TabIndex = 342
        TextBox259.Text = "ள"
        TextBox259.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox260
        '
        TextBox260.BackColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(255, Byte), Integer))
        TextBox260.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        TextBox260.Cursor = System.Windows.Forms.Cursors.Hand
        TextBox260.Font = New System.Drawing.Font("Arial Unicode MS", 10.0!, System.Drawing.FontStyle.Bold)
        TextBox260.ForeColor = System.Drawing.Color.Black
        TextBox260.Location = New System.Drawing.Point(37, 303)
        TextBox260.Name = "TextBox260"
        TextBox260.ReadOnly = True
        TextBox260.Size = New System.Drawing.Size(35, 25)
        TextBox260.TabIndex = 341
        TextBox260.Text = "ள்"
        TextBox260.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox121
        '
        TextBox121.BackColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(255, Byte), Integer))
        TextBox121.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        TextBox121.Cursor = System.Windows.Forms.Cursors.Hand
        TextBox121.Font = New System.Drawing.Font("Arial Unicode MS", 10.0!, System.Drawing.FontStyle.Bold)
        TextBox121.ForeColor = System.Drawing.Color.Black
        TextBox121.Location = New System.Drawing.Point(867, 278)
        TextBox121.Name = "TextBox121"
        TextBox121.ReadOnly = True
        TextBox121.Size = New System.Drawing.Size(35, 25)
        TextBox121.TabIndex = 340
        TextBox121.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox122
        '
        TextBox122.BackColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(255, Byte), Integer))
        TextBox122.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        TextBox122.Cursor = System.Windows.Forms.Cursors.Hand
        TextBox122.Font = New System.Drawing.Font("Arial Unicode MS", 10.0!, System.Drawing.FontStyle.Bold)
        TextBox122.ForeColor = System.Drawing.Color.Black
        TextBox122.Location = New System.Drawing.Point(830, 278)
        TextBox122.Name = "TextBox122"
        TextBox122.ReadOnly = True
        TextBox122.Size = New System.Drawing.Size(35, 25)
        TextBox122.TabIndex = 339
        TextBox122.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Button1
        '
        Button1.Font = New System.Drawing.Font("Arial Unicode MS", 9.0!, System.Drawing.FontStyle.Bold)
        Button1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Button1.Image = My.Resources.Resources.GodLostFocusButtonNew
        Button1.Location = New System.Drawing.Point(469, 3)
        Button1.Name = "Button1"
        Button1.Size = New System.Drawing.Size(70, 29)
        Button1.TabIndex = 106
        Button1.Text = "வெளியே"
        Button1.UseVisualStyleBackColor = False
        '
        'TextBox123
        '
        TextBox123.BackColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(255, Byte), Integer))
        TextBox123.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        TextBox123.Cursor = System.Windows.Forms.Cursors.Hand
        TextBox123.Font = New System.Drawing.Font("Arial Unicode MS", 10.0!, System.Drawing.FontStyle.Bold)
        TextBox123.ForeColor = System.Drawing.Color.Black
        TextBox123.Location = New System.Drawing.Point(793, 278)
        TextBox123.Name = "TextBox123"
        TextBox123.ReadOnly = True
        TextBox123.Size = New System.Drawing.Size(35, 25)
        TextBox123.TabIndex = 338
        TextBox123.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox124
        '
        TextBox124.BackColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(255, Byte), Integer))
        TextBox124.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        TextBox124.Cursor = System.Windows.Forms.Cursors.Hand
        TextBox124.Font = New System.Drawing.Font("Arial Unicode MS", 10.0!, System.Drawing.FontStyle.Bold)
        TextBox124.ForeColor = System.Drawing.Color.Black
        TextBox124.Location = New System.Drawing.Point(756, 278)
        TextBox124.Name = "TextBox124"
        TextBox124.ReadOnly = True
        TextBox124.Size = New System.Drawing.Size(35, 25)
        TextBox124.TabIndex = 337
        TextBox124.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox125
        '
        TextBox125.BackColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(255, Byte), Integer))
        TextBox125.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        TextBox125.Cursor = System.Windows.Forms.Cursors.Hand
        TextBox125.Font = New System.Drawing.Font("Arial Unicode MS", 10.0!, System.Drawing.FontStyle.Bold)
        TextBox125.ForeColor = System.Drawing.Color.Black
        TextBox125.Location = New System.Drawing.Point(719, 278)
        TextBox125.Name = "TextBox125"
        TextBox125.ReadOnly = True
        TextBox125.Size = New System.Drawing.Size(35, 25)
        TextBox125.TabIndex = 336
        TextBox125.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox126
        '
        TextBox126.BackColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(255, Byte), Integer))
        TextBox126.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        TextBox126.Cursor = System.Windows.Forms.Cursors.Hand
        TextBox126.Font = New System.Drawing.Font("Arial Unicode MS", 10.0!, System.Drawing.FontStyle.Bold)
        TextBox126.ForeColor = System.Drawing.Color.Black
        TextBox126.Location = New System.Drawing.Point(682, 278)
        TextBox126.Name = "TextBox126"
        TextBox126.ReadOnly = True
        TextBox126.Size = New System.Drawing.Size(35, 25)
        TextBox126.TabIndex = 335
        TextBox126.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox127
        '
        TextBox127.BackColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(255, Byte), Integer))
        TextBox127.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        TextBox127.Cursor = System.Windows.Forms.Cursors.Hand
        TextBox127.Font = New System.Drawing.Font("Arial Unicode MS", 10.0!, System.Drawing.FontStyle.Bold)
        TextBox127.ForeColor = System.Drawing.Color.Black
        TextBox127.Location = New System.Drawing.Point(645, 278)
        TextBox127.Name = "TextBox127"
        TextBox127.ReadOnly = True
        TextBox127.Size = New System.Drawing.Size(35, 25)
        TextBox127.TabIndex = 334
        TextBox127.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox128
        '
        TextBox128.BackColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(255, Byte), Integer))
        TextBox128.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        TextBox128.Cursor = System.Windows.Forms.Cursors.Hand
        TextBox128.Font = New System.Drawing.Font("Arial Unicode MS", 10.0!, System.Drawing.FontStyle.Bold)
        TextBox128.ForeColor = System.Drawing.Color.Black
        TextBox128.Location = New System.Drawing.Point(489, 278)
        TextBox128.Name = "TextBox128"
        TextBox128.ReadOnly = True
        TextBox128.Size = New System.Drawing.Size(51, 25)
        TextBox128.TabIndex = 333
        TextBox128.Text = "ழெள"
        TextBox128.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox129
        '
        TextBox129.BackColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(255, Byte), Integer))
        TextBox129.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        TextBox129.Cursor = System.Windows.Forms.Cursors.Hand
        TextBox129.Font = New System.Drawing.Font("Arial Unicode MS", 10.0!, System.Drawing.FontStyle.Bold)
        TextBox129.ForeColor = System.Drawing.Color.Black
        TextBox129.Location = New System.Drawing.Point(438, 278)
        TextBox129.Name = "TextBox129"
        TextBox129.ReadOnly = True
        TextBox129.Size = New System.Drawing.Size(51, 25)
        TextBox129.TabIndex = 332
        TextBox129.Text = "ழோ"
        TextBox129.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox130
        '
        TextBox130.BackColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(255, Byte), Integer))
        TextBox130.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        TextBox130.Cursor = System.Windows.Forms.Cursors.Hand
        TextBox130.Font = New System.Drawing.Font("Arial Unicode MS", 10.0!, System.Drawing.FontStyle.Bold)
        TextBox130.ForeColor = System.Drawing.Color.Black
        TextBox130.Location = New System.Drawing.Point(387, 278)
        TextBox130.Name = "TextBox130"
        TextBox130.ReadOnly = True
        TextBox130.Size = New System.Drawing.Size(51, 25)
        TextBox130.TabIndex = 331
        TextBox130.Text = "ழொ"
        TextBox130.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox131
        '
        TextBox131.BackColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(255, Byte), Integer))
        TextBox131.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        TextBox131.Cursor = System.Windows.Forms.Cursors.Hand
        TextBox131.Font = New System.Drawing.Font("Arial Unicode MS", 10.0!, System.Drawing.FontStyle.Bold)
        TextBox131.ForeColor = System.Drawing.Color.Black
        TextBox131.Location = New System.Drawing.Point(352, 278)
        TextBox131.Name = "TextBox131"
        TextBox131.ReadOnly = True
        TextBox131.Size = New System.Drawing.Size(35, 25)
        TextBox131.TabIndex = 330
        TextBox131.Text = "ழை"
        TextBox131.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox132
        '
        TextBox132.BackColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(255, Byte), Integer))
        TextBox132.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        TextBox132.Cursor = System.Windows.Forms.Cursors.Hand
        TextBox132.Font = New System.Drawing.Font("Arial Unicode MS", 10.0!, System.Drawing.FontStyle.Bold)
        TextBox132.ForeColor = System.Drawing.Color.Black
        TextBox132.Location = New System.Drawing.Point(317, 278)
        TextBox132.Name = "TextBox132"
        TextBox132.ReadOnly = True
        TextBox132.Size = New System.Drawing.Size(35, 25)
        TextBox132.TabIndex = 329
        TextBox132.Text = "ழே"
        TextBox132.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox133
        '
        TextBox133.BackColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(255, Byte), Integer))
        TextBox133.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        TextBox133.Cursor = System.Windows.Forms.Cursors.Hand
        TextBox133.Font = New System.Drawing.Font("Arial Unicode MS", 10.0!, System.Drawing.FontStyle.Bold)
        TextBox133.ForeColor = System.Drawing.Color.Black
        TextBox133.Location = New System.Drawing.Point(282, 278)
        TextBox133.Name = "TextBox133"
        TextBox133.ReadOnly = True
        TextBox133.Size = New System.Drawing.Size(35, 25)
        TextBox133.TabIndex = 328
        TextBox133.Text = "ழெ"
        TextBox133.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox134
        '
        TextBox134.BackColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(255, Byte), Integer))
        TextBox134.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        TextBox134.Cursor = System.Windows.Forms.Cursors.Hand
        TextBox134.Font = New System.Drawing.Font("Arial Unicode MS", 10.0!, System.Drawing.FontStyle.Bold)
        TextBox134.ForeColor = System.Drawing.Color.Black
        TextBox134.Location = New System.Drawing.Point(247, 278)
        TextBox134.Name = "TextBox134"
        TextBox134.ReadOnly = True
        TextBox134.Size = New System.Drawing.Size(35, 25)
        TextBox134.TabIndex = 327
        TextBox134.Text = "ழூ"
        TextBox134.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox135
        '
        TextBox135.BackColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(255, Byte), Integer))
        TextBox135.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        TextBox135.Cursor = System.Windows.Forms.Cursors.Hand
        TextBox135.Font = New System.Drawing.Font("Arial Unicode MS", 10.0!, System.Drawing.FontStyle.Bold)
        TextBox135.ForeColor = System.Drawing.Color.Black
        TextBox135.Location = New System.Drawing.Point(212, 278)
        TextBox135.Name = "TextBox135"
        TextBox135.ReadOnly = True
        TextBox135.Size = New System.Drawing.Size(35, 25)
        TextBox135.TabIndex = 326
        TextBox135.Text = "ழு"
        TextBox135.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox136
        '
        TextBox136.BackColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(255, Byte), Integer))
        TextBox136.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        TextBox136.Cursor = System.Windows.Forms.Cursors.Hand
        TextBox136.Font = New System.Drawing.Font("Arial Unicode MS", 10.0!, System.Drawing.FontStyle.Bold)
        TextBox136.ForeColor = System.Drawing.Color.Black
        TextBox136.Location = New System.Drawing.Point(177, 278)
        TextBox136.Name = "TextBox136"
        TextBox136.ReadOnly = True
        TextBox136.Size = New System.Drawing.Size(35, 25)
        TextBox136.TabIndex = 325
        TextBox136.Text = "ழீ"
        TextBox136.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox137
        '
        TextBox137.BackColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(255, Byte), Integer))
        TextBox137.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        TextBox137.Cursor = System.Windows.Forms.Cursors.Hand
        TextBox137.Font = New System.Drawing.Font("Arial Unicode MS", 10.0!, System.Drawing.FontStyle.Bold)
        TextBox137.ForeColor = System.Drawing.Color.Black
        TextBox137.Location = New System.Drawing.Point(142, 278)
        TextBox137.Name = "TextBox137"
        TextBox137.ReadOnly = True
        TextBox137.Size = New System.Drawing.Size(35, 25)
        TextBox137.TabIndex = 324
        TextBox137.Text = "ழி"
        TextBox137.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox138
        '
        TextBox138.BackColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(255, Byte), Integer))
        TextBox138.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        TextBox138.Cursor = System.Windows.Forms.Cursors.Hand
        TextBox138.Font = New System.Drawing.Font("Arial Unicode MS", 10.0!, System.Drawing.FontStyle.Bold)
        TextBox138.ForeColor = System.Drawing.Color.Black
        TextBox138.Location = New System.Drawing.Point(107, 278)
        TextBox138.Name = "TextBox138"
        TextBox138.ReadOnly = True
        TextBox138.Size = New System.Drawing.Size(35, 25)
        TextBox138.TabIndex = 323
        TextBox138.Text = "ழா"
        TextBox138.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox139
        '
        TextBox139.BackColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(255, Byte), Integer))
        TextBox139.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        TextBox139.Cursor = System.Windows.Forms.Cursors.Hand
        TextBox139.Font = New System.Drawing.Font("Arial Unicode MS", 10.0!, System.Drawing.FontStyle.Bold)
        TextBox139.ForeColor = System.Drawing.Color.Black
        TextBox139.Location = New System.Drawing.Point(72, 278)
        TextBox139.Name = "TextBox139"
        TextBox139.ReadOnly = True
        TextBox139.Size = New System.Drawing.Size(35, 25)
        TextBox139.TabIndex = 322
        TextBox139.Text = "ழ"
        TextBox139.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox140
        '
        TextBox140.BackColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(255, Byte), Integer))
        TextBox140.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        TextBox140.Cursor = System.Windows.Forms.Cursors.Hand
        TextBox140.Font = New System.Drawing.Font("Arial Unicode MS", 10.0!, System.Drawing.FontStyle.Bold)
        TextBox140.ForeColor = System.Drawing.Color.Black
        TextBox140.Location = New System.Drawing.Point(37, 278)
        TextBox140.Name = "TextBox140"
        TextBox140.ReadOnly = True
        TextBox140.Size = New System.Drawing.Size(35, 25)
        TextBox140.TabIndex = 321
        TextBox140.Text = "ழ்"
        TextBox140.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox141
        '
        TextBox141.BackColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(255, Byte), Integer))
        TextBox141.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        TextBox141.Cursor = System.Windows.Forms.Cursors.Hand
        TextBox141.Font = New System.Drawing.Font("Arial Unicode MS", 10.0!, System.Drawing.FontStyle.Bold)
        TextBox141.ForeColor = System.Drawing.Color.Black
        TextBox141.Location = New System.Drawing.Point(867, 253)
        TextBox141.Name = "TextBox141"
        TextBox141.ReadOnly = True
        TextBox141.Size = New System.Drawing.Size(35, 25)
        TextBox141.TabIndex = 320
        TextBox141.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox142
        '
        TextBox142.BackColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(255, Byte), Integer))
        TextBox142.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        TextBox142.Cursor = System.Windows.Forms.Cursors.Hand
        TextBox142.Font = New System.Drawing.Font("Arial Unicode MS", 10.0!, System.Drawing.FontStyle.Bold)
        TextBox142.ForeColor = System.Drawing.Color.Black
        TextBox142.Location = New System.Drawing.Point(830, 253)
        TextBox142.Name = "TextBox142"
        TextBox142.ReadOnly = True
        TextBox142.Size = New System.Drawing.Size(35, 25)
        TextBox142.TabIndex = 319
        TextBox142.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox143
        '
        TextBox143.BackColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(255, Byte), Integer))
        TextBox143.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        TextBox143.Cursor = System.Windows.Forms.Cursors.Hand
        TextBox143.Font = New System.Drawing.Font("Arial Unicode MS", 10.0!, System.Drawing.FontStyle.Bold)
        TextBox143.ForeColor = System.Drawing.Color.Black
        TextBox143.Location = New System.Drawing.Point(793, 253)
        TextBox143.Name = "TextBox143"
        TextBox143.ReadOnly = True
        TextBox143.Size = New System.Drawing.Size(35, 25)
        TextBox143.TabIndex = 318
        TextBox143.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox144
        '
        TextBox144.BackColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(255, Byte), Integer))
        TextBox144.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        TextBox144.Cursor = System.Windows.Forms.Cursors.Hand
        TextBox144.Font = New System.Drawing.Font("Arial Unicode MS", 10.0!, System.Drawing.FontStyle.Bold)
        TextBox144.ForeColor = System.Drawing.Color.Black
        TextBox144.Location = New System.Drawing.Point(756, 253)
        TextBox144.Name = "TextBox144"
        TextBox144.ReadOnly = True
        TextBox144.Size = New System.Drawing.Size(35, 25)
        TextBox144.TabIndex = 317
        TextBox144.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox145
        '
        TextBox145.BackColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(255, Byte), Integer))
        TextBox145.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        TextBox145.Cursor = System.Windows.Forms.Cursors.Hand
        TextBox145.Font = New System.Drawing.Font("Arial Unicode MS", 10.0!, System.Drawing.FontStyle.Bold)
        TextBox145.ForeColor = System.Drawing.Color.Black
        TextBox145.Location = New System.Drawing.Point(719, 253)
        TextBox145.Name = "TextBox145"
        TextBox145.ReadOnly = True
        TextBox145.Size = New System.Drawing.Size(35, 25)
        TextBox145.TabIndex = 316
        TextBox145.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox146
        '
        TextBox146.BackColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(255, Byte), Integer))
        TextBox146.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        TextBox146.Cursor = System.Windows.Forms.Cursors.Hand
        TextBox146.Font = New System.Drawing.Font("Arial Unicode MS", 10.0!, System.Drawing.FontStyle.Bold)
        TextBox146.ForeColor = System.Drawing.Color.Black
        TextBox146.Location = New System.Drawing.Point(682, 253)
        TextBox146.Name = "TextBox146"
        TextBox146.ReadOnly = True
        TextBox146.Size = New System.Drawing.Size(35, 25)
        TextBox146.TabIndex = 315
        TextBox146.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox147
        '
        TextBox147.BackColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(255, Byte), Integer))
        TextBox147.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        TextBox147.Cursor = System.Windows.Forms.Cursors.Hand
        TextBox147.Font = New System.Drawing.Font("Arial Unicode MS", 10.0!, System.Drawing.FontStyle.Bold)
        TextBox147.ForeColor = System.Drawing.Color.Black
        TextBox147.Location = New System.Drawing.Point(645, 253)
        TextBox147.Name = "TextBox147"
        TextBox147.ReadOnly = True
        TextBox147.Size = New System.Drawing.Size(35, 25)
        TextBox147.TabIndex = 314
        TextBox147.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox148
        '
        TextBox148.BackColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(255, Byte), Integer))
    End Sub
End Class
