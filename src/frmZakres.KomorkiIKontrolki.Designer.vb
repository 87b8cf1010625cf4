Partial Class frmZakres
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart4()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmZakres))
        '
        'lbl81
        '
        Me.lbl81.Location = New System.Drawing.Point(204, 378)
        Me.lbl81.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.lbl81.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.lbl81.Name = "lbl81"
        Me.lbl81.Size = New System.Drawing.Size(40, 25)
        Me.lbl81.TabIndex = 64
        Me.lbl81.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lbl69
        '
        Me.lbl69.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl69.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lbl69.Location = New System.Drawing.Point(204, 352)
        Me.lbl69.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.lbl69.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.lbl69.Name = "lbl69"
        Me.lbl69.Size = New System.Drawing.Size(40, 25)
        Me.lbl69.TabIndex = 63
        Me.lbl69.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lbl58
        '
        Me.lbl58.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl58.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl58.Location = New System.Drawing.Point(204, 326)
        Me.lbl58.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.lbl58.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.lbl58.Name = "lbl58"
        Me.lbl58.Size = New System.Drawing.Size(40, 25)
        Me.lbl58.TabIndex = 62
        Me.lbl58.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lbl48
        '
        Me.lbl48.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl48.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl48.Location = New System.Drawing.Point(204, 300)
        Me.lbl48.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.lbl48.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.lbl48.Name = "lbl48"
        Me.lbl48.Size = New System.Drawing.Size(40, 25)
        Me.lbl48.TabIndex = 61
        Me.lbl48.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lbl39
        '
        Me.lbl39.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl39.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lbl39.Location = New System.Drawing.Point(204, 274)
        Me.lbl39.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.lbl39.Name = "lbl39"
        Me.lbl39.Size = New System.Drawing.Size(40, 25)
        Me.lbl39.TabIndex = 60
        Me.lbl39.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lbl31
        '
        Me.lbl31.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl31.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lbl31.Location = New System.Drawing.Point(204, 248)
        Me.lbl31.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.lbl31.Name = "lbl31"
        Me.lbl31.Size = New System.Drawing.Size(40, 25)
        Me.lbl31.TabIndex = 59
        Me.lbl31.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lbl24
        '
        Me.lbl24.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl24.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lbl24.Location = New System.Drawing.Point(204, 222)
        Me.lbl24.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.lbl24.Name = "lbl24"
        Me.lbl24.Size = New System.Drawing.Size(40, 25)
        Me.lbl24.TabIndex = 58
        Me.lbl24.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lbl18
        '
        Me.lbl18.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl18.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl18.Location = New System.Drawing.Point(204, 196)
        Me.lbl18.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.lbl18.Name = "lbl18"
        Me.lbl18.Size = New System.Drawing.Size(40, 25)
        Me.lbl18.TabIndex = 57
        Me.lbl18.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lbl13
        '
        Me.lbl13.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl13.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lbl13.Location = New System.Drawing.Point(204, 170)
        Me.lbl13.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.lbl13.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.lbl13.Name = "lbl13"
        Me.lbl13.Size = New System.Drawing.Size(40, 25)
        Me.lbl13.TabIndex = 56
        Me.lbl13.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lbl9
        '
        Me.lbl9.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl9.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl9.Location = New System.Drawing.Point(204, 144)
        Me.lbl9.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.lbl9.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.lbl9.Name = "lbl9"
        Me.lbl9.Size = New System.Drawing.Size(40, 25)
        Me.lbl9.TabIndex = 55
        Me.lbl9.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lbl107
        '
        Me.lbl107.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl107.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lbl107.Location = New System.Drawing.Point(163, 430)
        Me.lbl107.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.lbl107.Name = "lbl107"
        Me.lbl107.Size = New System.Drawing.Size(40, 25)
        Me.lbl107.TabIndex = 54
        Me.lbl107.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lbl93
        '
        Me.lbl93.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl93.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl93.Location = New System.Drawing.Point(163, 404)
        Me.lbl93.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.lbl93.Name = "lbl93"
        Me.lbl93.Size = New System.Drawing.Size(40, 25)
        Me.lbl93.TabIndex = 53
        Me.lbl93.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lbl80
        '
        Me.lbl80.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl80.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lbl80.Location = New System.Drawing.Point(163, 378)
        Me.lbl80.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.lbl80.Name = "lbl80"
        Me.lbl80.Size = New System.Drawing.Size(40, 25)
        Me.lbl80.TabIndex = 52
        Me.lbl80.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lbl68
        '
        Me.lbl68.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl68.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lbl68.Location = New System.Drawing.Point(163, 352)
        Me.lbl68.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.lbl68.Name = "lbl68"
        Me.lbl68.Size = New System.Drawing.Size(40, 25)
        Me.lbl68.TabIndex = 51
        Me.lbl68.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lbl57
        '
        Me.lbl57.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl57.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl57.Location = New System.Drawing.Point(163, 326)
        Me.lbl57.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.lbl57.Name = "lbl57"
        Me.lbl57.Size = New System.Drawing.Size(40, 25)
        Me.lbl57.TabIndex = 50
        Me.lbl57.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lbl47
        '
        Me.lbl47.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl47.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl47.Location = New System.Drawing.Point(163, 300)
        Me.lbl47.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.lbl47.Name = "lbl47"
        Me.lbl47.Size = New System.Drawing.Size(40, 25)
        Me.lbl47.TabIndex = 49
        Me.lbl47.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lbl38
        '
        Me.lbl38.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl38.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lbl38.Location = New System.Drawing.Point(163, 274)
        Me.lbl38.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.lbl38.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.lbl38.Name = "lbl38"
        Me.lbl38.Size = New System.Drawing.Size(40, 25)
        Me.lbl38.TabIndex = 48
        Me.lbl38.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lbl30
        '
        Me.lbl30.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl30.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lbl30.Location = New System.Drawing.Point(163, 248)
        Me.lbl30.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.lbl30.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.lbl30.Name = "lbl30"
        Me.lbl30.Size = New System.Drawing.Size(40, 25)
        Me.lbl30.TabIndex = 47
        Me.lbl30.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lbl23
        '
        Me.lbl23.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl23.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lbl23.Location = New System.Drawing.Point(163, 222)
        Me.lbl23.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.lbl23.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.lbl23.Name = "lbl23"
        Me.lbl23.Size = New System.Drawing.Size(40, 25)
        Me.lbl23.TabIndex = 46
        Me.lbl23.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lbl17
        '
        Me.lbl17.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl17.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl17.Location = New System.Drawing.Point(163, 196)
        Me.lbl17.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.lbl17.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.lbl17.Name = "lbl17"
        Me.lbl17.Size = New System.Drawing.Size(40, 25)
        Me.lbl17.TabIndex = 45
        Me.lbl17.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lbl12
        '
        Me.lbl12.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl12.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lbl12.Location = New System.Drawing.Point(163, 170)
        Me.lbl12.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.lbl12.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.lbl12.Name = "lbl12"
        Me.lbl12.Size = New System.Drawing.Size(40, 25)
        Me.lbl12.TabIndex = 44
        Me.lbl12.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lbl8
        '
        Me.lbl8.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl8.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl8.Location = New System.Drawing.Point(163, 144)
        Me.lbl8.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.lbl8.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.lbl8.Name = "lbl8"
        Me.lbl8.Size = New System.Drawing.Size(40, 25)
        Me.lbl8.TabIndex = 43
        Me.lbl8.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lbl5
        '
        Me.lbl5.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl5.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lbl5.Location = New System.Drawing.Point(163, 118)
        Me.lbl5.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.lbl5.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.lbl5.Name = "lbl5"
        Me.lbl5.Size = New System.Drawing.Size(40, 25)
        Me.lbl5.TabIndex = 42
        Me.lbl5.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lbl106
        '
        Me.lbl106.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl106.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lbl106.Location = New System.Drawing.Point(122, 430)
        Me.lbl106.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.lbl106.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.lbl106.Name = "lbl106"
        Me.lbl106.Size = New System.Drawing.Size(40, 25)
        Me.lbl106.TabIndex = 41
        Me.lbl106.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lbl92
        '
        Me.lbl92.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl92.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl92.Location = New System.Drawing.Point(122, 404)
        Me.lbl92.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.lbl92.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.lbl92.Name = "lbl92"
        Me.lbl92.Size = New System.Drawing.Size(40, 25)
        Me.lbl92.TabIndex = 40
        Me.lbl92.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lbl79
        '
        Me.lbl79.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl79.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lbl79.Location = New System.Drawing.Point(122, 378)
        Me.lbl79.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.lbl79.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.lbl79.Name = "lbl79"
        Me.lbl79.Size = New System.Drawing.Size(40, 25)
        Me.lbl79.TabIndex = 39
        Me.lbl79.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lbl67
        '
        Me.lbl67.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl67.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lbl67.Location = New System.Drawing.Point(122, 352)
        Me.lbl67.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.lbl67.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.lbl67.Name = "lbl67"
        Me.lbl67.Size = New System.Drawing.Size(40, 25)
        Me.lbl67.TabIndex = 38
        Me.lbl67.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lbl56
        '
        Me.lbl56.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl56.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl56.Location = New System.Drawing.Point(122, 326)
        Me.lbl56.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.lbl56.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.lbl56.Name = "lbl56"
        Me.lbl56.Size = New System.Drawing.Size(40, 25)
        Me.lbl56.TabIndex = 37
        Me.lbl56.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lbl46
        '
        Me.lbl46.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl46.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl46.Location = New System.Drawing.Point(122, 300)
        Me.lbl46.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.lbl46.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.lbl46.Name = "lbl46"
        Me.lbl46.Size = New System.Drawing.Size(40, 25)
        Me.lbl46.TabIndex = 36
        Me.lbl46.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lbl37
        '
        Me.lbl37.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl37.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lbl37.Location = New System.Drawing.Point(122, 274)
        Me.lbl37.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.lbl37.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.lbl37.Name = "lbl37"
        Me.lbl37.Size = New System.Drawing.Size(40, 25)
        Me.lbl37.TabIndex = 35
        Me.lbl37.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lbl29
        '
        Me.lbl29.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl29.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lbl29.Location = New System.Drawing.Point(122, 248)
        Me.lbl29.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.lbl29.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.lbl29.Name = "lbl29"
        Me.lbl29.Size = New System.Drawing.Size(40, 25)
        Me.lbl29.TabIndex = 34
        Me.lbl29.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lbl22
        '
        Me.lbl22.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl22.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lbl22.Location = New System.Drawing.Point(122, 222)
        Me.lbl22.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.lbl22.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.lbl22.Name = "lbl22"
        Me.lbl22.Size = New System.Drawing.Size(40, 25)
        Me.lbl22.TabIndex = 33
        Me.lbl22.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lbl16
        '
        Me.lbl16.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl16.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl16.Location = New System.Drawing.Point(122, 196)
        Me.lbl16.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.lbl16.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.lbl16.Name = "lbl16"
        Me.lbl16.Size = New System.Drawing.Size(40, 25)
        Me.lbl16.TabIndex = 32
        Me.lbl16.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lbl11
        '
        Me.lbl11.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl11.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lbl11.Location = New System.Drawing.Point(122, 170)
        Me.lbl11.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.lbl11.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.lbl11.Name = "lbl11"
        Me.lbl11.Size = New System.Drawing.Size(40, 25)
        Me.lbl11.TabIndex = 31
        Me.lbl11.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lbl7
        '
        Me.lbl7.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl7.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl7.Location = New System.Drawing.Point(122, 144)
        Me.lbl7.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.lbl7.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.lbl7.Name = "lbl7"
        Me.lbl7.Size = New System.Drawing.Size(40, 25)
        Me.lbl7.TabIndex = 30
        Me.lbl7.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lbl4
        '
        Me.lbl4.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl4.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lbl4.Location = New System.Drawing.Point(122, 118)
        Me.lbl4.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.lbl4.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.lbl4.Name = "lbl4"
        Me.lbl4.Size = New System.Drawing.Size(40, 25)
        Me.lbl4.TabIndex = 29
        Me.lbl4.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lbl2
        '
        Me.lbl2.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl2.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl2.Location = New System.Drawing.Point(122, 92)
        Me.lbl2.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.lbl2.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.lbl2.Name = "lbl2"
        Me.lbl2.Size = New System.Drawing.Size(40, 25)
        Me.lbl2.TabIndex = 28
        Me.lbl2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblPlaneta3
        '
        Me.lblPlaneta3.AutoSize = True
        Me.lblPlaneta3.Font = New System.Drawing.Font("Astrolog1", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPlaneta3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lblPlaneta3.Location = New System.Drawing.Point(162, 92)
        Me.lblPlaneta3.Name = "lblPlaneta3"
        Me.lblPlaneta3.Size = New System.Drawing.Size(37, 27)
        Me.lblPlaneta3.TabIndex = 137
        Me.lblPlaneta3.Text = "#"
        Me.lblPlaneta3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblPlaneta2
        '
        Me.lblPlaneta2.AutoSize = True
        Me.lblPlaneta2.Font = New System.Drawing.Font("Astrolog1", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPlaneta2.ForeColor = System.Drawing.Color.Yellow
        Me.lblPlaneta2.Location = New System.Drawing.Point(127, 66)
        Me.lblPlaneta2.Name = "lblPlaneta2"
        Me.lblPlaneta2.Size = New System.Drawing.Size(37, 27)
        Me.lblPlaneta2.TabIndex = 136
        Me.lblPlaneta2.Text = """"
        Me.lblPlaneta2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblPlaneta1
        '
        Me.lblPlaneta1.AutoSize = True
        Me.lblPlaneta1.Font = New System.Drawing.Font("Astrolog1", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPlaneta1.ForeColor = System.Drawing.Color.Yellow
        Me.lblPlaneta1.Location = New System.Drawing.Point(84, 40)
        Me.lblPlaneta1.Name = "lblPlaneta1"
        Me.lblPlaneta1.Size = New System.Drawing.Size(37, 27)
        Me.lblPlaneta1.TabIndex = 135
        Me.lblPlaneta1.Text = "!"
        Me.lblPlaneta1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblPlaneta4
        '
        Me.lblPlaneta4.AutoSize = True
        Me.lblPlaneta4.Font = New System.Drawing.Font("Astrolog1", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPlaneta4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lblPlaneta4.Location = New System.Drawing.Point(205, 118)
        Me.lblPlaneta4.Name = "lblPlaneta4"
        Me.lblPlaneta4.Size = New System.Drawing.Size(37, 27)
        Me.lblPlaneta4.TabIndex = 138
        Me.lblPlaneta4.Text = "$"
        Me.lblPlaneta4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblPlanety1
        '
        Me.lblPlanety1.AutoSize = True
        Me.lblPlanety1.Font = New System.Drawing.Font("Astrolog1", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPlanety1.ForeColor = System.Drawing.Color.Yellow
        Me.lblPlanety1.Location = New System.Drawing.Point(4, 39)
        Me.lblPlanety1.Name = "lblPlanety1"
        Me.lblPlanety1.Size = New System.Drawing.Size(37, 27)
        Me.lblPlanety1.TabIndex = 153
        Me.lblPlanety1.Text = "!"
        Me.lblPlanety1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblPlanety13
        '
        Me.lblPlanety13.AutoSize = True
        Me.lblPlanety13.Font = New System.Drawing.Font("Astrolog1", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPlanety13.ForeColor = System.Drawing.Color.Red
        Me.lblPlanety13.Location = New System.Drawing.Point(4, 351)
        Me.lblPlanety13.Name = "lblPlanety13"
        Me.lblPlanety13.Size = New System.Drawing.Size(37, 27)
        Me.lblPlanety13.TabIndex = 182
        Me.lblPlanety13.Text = "-"
        Me.lblPlanety13.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblPlanety14
        '
        Me.lblPlanety14.AutoSize = True
        Me.lblPlanety14.Font = New System.Drawing.Font("Astrolog1", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPlanety14.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lblPlanety14.Location = New System.Drawing.Point(6, 378)
        Me.lblPlanety14.Name = "lblPlanety14"
        Me.lblPlanety14.Size = New System.Drawing.Size(37, 27)
        Me.lblPlanety14.TabIndex = 183
        Me.lblPlanety14.Text = "."
        Me.lblPlanety14.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'cmdZmien
        '
        Me.cmdZmien.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.cmdZmien.BackgroundImage = CType(resources.GetObject("cmdZmien.BackgroundImage"), System.Drawing.Image)
        Me.cmdZmien.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.cmdZmien.Enabled = False
        Me.cmdZmien.FlatAppearance.BorderSize = 2
        Me.cmdZmien.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdZmien.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.cmdZmien.ForeColor = System.Drawing.Color.White
        Me.cmdZmien.Location = New System.Drawing.Point(684, 609)
        Me.cmdZmien.Name = "cmdZmien"
        Me.cmdZmien.Size = New System.Drawing.Size(87, 33)
        Me.cmdZmien.TabIndex = 199
        Me.cmdZmien.Text = "Zmień"
        Me.cmdZmien.UseVisualStyleBackColor = False
        '
        'cmdUsun
        '
        Me.cmdUsun.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.cmdUsun.BackgroundImage = CType(resources.GetObject("cmdUsun.BackgroundImage"), System.Drawing.Image)
        Me.cmdUsun.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.cmdUsun.Enabled = False
        Me.cmdUsun.FlatAppearance.BorderSize = 2
        Me.cmdUsun.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdUsun.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.cmdUsun.ForeColor = System.Drawing.Color.White
        Me.cmdUsun.Location = New System.Drawing.Point(777, 609)
        Me.cmdUsun.Name = "cmdUsun"
        Me.cmdUsun.Size = New System.Drawing.Size(87, 33)
        Me.cmdUsun.TabIndex = 198
        Me.cmdUsun.Text = "Usuń"
        Me.cmdUsun.UseVisualStyleBackColor = False
        '
        'cmdDodaj
        '
        Me.cmdDodaj.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.cmdDodaj.BackgroundImage = CType(resources.GetObject("cmdDodaj.BackgroundImage"), System.Drawing.Image)
        Me.cmdDodaj.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.cmdDodaj.Enabled = False
        Me.cmdDodaj.FlatAppearance.BorderSize = 2
        Me.cmdDodaj.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdDodaj.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.cmdDodaj.ForeColor = System.Drawing.Color.White
        Me.cmdDodaj.Location = New System.Drawing.Point(592, 609)
        Me.cmdDodaj.Name = "cmdDodaj"
        Me.cmdDodaj.Size = New System.Drawing.Size(87, 33)
        Me.cmdDodaj.TabIndex = 187
        Me.cmdDodaj.Text = "Dodaj"
        Me.cmdDodaj.UseVisualStyleBackColor = False
        '
        'lblZakres
        '
        Me.lblZakres.AutoSize = True
        Me.lblZakres.BackColor = System.Drawing.Color.Transparent
        Me.lblZakres.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblZakres.ForeColor = System.Drawing.Color.White
        Me.lblZakres.Location = New System.Drawing.Point(588, 541)
        Me.lblZakres.Name = "lblZakres"
        Me.lblZakres.Size = New System.Drawing.Size(224, 22)
        Me.lblZakres.TabIndex = 197
        Me.lblZakres.Text = "Aktualnie wybrany zakres:"
        '
        'cboZakres
        '
        Me.cboZakres.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.cboZakres.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.cboZakres.FormattingEnabled = True
        Me.cboZakres.Location = New System.Drawing.Point(592, 567)
        Me.cboZakres.Name = "cboZakres"
        Me.cboZakres.Size = New System.Drawing.Size(272, 30)
        Me.cboZakres.TabIndex = 196
        '
        'chkZbiorczy
        '
        Me.chkZbiorczy.BackColor = System.Drawing.Color.Transparent
        Me.chkZbiorczy.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.chkZbiorczy.ForeColor = System.Drawing.Color.White
        Me.chkZbiorczy.Location = New System.Drawing.Point(813, 266)
        Me.chkZbiorczy.Name = "chkZbiorczy"
        Me.chkZbiorczy.Size = New System.Drawing.Size(150, 49)
        Me.chkZbiorczy.TabIndex = 194
        Me.chkZbiorczy.Text = "Zbiorczy wpis orbów"
        Me.chkZbiorczy.UseVisualStyleBackColor = False
        '
        'fraZbiorczy
        '
        Me.fraZbiorczy.BackColor = System.Drawing.Color.Transparent
        Me.fraZbiorczy.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.fraZbiorczy.Controls.Add(Me.lblOrb)
        Me.fraZbiorczy.Controls.Add(Me.cmdNiewpisz)
        Me.fraZbiorczy.Controls.Add(Me.cboKolWie)
        Me.fraZbiorczy.Controls.Add(Me.cmdWpisz)
        Me.fraZbiorczy.Controls.Add(Me.optWiersz)
        Me.fraZbiorczy.Controls.Add(Me.lblWpisz)
        Me.fraZbiorczy.Controls.Add(Me.optKolumna)
        Me.fraZbiorczy.Enabled = False
        Me.fraZbiorczy.ForeColor = System.Drawing.Color.White
        Me.fraZbiorczy.Location = New System.Drawing.Point(801, 320)
        Me.fraZbiorczy.Name = "fraZbiorczy"
        Me.fraZbiorczy.Size = New System.Drawing.Size(169, 205)
        Me.fraZbiorczy.TabIndex = 194
        Me.fraZbiorczy.TabStop = False
        '
        'lblOrb
        '
        Me.lblOrb.AutoSize = True
        Me.lblOrb.BackColor = System.Drawing.Color.Transparent
        Me.lblOrb.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblOrb.Location = New System.Drawing.Point(43, 119)
        Me.lblOrb.Name = "lblOrb"
        Me.lblOrb.Size = New System.Drawing.Size(43, 22)
        Me.lblOrb.TabIndex = 196
        Me.lblOrb.Text = "orb:"
        '
        'cmdNiewpisz
        '
        Me.cmdNiewpisz.BackgroundImage = CType(resources.GetObject("cmdNiewpisz.BackgroundImage"), System.Drawing.Image)
        Me.cmdNiewpisz.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.cmdNiewpisz.FlatAppearance.BorderSize = 2
        Me.cmdNiewpisz.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdNiewpisz.Font = New System.Drawing.Font("Arial", 12.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.cmdNiewpisz.Location = New System.Drawing.Point(8, 157)
        Me.cmdNiewpisz.Name = "cmdNiewpisz"
        Me.cmdNiewpisz.Size = New System.Drawing.Size(67, 33)
        Me.cmdNiewpisz.TabIndex = 195
        Me.cmdNiewpisz.Text = "Anuluj"
        Me.cmdNiewpisz.UseVisualStyleBackColor = True
        '
        'cboKolWie
        '
        Me.cboKolWie.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.cboKolWie.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.cboKolWie.FormattingEnabled = True
        Me.cboKolWie.Items.AddRange(New Object() {"Słońce", "Księżyc", "Merkury", "Wenus", "Mars", "Ceres", "Jowisz", "Saturn", "Uran", "Neptun", "Pluton", "Eris", "Asc", "MC", "Węzeł Księżycowy", "Czarny Księżyc", "Chiron"})
        Me.cboKolWie.Location = New System.Drawing.Point(12, 78)
        Me.cboKolWie.Name = "cboKolWie"
        Me.cboKolWie.Size = New System.Drawing.Size(146, 30)
        Me.cboKolWie.TabIndex = 194
        Me.cboKolWie.Text = "Słońce"
        '
        'cmdWpisz
        '
        Me.cmdWpisz.BackgroundImage = CType(resources.GetObject("cmdWpisz.BackgroundImage"), System.Drawing.Image)
        Me.cmdWpisz.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.cmdWpisz.FlatAppearance.BorderSize = 2
        Me.cmdWpisz.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdWpisz.Font = New System.Drawing.Font("Arial", 12.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.cmdWpisz.Location = New System.Drawing.Point(92, 157)
        Me.cmdWpisz.Name = "cmdWpisz"
        Me.cmdWpisz.Size = New System.Drawing.Size(67, 33)
        Me.cmdWpisz.TabIndex = 187
        Me.cmdWpisz.Text = "Wpisz"
        Me.cmdWpisz.UseVisualStyleBackColor = True
        '
        'optWiersz
        '
        Me.optWiersz.AutoSize = True
        Me.optWiersz.BackColor = System.Drawing.Color.Transparent
        Me.optWiersz.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.optWiersz.ForeColor = System.Drawing.Color.White
        Me.optWiersz.Location = New System.Drawing.Point(12, 44)
        Me.optWiersz.Name = "optWiersz"
        Me.optWiersz.Size = New System.Drawing.Size(152, 26)
        Me.optWiersz.TabIndex = 192
        Me.optWiersz.Text = "Wybór wiersza"
        Me.optWiersz.UseVisualStyleBackColor = False
        '
        'lblWpisz
        '
        Me.lblWpisz.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lblWpisz.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblWpisz.Location = New System.Drawing.Point(107, 117)
        Me.lblWpisz.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.lblWpisz.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.lblWpisz.Name = "lblWpisz"
        Me.lblWpisz.Size = New System.Drawing.Size(51, 29)
        Me.lblWpisz.TabIndex = 187
        Me.lblWpisz.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'optKolumna
        '
        Me.optKolumna.AutoSize = True
        Me.optKolumna.BackColor = System.Drawing.Color.Transparent
        Me.optKolumna.Checked = True
        Me.optKolumna.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.optKolumna.ForeColor = System.Drawing.Color.White
        Me.optKolumna.Location = New System.Drawing.Point(12, 19)
        Me.optKolumna.Name = "optKolumna"
        Me.optKolumna.Size = New System.Drawing.Size(158, 26)
        Me.optKolumna.TabIndex = 191
        Me.optKolumna.TabStop = True
        Me.optKolumna.Text = "Wybór kolumny"
        Me.optKolumna.UseVisualStyleBackColor = False
        '
        'optH0
        '
        Me.optH0.AutoSize = True
        Me.optH0.BackColor = System.Drawing.Color.Transparent
        Me.optH0.Checked = True
        Me.optH0.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.optH0.ForeColor = System.Drawing.Color.White
        Me.optH0.Location = New System.Drawing.Point(26, 541)
        Me.optH0.Name = "optH0"
        Me.optH0.Size = New System.Drawing.Size(210, 26)
        Me.optH0.TabIndex = 152
        Me.optH0.TabStop = True
        Me.optH0.Text = "Horoskop pojedynczy"
        Me.optH0.UseVisualStyleBackColor = False
        '
        'optH2
        '
        Me.optH2.AutoSize = True
        Me.optH2.BackColor = System.Drawing.Color.Transparent
        Me.optH2.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.optH2.ForeColor = System.Drawing.Color.White
        Me.optH2.Location = New System.Drawing.Point(26, 596)
        Me.optH2.Name = "optH2"
        Me.optH2.Size = New System.Drawing.Size(228, 26)
        Me.optH2.TabIndex = 153
        Me.optH2.Text = "Horoskop porównawczy"
        Me.optH2.UseVisualStyleBackColor = False
        '
        'optH1
        '
        Me.optH1.AutoSize = True
        Me.optH1.BackColor = System.Drawing.Color.Transparent
        Me.optH1.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.optH1.ForeColor = System.Drawing.Color.White
        Me.optH1.Location = New System.Drawing.Point(26, 568)
        Me.optH1.Name = "optH1"
        Me.optH1.Size = New System.Drawing.Size(207, 26)
        Me.optH1.TabIndex = 154
        Me.optH1.Text = "Horoskop kontaktowy"
        Me.optH1.UseVisualStyleBackColor = False
        '
        'optH3
        '
        Me.optH3.AutoSize = True
        Me.optH3.BackColor = System.Drawing.Color.Transparent
        Me.optH3.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.optH3.ForeColor = System.Drawing.Color.White
        Me.optH3.Location = New System.Drawing.Point(270, 541)
        Me.optH3.Name = "optH3"
        Me.optH3.Size = New System.Drawing.Size(179, 26)
        Me.optH3.TabIndex = 155
        Me.optH3.Text = "Tranzyty do radixu"
        Me.optH3.UseVisualStyleBackColor = False
        '
        'optH4
        '
        Me.optH4.AutoSize = True
        Me.optH4.BackColor = System.Drawing.Color.Transparent
        Me.optH4.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.optH4.ForeColor = System.Drawing.Color.White
        Me.optH4.Location = New System.Drawing.Point(270, 568)
        Me.optH4.Name = "optH4"
        Me.optH4.Size = New System.Drawing.Size(279, 26)
        Me.optH4.TabIndex = 156
        Me.optH4.Text = "Progresje / dyrekcje do radixu"
        Me.optH4.UseVisualStyleBackColor = False
        '
        'fraAspekty
        '
        Me.fraAspekty.BackColor = System.Drawing.Color.Transparent
        Me.fraAspekty.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.fraAspekty.Controls.Add(Me.optA14)
        Me.fraAspekty.Controls.Add(Me.optA13)
        Me.fraAspekty.Controls.Add(Me.optA12)
        Me.fraAspekty.Controls.Add(Me.optA11)
        Me.fraAspekty.Controls.Add(Me.optA10)
        Me.fraAspekty.Controls.Add(Me.optA9)
        Me.fraAspekty.Controls.Add(Me.optA8)
        Me.fraAspekty.Controls.Add(Me.optA7)
        Me.fraAspekty.Controls.Add(Me.optA6)
        Me.fraAspekty.Controls.Add(Me.optA5)
        Me.fraAspekty.Controls.Add(Me.optA4)
        Me.fraAspekty.Controls.Add(Me.optA3)
        Me.fraAspekty.Controls.Add(Me.optA2)
        Me.fraAspekty.Controls.Add(Me.optA1)
        Me.fraAspekty.Controls.Add(Me.optA0)
        Me.fraAspekty.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.fraAspekty.ForeColor = System.Drawing.Color.White
        Me.fraAspekty.Location = New System.Drawing.Point(801, 13)
        Me.fraAspekty.Name = "fraAspekty"
        Me.fraAspekty.Size = New System.Drawing.Size(169, 245)
        Me.fraAspekty.TabIndex = 157
        Me.fraAspekty.TabStop = False
        Me.fraAspekty.Text = "Wybór Aspektu"
        '
        'optA14
        '
        Me.optA14.AutoSize = True
        Me.optA14.BackColor = System.Drawing.Color.Transparent
        Me.optA14.Font = New System.Drawing.Font("Astrolog1", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optA14.ForeColor = System.Drawing.Color.White
        Me.optA14.Location = New System.Drawing.Point(121, 115)
        Me.optA14.Name = "optA14"
        Me.optA14.Size = New System.Drawing.Size(43, 27)
        Me.optA14.TabIndex = 172
        Me.optA14.Text = "K"
        Me.optA14.UseVisualStyleBackColor = False
        '
        'optA13
        '
        Me.optA13.AutoSize = True
        Me.optA13.BackColor = System.Drawing.Color.Transparent
        Me.optA13.Font = New System.Drawing.Font("Astrolog1", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optA13.ForeColor = System.Drawing.Color.White
        Me.optA13.Location = New System.Drawing.Point(72, 175)
        Me.optA13.Name = "optA13"
        Me.optA13.Size = New System.Drawing.Size(43, 27)
        Me.optA13.TabIndex = 171
        Me.optA13.Text = "Q"
        Me.optA13.UseVisualStyleBackColor = False
        '
        'optA12
        '
        Me.optA12.AutoSize = True
        Me.optA12.BackColor = System.Drawing.Color.Transparent
        Me.optA12.Font = New System.Drawing.Font("Astrolog1", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optA12.ForeColor = System.Drawing.Color.White
        Me.optA12.Location = New System.Drawing.Point(121, 85)
        Me.optA12.Name = "optA12"
        Me.optA12.Size = New System.Drawing.Size(43, 27)
        Me.optA12.TabIndex = 170
        Me.optA12.Text = "J"
        Me.optA12.UseVisualStyleBackColor = False
        '
        'optA11
        '
        Me.optA11.AutoSize = True
        Me.optA11.BackColor = System.Drawing.Color.Transparent
        Me.optA11.Font = New System.Drawing.Font("Astrolog1", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optA11.ForeColor = System.Drawing.Color.White
        Me.optA11.Location = New System.Drawing.Point(121, 145)
        Me.optA11.Name = "optA11"
        Me.optA11.Size = New System.Drawing.Size(43, 27)
        Me.optA11.TabIndex = 169
        Me.optA11.Text = "P"
        Me.optA11.UseVisualStyleBackColor = False
        '
        'optA10
        '
        Me.optA10.AutoSize = True
        Me.optA10.BackColor = System.Drawing.Color.Transparent
        Me.optA10.Font = New System.Drawing.Font("Astrolog1", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optA10.ForeColor = System.Drawing.Color.White
        Me.optA10.Location = New System.Drawing.Point(72, 145)
        Me.optA10.Name = "optA10"
    End Sub

End Class
