Partial Class frmZakres
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart3()
        '
        'lbl90
        '
        Me.lbl90.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.lbl90.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.lbl90.Name = "lbl90"
        Me.lbl90.Size = New System.Drawing.Size(40, 25)
        Me.lbl90.TabIndex = 127
        Me.lbl90.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lbl116
        '
        Me.lbl116.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl116.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lbl116.Location = New System.Drawing.Point(532, 430)
        Me.lbl116.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.lbl116.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.lbl116.Name = "lbl116"
        Me.lbl116.Size = New System.Drawing.Size(40, 25)
        Me.lbl116.TabIndex = 126
        Me.lbl116.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lbl102
        '
        Me.lbl102.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl102.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl102.Location = New System.Drawing.Point(532, 404)
        Me.lbl102.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.lbl102.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.lbl102.Name = "lbl102"
        Me.lbl102.Size = New System.Drawing.Size(40, 25)
        Me.lbl102.TabIndex = 125
        Me.lbl102.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lbl89
        '
        Me.lbl89.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl89.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lbl89.Location = New System.Drawing.Point(532, 378)
        Me.lbl89.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.lbl89.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.lbl89.Name = "lbl89"
        Me.lbl89.Size = New System.Drawing.Size(40, 25)
        Me.lbl89.TabIndex = 124
        Me.lbl89.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lbl77
        '
        Me.lbl77.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl77.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lbl77.Location = New System.Drawing.Point(532, 352)
        Me.lbl77.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.lbl77.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.lbl77.Name = "lbl77"
        Me.lbl77.Size = New System.Drawing.Size(40, 25)
        Me.lbl77.TabIndex = 123
        Me.lbl77.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lbl115
        '
        Me.lbl115.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl115.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lbl115.Location = New System.Drawing.Point(491, 430)
        Me.lbl115.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.lbl115.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.lbl115.Name = "lbl115"
        Me.lbl115.Size = New System.Drawing.Size(40, 25)
        Me.lbl115.TabIndex = 122
        Me.lbl115.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lbl101
        '
        Me.lbl101.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl101.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl101.Location = New System.Drawing.Point(491, 404)
        Me.lbl101.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.lbl101.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.lbl101.Name = "lbl101"
        Me.lbl101.Size = New System.Drawing.Size(40, 25)
        Me.lbl101.TabIndex = 121
        Me.lbl101.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lbl88
        '
        Me.lbl88.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl88.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lbl88.Location = New System.Drawing.Point(491, 378)
        Me.lbl88.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.lbl88.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.lbl88.Name = "lbl88"
        Me.lbl88.Size = New System.Drawing.Size(40, 25)
        Me.lbl88.TabIndex = 120
        Me.lbl88.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lbl76
        '
        Me.lbl76.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl76.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lbl76.Location = New System.Drawing.Point(491, 352)
        Me.lbl76.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.lbl76.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.lbl76.Name = "lbl76"
        Me.lbl76.Size = New System.Drawing.Size(40, 25)
        Me.lbl76.TabIndex = 119
        Me.lbl76.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lbl65
        '
        Me.lbl65.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl65.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl65.Location = New System.Drawing.Point(491, 326)
        Me.lbl65.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.lbl65.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.lbl65.Name = "lbl65"
        Me.lbl65.Size = New System.Drawing.Size(40, 25)
        Me.lbl65.TabIndex = 118
        Me.lbl65.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lbl114
        '
        Me.lbl114.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl114.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lbl114.Location = New System.Drawing.Point(450, 430)
        Me.lbl114.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.lbl114.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.lbl114.Name = "lbl114"
        Me.lbl114.Size = New System.Drawing.Size(40, 25)
        Me.lbl114.TabIndex = 117
        Me.lbl114.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lbl100
        '
        Me.lbl100.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl100.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl100.Location = New System.Drawing.Point(450, 404)
        Me.lbl100.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.lbl100.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.lbl100.Name = "lbl100"
        Me.lbl100.Size = New System.Drawing.Size(40, 25)
        Me.lbl100.TabIndex = 116
        Me.lbl100.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lbl87
        '
        Me.lbl87.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl87.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lbl87.Location = New System.Drawing.Point(450, 378)
        Me.lbl87.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.lbl87.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.lbl87.Name = "lbl87"
        Me.lbl87.Size = New System.Drawing.Size(40, 25)
        Me.lbl87.TabIndex = 115
        Me.lbl87.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lbl75
        '
        Me.lbl75.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl75.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lbl75.Location = New System.Drawing.Point(450, 352)
        Me.lbl75.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.lbl75.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.lbl75.Name = "lbl75"
        Me.lbl75.Size = New System.Drawing.Size(40, 25)
        Me.lbl75.TabIndex = 114
        Me.lbl75.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lbl64
        '
        Me.lbl64.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl64.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl64.Location = New System.Drawing.Point(450, 326)
        Me.lbl64.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.lbl64.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.lbl64.Name = "lbl64"
        Me.lbl64.Size = New System.Drawing.Size(40, 25)
        Me.lbl64.TabIndex = 113
        Me.lbl64.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lbl54
        '
        Me.lbl54.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl54.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl54.Location = New System.Drawing.Point(450, 300)
        Me.lbl54.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.lbl54.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.lbl54.Name = "lbl54"
        Me.lbl54.Size = New System.Drawing.Size(40, 25)
        Me.lbl54.TabIndex = 112
        Me.lbl54.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lbl113
        '
        Me.lbl113.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl113.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lbl113.Location = New System.Drawing.Point(409, 430)
        Me.lbl113.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.lbl113.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.lbl113.Name = "lbl113"
        Me.lbl113.Size = New System.Drawing.Size(40, 25)
        Me.lbl113.TabIndex = 111
        Me.lbl113.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lbl99
        '
        Me.lbl99.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl99.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl99.Location = New System.Drawing.Point(409, 404)
        Me.lbl99.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.lbl99.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.lbl99.Name = "lbl99"
        Me.lbl99.Size = New System.Drawing.Size(40, 25)
        Me.lbl99.TabIndex = 110
        Me.lbl99.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lbl86
        '
        Me.lbl86.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl86.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lbl86.Location = New System.Drawing.Point(409, 378)
        Me.lbl86.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.lbl86.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.lbl86.Name = "lbl86"
        Me.lbl86.Size = New System.Drawing.Size(40, 25)
        Me.lbl86.TabIndex = 109
        Me.lbl86.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lbl74
        '
        Me.lbl74.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl74.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lbl74.Location = New System.Drawing.Point(409, 352)
        Me.lbl74.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.lbl74.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.lbl74.Name = "lbl74"
        Me.lbl74.Size = New System.Drawing.Size(40, 25)
        Me.lbl74.TabIndex = 108
        Me.lbl74.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lbl63
        '
        Me.lbl63.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl63.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl63.Location = New System.Drawing.Point(409, 326)
        Me.lbl63.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.lbl63.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.lbl63.Name = "lbl63"
        Me.lbl63.Size = New System.Drawing.Size(40, 25)
        Me.lbl63.TabIndex = 107
        Me.lbl63.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lbl53
        '
        Me.lbl53.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl53.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl53.Location = New System.Drawing.Point(409, 300)
        Me.lbl53.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.lbl53.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.lbl53.Name = "lbl53"
        Me.lbl53.Size = New System.Drawing.Size(40, 25)
        Me.lbl53.TabIndex = 106
        Me.lbl53.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lbl44
        '
        Me.lbl44.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl44.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lbl44.Location = New System.Drawing.Point(409, 274)
        Me.lbl44.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.lbl44.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.lbl44.Name = "lbl44"
        Me.lbl44.Size = New System.Drawing.Size(40, 25)
        Me.lbl44.TabIndex = 105
        Me.lbl44.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lbl112
        '
        Me.lbl112.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl112.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lbl112.Location = New System.Drawing.Point(368, 430)
        Me.lbl112.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.lbl112.Name = "lbl112"
        Me.lbl112.Size = New System.Drawing.Size(40, 25)
        Me.lbl112.TabIndex = 104
        Me.lbl112.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lbl98
        '
        Me.lbl98.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl98.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl98.Location = New System.Drawing.Point(368, 404)
        Me.lbl98.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.lbl98.Name = "lbl98"
        Me.lbl98.Size = New System.Drawing.Size(40, 25)
        Me.lbl98.TabIndex = 103
        Me.lbl98.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lbl85
        '
        Me.lbl85.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl85.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lbl85.Location = New System.Drawing.Point(368, 378)
        Me.lbl85.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.lbl85.Name = "lbl85"
        Me.lbl85.Size = New System.Drawing.Size(40, 25)
        Me.lbl85.TabIndex = 102
        Me.lbl85.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lbl73
        '
        Me.lbl73.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl73.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lbl73.Location = New System.Drawing.Point(368, 352)
        Me.lbl73.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.lbl73.Name = "lbl73"
        Me.lbl73.Size = New System.Drawing.Size(40, 25)
        Me.lbl73.TabIndex = 101
        Me.lbl73.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lbl62
        '
        Me.lbl62.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl62.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl62.Location = New System.Drawing.Point(368, 326)
        Me.lbl62.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.lbl62.Name = "lbl62"
        Me.lbl62.Size = New System.Drawing.Size(40, 25)
        Me.lbl62.TabIndex = 100
        Me.lbl62.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lbl52
        '
        Me.lbl52.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl52.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl52.Location = New System.Drawing.Point(368, 300)
        Me.lbl52.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.lbl52.Name = "lbl52"
        Me.lbl52.Size = New System.Drawing.Size(40, 25)
        Me.lbl52.TabIndex = 99
        Me.lbl52.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lbl43
        '
        Me.lbl43.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl43.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lbl43.Location = New System.Drawing.Point(368, 274)
        Me.lbl43.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.lbl43.Name = "lbl43"
        Me.lbl43.Size = New System.Drawing.Size(40, 25)
        Me.lbl43.TabIndex = 98
        Me.lbl43.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lbl35
        '
        Me.lbl35.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl35.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lbl35.Location = New System.Drawing.Point(368, 248)
        Me.lbl35.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.lbl35.Name = "lbl35"
        Me.lbl35.Size = New System.Drawing.Size(40, 25)
        Me.lbl35.TabIndex = 97
        Me.lbl35.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lbl111
        '
        Me.lbl111.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl111.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lbl111.Location = New System.Drawing.Point(327, 430)
        Me.lbl111.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.lbl111.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.lbl111.Name = "lbl111"
        Me.lbl111.Size = New System.Drawing.Size(40, 25)
        Me.lbl111.TabIndex = 96
        Me.lbl111.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lbl97
        '
        Me.lbl97.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl97.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl97.Location = New System.Drawing.Point(327, 404)
        Me.lbl97.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.lbl97.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.lbl97.Name = "lbl97"
        Me.lbl97.Size = New System.Drawing.Size(40, 25)
        Me.lbl97.TabIndex = 95
        Me.lbl97.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lbl84
        '
        Me.lbl84.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl84.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lbl84.Location = New System.Drawing.Point(327, 378)
        Me.lbl84.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.lbl84.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.lbl84.Name = "lbl84"
        Me.lbl84.Size = New System.Drawing.Size(40, 25)
        Me.lbl84.TabIndex = 94
        Me.lbl84.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lbl72
        '
        Me.lbl72.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl72.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lbl72.Location = New System.Drawing.Point(327, 352)
        Me.lbl72.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.lbl72.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.lbl72.Name = "lbl72"
        Me.lbl72.Size = New System.Drawing.Size(40, 25)
        Me.lbl72.TabIndex = 93
        Me.lbl72.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lbl61
        '
        Me.lbl61.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl61.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl61.Location = New System.Drawing.Point(327, 326)
        Me.lbl61.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.lbl61.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.lbl61.Name = "lbl61"
        Me.lbl61.Size = New System.Drawing.Size(40, 25)
        Me.lbl61.TabIndex = 92
        Me.lbl61.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lbl51
        '
        Me.lbl51.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl51.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lbl51.Location = New System.Drawing.Point(327, 300)
        Me.lbl51.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.lbl51.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.lbl51.Name = "lbl51"
        Me.lbl51.Size = New System.Drawing.Size(40, 25)
        Me.lbl51.TabIndex = 91
        Me.lbl51.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lbl42
        '
        Me.lbl42.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl42.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lbl42.Location = New System.Drawing.Point(327, 274)
        Me.lbl42.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.lbl42.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.lbl42.Name = "lbl42"
        Me.lbl42.Size = New System.Drawing.Size(40, 25)
        Me.lbl42.TabIndex = 90
        Me.lbl42.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lbl34
        '
        Me.lbl34.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl34.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lbl34.Location = New System.Drawing.Point(327, 248)
        Me.lbl34.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.lbl34.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.lbl34.Name = "lbl34"
        Me.lbl34.Size = New System.Drawing.Size(40, 25)
        Me.lbl34.TabIndex = 89
        Me.lbl34.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lbl27
        '
        Me.lbl27.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl27.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lbl27.Location = New System.Drawing.Point(327, 222)
        Me.lbl27.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.lbl27.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.lbl27.Name = "lbl27"
        Me.lbl27.Size = New System.Drawing.Size(40, 25)
        Me.lbl27.TabIndex = 88
        Me.lbl27.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lbl110
        '
        Me.lbl110.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl110.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lbl110.Location = New System.Drawing.Point(286, 430)
        Me.lbl110.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.lbl110.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.lbl110.Name = "lbl110"
        Me.lbl110.Size = New System.Drawing.Size(40, 25)
        Me.lbl110.TabIndex = 87
        Me.lbl110.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lbl96
        '
        Me.lbl96.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl96.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl96.Location = New System.Drawing.Point(286, 404)
        Me.lbl96.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.lbl96.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.lbl96.Name = "lbl96"
        Me.lbl96.Size = New System.Drawing.Size(40, 25)
        Me.lbl96.TabIndex = 86
        Me.lbl96.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lbl83
        '
        Me.lbl83.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl83.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lbl83.Location = New System.Drawing.Point(286, 378)
        Me.lbl83.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.lbl83.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.lbl83.Name = "lbl83"
        Me.lbl83.Size = New System.Drawing.Size(40, 25)
        Me.lbl83.TabIndex = 85
        Me.lbl83.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lbl71
        '
        Me.lbl71.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl71.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lbl71.Location = New System.Drawing.Point(286, 352)
        Me.lbl71.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.lbl71.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.lbl71.Name = "lbl71"
        Me.lbl71.Size = New System.Drawing.Size(40, 25)
        Me.lbl71.TabIndex = 84
        Me.lbl71.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lbl60
        '
        Me.lbl60.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl60.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl60.Location = New System.Drawing.Point(286, 326)
        Me.lbl60.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.lbl60.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.lbl60.Name = "lbl60"
        Me.lbl60.Size = New System.Drawing.Size(40, 25)
        Me.lbl60.TabIndex = 83
        Me.lbl60.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lbl50
        '
        Me.lbl50.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl50.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl50.Location = New System.Drawing.Point(286, 300)
        Me.lbl50.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.lbl50.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.lbl50.Name = "lbl50"
        Me.lbl50.Size = New System.Drawing.Size(40, 25)
        Me.lbl50.TabIndex = 82
        Me.lbl50.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lbl41
        '
        Me.lbl41.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl41.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lbl41.Location = New System.Drawing.Point(286, 274)
        Me.lbl41.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.lbl41.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.lbl41.Name = "lbl41"
        Me.lbl41.Size = New System.Drawing.Size(40, 25)
        Me.lbl41.TabIndex = 81
        Me.lbl41.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lbl33
        '
        Me.lbl33.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl33.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lbl33.Location = New System.Drawing.Point(286, 248)
        Me.lbl33.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.lbl33.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.lbl33.Name = "lbl33"
        Me.lbl33.Size = New System.Drawing.Size(40, 25)
        Me.lbl33.TabIndex = 80
        Me.lbl33.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lbl26
        '
        Me.lbl26.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl26.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lbl26.Location = New System.Drawing.Point(286, 222)
        Me.lbl26.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.lbl26.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.lbl26.Name = "lbl26"
        Me.lbl26.Size = New System.Drawing.Size(40, 25)
        Me.lbl26.TabIndex = 79
        Me.lbl26.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lbl20
        '
        Me.lbl20.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl20.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl20.Location = New System.Drawing.Point(286, 196)
        Me.lbl20.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.lbl20.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.lbl20.Name = "lbl20"
        Me.lbl20.Size = New System.Drawing.Size(40, 25)
        Me.lbl20.TabIndex = 78
        Me.lbl20.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lbl109
        '
        Me.lbl109.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl109.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lbl109.Location = New System.Drawing.Point(245, 430)
        Me.lbl109.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.lbl109.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.lbl109.Name = "lbl109"
        Me.lbl109.Size = New System.Drawing.Size(40, 25)
        Me.lbl109.TabIndex = 77
        Me.lbl109.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lbl95
        '
        Me.lbl95.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl95.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl95.Location = New System.Drawing.Point(245, 404)
        Me.lbl95.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.lbl95.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.lbl95.Name = "lbl95"
        Me.lbl95.Size = New System.Drawing.Size(40, 25)
        Me.lbl95.TabIndex = 76
        Me.lbl95.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lbl82
        '
        Me.lbl82.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl82.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lbl82.Location = New System.Drawing.Point(245, 378)
        Me.lbl82.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.lbl82.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.lbl82.Name = "lbl82"
        Me.lbl82.Size = New System.Drawing.Size(40, 25)
        Me.lbl82.TabIndex = 75
        Me.lbl82.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lbl70
        '
        Me.lbl70.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl70.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lbl70.Location = New System.Drawing.Point(245, 352)
        Me.lbl70.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.lbl70.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.lbl70.Name = "lbl70"
        Me.lbl70.Size = New System.Drawing.Size(40, 25)
        Me.lbl70.TabIndex = 74
        Me.lbl70.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lbl59
        '
        Me.lbl59.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl59.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl59.Location = New System.Drawing.Point(245, 326)
        Me.lbl59.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.lbl59.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.lbl59.Name = "lbl59"
        Me.lbl59.Size = New System.Drawing.Size(40, 25)
        Me.lbl59.TabIndex = 73
        Me.lbl59.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lbl49
        '
        Me.lbl49.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl49.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl49.Location = New System.Drawing.Point(245, 300)
        Me.lbl49.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.lbl49.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.lbl49.Name = "lbl49"
        Me.lbl49.Size = New System.Drawing.Size(40, 25)
        Me.lbl49.TabIndex = 72
        Me.lbl49.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lbl40
        '
        Me.lbl40.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl40.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lbl40.Location = New System.Drawing.Point(245, 274)
        Me.lbl40.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.lbl40.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.lbl40.Name = "lbl40"
        Me.lbl40.Size = New System.Drawing.Size(40, 25)
        Me.lbl40.TabIndex = 71
        Me.lbl40.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lbl32
        '
        Me.lbl32.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl32.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lbl32.Location = New System.Drawing.Point(245, 248)
        Me.lbl32.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.lbl32.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.lbl32.Name = "lbl32"
        Me.lbl32.Size = New System.Drawing.Size(40, 25)
        Me.lbl32.TabIndex = 70
        Me.lbl32.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lbl25
        '
        Me.lbl25.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl25.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lbl25.Location = New System.Drawing.Point(245, 222)
        Me.lbl25.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.lbl25.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.lbl25.Name = "lbl25"
        Me.lbl25.Size = New System.Drawing.Size(40, 25)
        Me.lbl25.TabIndex = 69
        Me.lbl25.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lbl19
        '
        Me.lbl19.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl19.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl19.Location = New System.Drawing.Point(245, 196)
        Me.lbl19.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.lbl19.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.lbl19.Name = "lbl19"
        Me.lbl19.Size = New System.Drawing.Size(40, 25)
        Me.lbl19.TabIndex = 68
        Me.lbl19.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lbl14
        '
        Me.lbl14.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl14.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lbl14.Location = New System.Drawing.Point(245, 170)
        Me.lbl14.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.lbl14.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.lbl14.Name = "lbl14"
        Me.lbl14.Size = New System.Drawing.Size(40, 25)
        Me.lbl14.TabIndex = 67
        Me.lbl14.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lbl108
        '
        Me.lbl108.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl108.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lbl108.Location = New System.Drawing.Point(204, 430)
        Me.lbl108.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.lbl108.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.lbl108.Name = "lbl108"
        Me.lbl108.Size = New System.Drawing.Size(40, 25)
        Me.lbl108.TabIndex = 66
        Me.lbl108.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lbl94
        '
        Me.lbl94.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl94.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl94.Location = New System.Drawing.Point(204, 404)
        Me.lbl94.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.lbl94.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.lbl94.Name = "lbl94"
        Me.lbl94.Size = New System.Drawing.Size(40, 25)
        Me.lbl94.TabIndex = 65
        Me.lbl94.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lbl81
        '
        Me.lbl81.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl81.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
    End Sub

End Class
