Partial Class frmZakres
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart2()
        Me.fraPlanety.Controls.Add(Me.lbl87)
        Me.fraPlanety.Controls.Add(Me.lbl75)
        Me.fraPlanety.Controls.Add(Me.lbl64)
        Me.fraPlanety.Controls.Add(Me.lbl54)
        Me.fraPlanety.Controls.Add(Me.lbl113)
        Me.fraPlanety.Controls.Add(Me.lbl99)
        Me.fraPlanety.Controls.Add(Me.lbl86)
        Me.fraPlanety.Controls.Add(Me.lbl74)
        Me.fraPlanety.Controls.Add(Me.lbl63)
        Me.fraPlanety.Controls.Add(Me.lbl53)
        Me.fraPlanety.Controls.Add(Me.lbl44)
        Me.fraPlanety.Controls.Add(Me.lbl112)
        Me.fraPlanety.Controls.Add(Me.lbl98)
        Me.fraPlanety.Controls.Add(Me.lbl85)
        Me.fraPlanety.Controls.Add(Me.lbl73)
        Me.fraPlanety.Controls.Add(Me.lbl62)
        Me.fraPlanety.Controls.Add(Me.lbl52)
        Me.fraPlanety.Controls.Add(Me.lbl43)
        Me.fraPlanety.Controls.Add(Me.lbl35)
        Me.fraPlanety.Controls.Add(Me.lbl111)
        Me.fraPlanety.Controls.Add(Me.lbl97)
        Me.fraPlanety.Controls.Add(Me.lbl84)
        Me.fraPlanety.Controls.Add(Me.lbl72)
        Me.fraPlanety.Controls.Add(Me.lbl61)
        Me.fraPlanety.Controls.Add(Me.lbl51)
        Me.fraPlanety.Controls.Add(Me.lbl42)
        Me.fraPlanety.Controls.Add(Me.lbl34)
        Me.fraPlanety.Controls.Add(Me.lbl27)
        Me.fraPlanety.Controls.Add(Me.lbl110)
        Me.fraPlanety.Controls.Add(Me.lbl96)
        Me.fraPlanety.Controls.Add(Me.lbl83)
        Me.fraPlanety.Controls.Add(Me.lbl71)
        Me.fraPlanety.Controls.Add(Me.lbl60)
        Me.fraPlanety.Controls.Add(Me.lbl50)
        Me.fraPlanety.Controls.Add(Me.lbl41)
        Me.fraPlanety.Controls.Add(Me.lbl33)
        Me.fraPlanety.Controls.Add(Me.lbl26)
        Me.fraPlanety.Controls.Add(Me.lbl20)
        Me.fraPlanety.Controls.Add(Me.lbl109)
        Me.fraPlanety.Controls.Add(Me.lbl95)
        Me.fraPlanety.Controls.Add(Me.lbl82)
        Me.fraPlanety.Controls.Add(Me.lbl70)
        Me.fraPlanety.Controls.Add(Me.lbl59)
        Me.fraPlanety.Controls.Add(Me.lbl49)
        Me.fraPlanety.Controls.Add(Me.lbl40)
        Me.fraPlanety.Controls.Add(Me.lbl32)
        Me.fraPlanety.Controls.Add(Me.lbl25)
        Me.fraPlanety.Controls.Add(Me.lbl19)
        Me.fraPlanety.Controls.Add(Me.lbl14)
        Me.fraPlanety.Controls.Add(Me.lbl108)
        Me.fraPlanety.Controls.Add(Me.lbl94)
        Me.fraPlanety.Controls.Add(Me.lbl81)
        Me.fraPlanety.Controls.Add(Me.lbl69)
        Me.fraPlanety.Controls.Add(Me.lbl58)
        Me.fraPlanety.Controls.Add(Me.lbl48)
        Me.fraPlanety.Controls.Add(Me.lbl39)
        Me.fraPlanety.Controls.Add(Me.lbl31)
        Me.fraPlanety.Controls.Add(Me.lbl24)
        Me.fraPlanety.Controls.Add(Me.lbl18)
        Me.fraPlanety.Controls.Add(Me.lbl13)
        Me.fraPlanety.Controls.Add(Me.lbl9)
        Me.fraPlanety.Controls.Add(Me.lbl107)
        Me.fraPlanety.Controls.Add(Me.lbl93)
        Me.fraPlanety.Controls.Add(Me.lbl80)
        Me.fraPlanety.Controls.Add(Me.lbl68)
        Me.fraPlanety.Controls.Add(Me.lbl57)
        Me.fraPlanety.Controls.Add(Me.lbl47)
        Me.fraPlanety.Controls.Add(Me.lbl38)
        Me.fraPlanety.Controls.Add(Me.lbl30)
        Me.fraPlanety.Controls.Add(Me.lbl23)
        Me.fraPlanety.Controls.Add(Me.lbl17)
        Me.fraPlanety.Controls.Add(Me.lbl12)
        Me.fraPlanety.Controls.Add(Me.lbl8)
        Me.fraPlanety.Controls.Add(Me.lbl5)
        Me.fraPlanety.Controls.Add(Me.lbl106)
        Me.fraPlanety.Controls.Add(Me.lbl92)
        Me.fraPlanety.Controls.Add(Me.lbl79)
        Me.fraPlanety.Controls.Add(Me.lbl67)
        Me.fraPlanety.Controls.Add(Me.lbl56)
        Me.fraPlanety.Controls.Add(Me.lbl46)
        Me.fraPlanety.Controls.Add(Me.lbl37)
        Me.fraPlanety.Controls.Add(Me.lbl29)
        Me.fraPlanety.Controls.Add(Me.lbl22)
        Me.fraPlanety.Controls.Add(Me.lbl16)
        Me.fraPlanety.Controls.Add(Me.lbl11)
        Me.fraPlanety.Controls.Add(Me.lbl7)
        Me.fraPlanety.Controls.Add(Me.lbl4)
        Me.fraPlanety.Controls.Add(Me.lbl2)
        Me.fraPlanety.Controls.Add(Me.lbl105)
        Me.fraPlanety.Controls.Add(Me.lbl120)
        Me.fraPlanety.Controls.Add(Me.lbl66)
        Me.fraPlanety.Controls.Add(Me.lbl78)
        Me.fraPlanety.Controls.Add(Me.lbl55)
        Me.fraPlanety.Controls.Add(Me.lbl36)
        Me.fraPlanety.Controls.Add(Me.lbl45)
        Me.fraPlanety.Controls.Add(Me.lbl91)
        Me.fraPlanety.Controls.Add(Me.lbl28)
        Me.fraPlanety.Controls.Add(Me.lbl133)
        Me.fraPlanety.Controls.Add(Me.lbl21)
        Me.fraPlanety.Controls.Add(Me.lbl121)
        Me.fraPlanety.Controls.Add(Me.lbl15)
        Me.fraPlanety.Controls.Add(Me.lbl132)
        Me.fraPlanety.Controls.Add(Me.lbl10)
        Me.fraPlanety.Controls.Add(Me.lbl122)
        Me.fraPlanety.Controls.Add(Me.lbl6)
        Me.fraPlanety.Controls.Add(Me.lbl131)
        Me.fraPlanety.Controls.Add(Me.lbl3)
        Me.fraPlanety.Controls.Add(Me.lbl123)
        Me.fraPlanety.Controls.Add(Me.lbl1)
        Me.fraPlanety.Controls.Add(Me.lbl130)
        Me.fraPlanety.Controls.Add(Me.lbl0)
        Me.fraPlanety.Controls.Add(Me.lbl124)
        Me.fraPlanety.Controls.Add(Me.lbl129)
        Me.fraPlanety.Controls.Add(Me.lbl125)
        Me.fraPlanety.Controls.Add(Me.lbl128)
        Me.fraPlanety.Controls.Add(Me.lbl126)
        Me.fraPlanety.Controls.Add(Me.NumericUpDown24)
        Me.fraPlanety.Controls.Add(Me.lbl127)
        Me.fraPlanety.Controls.Add(Me.lblPlaneta3)
        Me.fraPlanety.Controls.Add(Me.lblPlaneta2)
        Me.fraPlanety.Controls.Add(Me.lblPlaneta1)
        Me.fraPlanety.Controls.Add(Me.lblPlaneta4)
        Me.fraPlanety.Controls.Add(Me.lblPlanety1)
        Me.fraPlanety.Controls.Add(Me.lblPlanety13)
        Me.fraPlanety.Controls.Add(Me.lblPlanety14)
        Me.fraPlanety.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.fraPlanety.ForeColor = System.Drawing.Color.White
        Me.fraPlanety.Location = New System.Drawing.Point(12, 13)
        Me.fraPlanety.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.fraPlanety.Name = "fraPlanety"
        Me.fraPlanety.Padding = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.fraPlanety.Size = New System.Drawing.Size(777, 512)
        Me.fraPlanety.TabIndex = 29
        Me.fraPlanety.TabStop = False
        Me.fraPlanety.Text = " Zakres działania aspektów między planetami w horoskopach pojedynczych - orby  w " & _
    "°"
        '
        'lblPlaneta13
        '
        Me.lblPlaneta13.AutoSize = True
        Me.lblPlaneta13.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lblPlaneta13.Font = New System.Drawing.Font("Astrolog1", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPlaneta13.ForeColor = System.Drawing.Color.Red
        Me.lblPlaneta13.Location = New System.Drawing.Point(572, 350)
        Me.lblPlaneta13.Name = "lblPlaneta13"
        Me.lblPlaneta13.Size = New System.Drawing.Size(37, 27)
        Me.lblPlaneta13.TabIndex = 150
        Me.lblPlaneta13.Text = "-"
        Me.lblPlaneta13.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl152
        '
        Me.lbl152.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl152.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lbl152.Location = New System.Drawing.Point(40, 456)
        Me.lbl152.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.lbl152.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.lbl152.Name = "lbl152"
        Me.lbl152.Size = New System.Drawing.Size(40, 25)
        Me.lbl152.TabIndex = 154
        Me.lbl152.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblPlaneta17
        '
        Me.lblPlaneta17.AutoSize = True
        Me.lblPlaneta17.Font = New System.Drawing.Font("Astrolog1", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPlaneta17.ForeColor = System.Drawing.Color.White
        Me.lblPlaneta17.Location = New System.Drawing.Point(735, 456)
        Me.lblPlaneta17.Name = "lblPlaneta17"
        Me.lblPlaneta17.Size = New System.Drawing.Size(37, 27)
        Me.lblPlaneta17.TabIndex = 149
        Me.lblPlaneta17.Text = "1"
        Me.lblPlaneta17.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblPlaneta26
        '
        Me.lblPlaneta26.AutoSize = True
        Me.lblPlaneta26.Font = New System.Drawing.Font("Astrolog1", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPlaneta26.ForeColor = System.Drawing.Color.White
        Me.lblPlaneta26.Location = New System.Drawing.Point(735, 476)
        Me.lblPlaneta26.Name = "lblPlaneta26"
        Me.lblPlaneta26.Size = New System.Drawing.Size(37, 27)
        Me.lblPlaneta26.TabIndex = 204
        Me.lblPlaneta26.Text = "T"
        Me.lblPlaneta26.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblPlaneta0
        '
        Me.lblPlaneta0.AutoSize = True
        Me.lblPlaneta0.Font = New System.Drawing.Font("Astrolog5", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPlaneta0.ForeColor = System.Drawing.Color.White
        Me.lblPlaneta0.Location = New System.Drawing.Point(640, 350)
        Me.lblPlaneta0.Name = "lblPlaneta0"
        Me.lblPlaneta0.Size = New System.Drawing.Size(40, 27)
        Me.lblPlaneta0.TabIndex = 197
        Me.lblPlaneta0.Text = "P"
        Me.lblPlaneta0.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblPlaneta19
        '
        Me.lblPlaneta19.AutoSize = True
        Me.lblPlaneta19.Font = New System.Drawing.Font("Astrolog5", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPlaneta19.ForeColor = System.Drawing.Color.White
        Me.lblPlaneta19.Location = New System.Drawing.Point(604, 350)
        Me.lblPlaneta19.Name = "lblPlaneta19"
        Me.lblPlaneta19.Size = New System.Drawing.Size(37, 27)
        Me.lblPlaneta19.TabIndex = 196
        Me.lblPlaneta19.Text = "$"
        Me.lblPlaneta19.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblPlaneta24
        '
        Me.lblPlaneta24.AutoSize = True
        Me.lblPlaneta24.Font = New System.Drawing.Font("Astrolog1", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPlaneta24.ForeColor = System.Drawing.Color.White
        Me.lblPlaneta24.Location = New System.Drawing.Point(735, 402)
        Me.lblPlaneta24.Name = "lblPlaneta24"
        Me.lblPlaneta24.Size = New System.Drawing.Size(37, 27)
        Me.lblPlaneta24.TabIndex = 202
        Me.lblPlaneta24.Text = "R"
        Me.lblPlaneta24.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblPlaneta25
        '
        Me.lblPlaneta25.AutoSize = True
        Me.lblPlaneta25.Font = New System.Drawing.Font("Astrolog1", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPlaneta25.ForeColor = System.Drawing.Color.White
        Me.lblPlaneta25.Location = New System.Drawing.Point(735, 429)
        Me.lblPlaneta25.Name = "lblPlaneta25"
        Me.lblPlaneta25.Size = New System.Drawing.Size(37, 27)
        Me.lblPlaneta25.TabIndex = 203
        Me.lblPlaneta25.Text = "S"
        Me.lblPlaneta25.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblDom12
        '
        Me.lblDom12.AutoSize = True
        Me.lblDom12.Font = New System.Drawing.Font("Arial", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblDom12.ForeColor = System.Drawing.Color.White
        Me.lblDom12.Location = New System.Drawing.Point(709, 376)
        Me.lblDom12.Name = "lblDom12"
        Me.lblDom12.Size = New System.Drawing.Size(38, 27)
        Me.lblDom12.TabIndex = 200
        Me.lblDom12.Text = "12"
        Me.lblDom12.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblDom3
        '
        Me.lblDom3.AutoSize = True
        Me.lblDom3.Font = New System.Drawing.Font("Arial", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblDom3.ForeColor = System.Drawing.Color.White
        Me.lblDom3.Location = New System.Drawing.Point(666, 376)
        Me.lblDom3.Name = "lblDom3"
        Me.lblDom3.Size = New System.Drawing.Size(25, 27)
        Me.lblDom3.TabIndex = 198
        Me.lblDom3.Text = "3"
        Me.lblDom3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblDom11
        '
        Me.lblDom11.AutoSize = True
        Me.lblDom11.Font = New System.Drawing.Font("Arial", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblDom11.ForeColor = System.Drawing.Color.White
        Me.lblDom11.Location = New System.Drawing.Point(684, 376)
        Me.lblDom11.Name = "lblDom11"
        Me.lblDom11.Size = New System.Drawing.Size(36, 27)
        Me.lblDom11.TabIndex = 199
        Me.lblDom11.Text = "11"
        Me.lblDom11.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblPlaneta18
        '
        Me.lblPlaneta18.AutoSize = True
        Me.lblPlaneta18.Font = New System.Drawing.Font("Astrolog1", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPlaneta18.ForeColor = System.Drawing.Color.White
        Me.lblPlaneta18.Location = New System.Drawing.Point(684, 402)
        Me.lblPlaneta18.Name = "lblPlaneta18"
        Me.lblPlaneta18.Size = New System.Drawing.Size(37, 27)
        Me.lblPlaneta18.TabIndex = 201
        Me.lblPlaneta18.Text = "3"
        Me.lblPlaneta18.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblPlaneta18.Visible = False
        '
        'lbl151
        '
        Me.lbl151.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl151.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lbl151.Location = New System.Drawing.Point(40, 430)
        Me.lbl151.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.lbl151.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.lbl151.Name = "lbl151"
        Me.lbl151.Size = New System.Drawing.Size(40, 25)
        Me.lbl151.TabIndex = 152
        Me.lbl151.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lbl150
        '
        Me.lbl150.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl150.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lbl150.Location = New System.Drawing.Point(40, 404)
        Me.lbl150.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.lbl150.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.lbl150.Name = "lbl150"
        Me.lbl150.Size = New System.Drawing.Size(40, 25)
        Me.lbl150.TabIndex = 157
        Me.lbl150.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lbl149
        '
        Me.lbl149.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl149.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lbl149.Location = New System.Drawing.Point(40, 378)
        Me.lbl149.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.lbl149.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.lbl149.Name = "lbl149"
        Me.lbl149.Size = New System.Drawing.Size(40, 25)
        Me.lbl149.TabIndex = 158
        Me.lbl149.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblDom2
        '
        Me.lblDom2.AutoSize = True
        Me.lblDom2.Font = New System.Drawing.Font("Arial", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblDom2.ForeColor = System.Drawing.Color.White
        Me.lblDom2.Location = New System.Drawing.Point(646, 376)
        Me.lblDom2.Name = "lblDom2"
        Me.lblDom2.Size = New System.Drawing.Size(25, 27)
        Me.lblDom2.TabIndex = 195
        Me.lblDom2.Text = "2"
        Me.lblDom2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblPlanety16
        '
        Me.lblPlanety16.AutoSize = True
        Me.lblPlanety16.Font = New System.Drawing.Font("Astrolog1", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPlanety16.ForeColor = System.Drawing.Color.White
        Me.lblPlanety16.Location = New System.Drawing.Point(4, 430)
        Me.lblPlanety16.Name = "lblPlanety16"
        Me.lblPlanety16.Size = New System.Drawing.Size(37, 27)
        Me.lblPlanety16.TabIndex = 185
        Me.lblPlanety16.Text = "0"
        Me.lblPlanety16.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblPlanety15
        '
        Me.lblPlanety15.AutoSize = True
        Me.lblPlanety15.Font = New System.Drawing.Font("Astrolog1", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPlanety15.ForeColor = System.Drawing.Color.White
        Me.lblPlanety15.Location = New System.Drawing.Point(4, 402)
        Me.lblPlanety15.Name = "lblPlanety15"
        Me.lblPlanety15.Size = New System.Drawing.Size(37, 27)
        Me.lblPlanety15.TabIndex = 184
        Me.lblPlanety15.Text = "/"
        Me.lblPlanety15.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblPlanety8
        '
        Me.lblPlanety8.AutoSize = True
        Me.lblPlanety8.Font = New System.Drawing.Font("Astrolog1", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPlanety8.ForeColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lblPlanety8.Location = New System.Drawing.Point(4, 222)
        Me.lblPlanety8.Name = "lblPlanety8"
        Me.lblPlanety8.Size = New System.Drawing.Size(37, 27)
        Me.lblPlanety8.TabIndex = 181
        Me.lblPlanety8.Text = "("
        Me.lblPlanety8.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblPlanety12
        '
        Me.lblPlanety12.AutoSize = True
        Me.lblPlanety12.Font = New System.Drawing.Font("Astrolog1", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPlanety12.ForeColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lblPlanety12.Location = New System.Drawing.Point(4, 326)
        Me.lblPlanety12.Name = "lblPlanety12"
        Me.lblPlanety12.Size = New System.Drawing.Size(37, 27)
        Me.lblPlanety12.TabIndex = 180
        Me.lblPlanety12.Text = ","
        Me.lblPlanety12.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblPlanety11
        '
        Me.lblPlanety11.AutoSize = True
        Me.lblPlanety11.Font = New System.Drawing.Font("Astrolog1", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPlanety11.ForeColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lblPlanety11.Location = New System.Drawing.Point(4, 300)
        Me.lblPlanety11.Name = "lblPlanety11"
        Me.lblPlanety11.Size = New System.Drawing.Size(37, 27)
        Me.lblPlanety11.TabIndex = 179
        Me.lblPlanety11.Text = "+"
        Me.lblPlanety11.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblPlanety10
        '
        Me.lblPlanety10.AutoSize = True
        Me.lblPlanety10.Font = New System.Drawing.Font("Astrolog1", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPlanety10.ForeColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lblPlanety10.Location = New System.Drawing.Point(4, 274)
        Me.lblPlanety10.Name = "lblPlanety10"
        Me.lblPlanety10.Size = New System.Drawing.Size(37, 27)
        Me.lblPlanety10.TabIndex = 178
        Me.lblPlanety10.Text = "*"
        Me.lblPlanety10.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblPlanety9
        '
        Me.lblPlanety9.AutoSize = True
        Me.lblPlanety9.Font = New System.Drawing.Font("Astrolog1", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPlanety9.ForeColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lblPlanety9.Location = New System.Drawing.Point(4, 246)
        Me.lblPlanety9.Name = "lblPlanety9"
        Me.lblPlanety9.Size = New System.Drawing.Size(37, 27)
        Me.lblPlanety9.TabIndex = 177
        Me.lblPlanety9.Text = ")"
        Me.lblPlanety9.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblPlanety7
        '
        Me.lblPlanety7.AutoSize = True
        Me.lblPlanety7.Font = New System.Drawing.Font("Astrolog1", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPlanety7.ForeColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lblPlanety7.Location = New System.Drawing.Point(4, 199)
        Me.lblPlanety7.Name = "lblPlanety7"
        Me.lblPlanety7.Size = New System.Drawing.Size(37, 27)
        Me.lblPlanety7.TabIndex = 176
        Me.lblPlanety7.Text = "'"
        Me.lblPlanety7.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblPlanety6
        '
        Me.lblPlanety6.AutoSize = True
        Me.lblPlanety6.Font = New System.Drawing.Font("Astrolog1", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPlanety6.ForeColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lblPlanety6.Location = New System.Drawing.Point(4, 171)
        Me.lblPlanety6.Name = "lblPlanety6"
        Me.lblPlanety6.Size = New System.Drawing.Size(37, 27)
        Me.lblPlanety6.TabIndex = 175
        Me.lblPlanety6.Text = "&&"
        Me.lblPlanety6.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblPlanety5
        '
        Me.lblPlanety5.AutoSize = True
        Me.lblPlanety5.Font = New System.Drawing.Font("Astrolog1", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPlanety5.ForeColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lblPlanety5.Location = New System.Drawing.Point(4, 144)
        Me.lblPlanety5.Name = "lblPlanety5"
        Me.lblPlanety5.Size = New System.Drawing.Size(37, 27)
        Me.lblPlanety5.TabIndex = 174
        Me.lblPlanety5.Text = "%"
        Me.lblPlanety5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblPlanety4
        '
        Me.lblPlanety4.AutoSize = True
        Me.lblPlanety4.Font = New System.Drawing.Font("Astrolog1", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPlanety4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lblPlanety4.Location = New System.Drawing.Point(4, 118)
        Me.lblPlanety4.Name = "lblPlanety4"
        Me.lblPlanety4.Size = New System.Drawing.Size(37, 27)
        Me.lblPlanety4.TabIndex = 173
        Me.lblPlanety4.Text = "$"
        Me.lblPlanety4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblPlanety3
        '
        Me.lblPlanety3.AutoSize = True
        Me.lblPlanety3.Font = New System.Drawing.Font("Astrolog1", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPlanety3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lblPlanety3.Location = New System.Drawing.Point(4, 91)
        Me.lblPlanety3.Name = "lblPlanety3"
        Me.lblPlanety3.Size = New System.Drawing.Size(37, 27)
        Me.lblPlanety3.TabIndex = 172
        Me.lblPlanety3.Text = "#"
        Me.lblPlanety3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl136
        '
        Me.lbl136.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl136.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lbl136.Location = New System.Drawing.Point(40, 40)
        Me.lbl136.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.lbl136.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.lbl136.Name = "lbl136"
        Me.lbl136.Size = New System.Drawing.Size(40, 25)
        Me.lbl136.TabIndex = 171
        Me.lbl136.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblPlanety17
        '
        Me.lblPlanety17.AutoSize = True
        Me.lblPlanety17.Font = New System.Drawing.Font("Astrolog1", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPlanety17.ForeColor = System.Drawing.Color.White
        Me.lblPlanety17.Location = New System.Drawing.Point(4, 456)
        Me.lblPlanety17.Name = "lblPlanety17"
        Me.lblPlanety17.Size = New System.Drawing.Size(37, 27)
        Me.lblPlanety17.TabIndex = 156
        Me.lblPlanety17.Text = "1"
        Me.lblPlanety17.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl137
        '
        Me.lbl137.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl137.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lbl137.Location = New System.Drawing.Point(40, 66)
        Me.lbl137.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.lbl137.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.lbl137.Name = "lbl137"
        Me.lbl137.Size = New System.Drawing.Size(40, 25)
        Me.lbl137.TabIndex = 170
        Me.lbl137.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblPlanety2
        '
        Me.lblPlanety2.AutoSize = True
        Me.lblPlanety2.Font = New System.Drawing.Font("Astrolog1", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPlanety2.ForeColor = System.Drawing.Color.Yellow
        Me.lblPlanety2.Location = New System.Drawing.Point(4, 66)
        Me.lblPlanety2.Name = "lblPlanety2"
        Me.lblPlanety2.Size = New System.Drawing.Size(37, 27)
        Me.lblPlanety2.TabIndex = 155
        Me.lblPlanety2.Text = """"
        Me.lblPlanety2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblPlaneta14
        '
        Me.lblPlaneta14.AutoSize = True
        Me.lblPlaneta14.Font = New System.Drawing.Font("Astrolog1", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPlaneta14.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lblPlaneta14.Location = New System.Drawing.Point(614, 376)
        Me.lblPlaneta14.Name = "lblPlaneta14"
        Me.lblPlaneta14.Size = New System.Drawing.Size(37, 27)
        Me.lblPlaneta14.TabIndex = 151
        Me.lblPlaneta14.Text = "."
        Me.lblPlaneta14.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl138
        '
        Me.lbl138.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl138.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lbl138.Location = New System.Drawing.Point(40, 92)
        Me.lbl138.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.lbl138.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.lbl138.Name = "lbl138"
        Me.lbl138.Size = New System.Drawing.Size(40, 25)
        Me.lbl138.TabIndex = 169
        Me.lbl138.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lbl139
        '
        Me.lbl139.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl139.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lbl139.Location = New System.Drawing.Point(40, 118)
        Me.lbl139.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.lbl139.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.lbl139.Name = "lbl139"
        Me.lbl139.Size = New System.Drawing.Size(40, 25)
        Me.lbl139.TabIndex = 168
        Me.lbl139.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblPlaneta16
        '
        Me.lblPlaneta16.AutoSize = True
        Me.lblPlaneta16.Font = New System.Drawing.Font("Astrolog1", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPlaneta16.ForeColor = System.Drawing.Color.White
        Me.lblPlaneta16.Location = New System.Drawing.Point(694, 429)
        Me.lblPlaneta16.Name = "lblPlaneta16"
        Me.lblPlaneta16.Size = New System.Drawing.Size(37, 27)
        Me.lblPlaneta16.TabIndex = 148
        Me.lblPlaneta16.Text = "0"
        Me.lblPlaneta16.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl140
        '
        Me.lbl140.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl140.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lbl140.Location = New System.Drawing.Point(40, 144)
        Me.lbl140.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.lbl140.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.lbl140.Name = "lbl140"
        Me.lbl140.Size = New System.Drawing.Size(40, 25)
        Me.lbl140.TabIndex = 167
        Me.lbl140.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblPlaneta15
        '
        Me.lblPlaneta15.AutoSize = True
        Me.lblPlaneta15.Font = New System.Drawing.Font("Astrolog1", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPlaneta15.ForeColor = System.Drawing.Color.White
        Me.lblPlaneta15.Location = New System.Drawing.Point(653, 402)
        Me.lblPlaneta15.Name = "lblPlaneta15"
        Me.lblPlaneta15.Size = New System.Drawing.Size(37, 27)
        Me.lblPlaneta15.TabIndex = 147
        Me.lblPlaneta15.Text = "/"
        Me.lblPlaneta15.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblPlaneta12
        '
        Me.lblPlaneta12.AutoSize = True
        Me.lblPlaneta12.Font = New System.Drawing.Font("Astrolog1", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPlaneta12.ForeColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lblPlaneta12.Location = New System.Drawing.Point(532, 324)
        Me.lblPlaneta12.Name = "lblPlaneta12"
        Me.lblPlaneta12.Size = New System.Drawing.Size(37, 27)
        Me.lblPlaneta12.TabIndex = 146
        Me.lblPlaneta12.Text = ","
        Me.lblPlaneta12.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl141
        '
        Me.lbl141.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl141.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lbl141.Location = New System.Drawing.Point(40, 170)
        Me.lbl141.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.lbl141.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.lbl141.Name = "lbl141"
        Me.lbl141.Size = New System.Drawing.Size(40, 25)
        Me.lbl141.TabIndex = 166
        Me.lbl141.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblPlaneta11
        '
        Me.lblPlaneta11.AutoSize = True
        Me.lblPlaneta11.Font = New System.Drawing.Font("Astrolog1", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPlaneta11.ForeColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lblPlaneta11.Location = New System.Drawing.Point(496, 297)
        Me.lblPlaneta11.Name = "lblPlaneta11"
        Me.lblPlaneta11.Size = New System.Drawing.Size(37, 27)
        Me.lblPlaneta11.TabIndex = 145
        Me.lblPlaneta11.Text = "+"
        Me.lblPlaneta11.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl148
        '
        Me.lbl148.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl148.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lbl148.Location = New System.Drawing.Point(40, 352)
        Me.lbl148.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.lbl148.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.lbl148.Name = "lbl148"
        Me.lbl148.Size = New System.Drawing.Size(40, 25)
        Me.lbl148.TabIndex = 159
        Me.lbl148.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblPlaneta10
        '
        Me.lblPlaneta10.AutoSize = True
        Me.lblPlaneta10.Font = New System.Drawing.Font("Astrolog1", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPlaneta10.ForeColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lblPlaneta10.Location = New System.Drawing.Point(455, 273)
        Me.lblPlaneta10.Name = "lblPlaneta10"
        Me.lblPlaneta10.Size = New System.Drawing.Size(37, 27)
        Me.lblPlaneta10.TabIndex = 144
        Me.lblPlaneta10.Text = "*"
        Me.lblPlaneta10.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl142
        '
        Me.lbl142.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl142.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lbl142.Location = New System.Drawing.Point(40, 196)
        Me.lbl142.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.lbl142.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.lbl142.Name = "lbl142"
        Me.lbl142.Size = New System.Drawing.Size(40, 25)
        Me.lbl142.TabIndex = 165
        Me.lbl142.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblPlaneta9
        '
        Me.lblPlaneta9.AutoSize = True
        Me.lblPlaneta9.Font = New System.Drawing.Font("Astrolog1", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPlaneta9.ForeColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lblPlaneta9.Location = New System.Drawing.Point(412, 248)
        Me.lblPlaneta9.Name = "lblPlaneta9"
        Me.lblPlaneta9.Size = New System.Drawing.Size(37, 27)
        Me.lblPlaneta9.TabIndex = 143
        Me.lblPlaneta9.Text = ")"
        Me.lblPlaneta9.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl147
        '
        Me.lbl147.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl147.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lbl147.Location = New System.Drawing.Point(40, 326)
        Me.lbl147.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.lbl147.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.lbl147.Name = "lbl147"
        Me.lbl147.Size = New System.Drawing.Size(40, 25)
        Me.lbl147.TabIndex = 160
        Me.lbl147.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblPlaneta8
        '
        Me.lblPlaneta8.AutoSize = True
        Me.lblPlaneta8.Font = New System.Drawing.Font("Astrolog1", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPlaneta8.ForeColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lblPlaneta8.Location = New System.Drawing.Point(371, 220)
        Me.lblPlaneta8.Name = "lblPlaneta8"
        Me.lblPlaneta8.Size = New System.Drawing.Size(37, 27)
        Me.lblPlaneta8.TabIndex = 142
        Me.lblPlaneta8.Text = "("
        Me.lblPlaneta8.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl143
        '
        Me.lbl143.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl143.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lbl143.Location = New System.Drawing.Point(40, 222)
        Me.lbl143.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.lbl143.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.lbl143.Name = "lbl143"
        Me.lbl143.Size = New System.Drawing.Size(40, 25)
        Me.lbl143.TabIndex = 164
        Me.lbl143.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblPlaneta7
        '
        Me.lblPlaneta7.AutoSize = True
        Me.lblPlaneta7.Font = New System.Drawing.Font("Astrolog1", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPlaneta7.ForeColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lblPlaneta7.Location = New System.Drawing.Point(328, 196)
        Me.lblPlaneta7.Name = "lblPlaneta7"
        Me.lblPlaneta7.Size = New System.Drawing.Size(37, 27)
        Me.lblPlaneta7.TabIndex = 141
        Me.lblPlaneta7.Text = "'"
        Me.lblPlaneta7.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl146
        '
        Me.lbl146.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl146.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lbl146.Location = New System.Drawing.Point(40, 300)
        Me.lbl146.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.lbl146.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.lbl146.Name = "lbl146"
        Me.lbl146.Size = New System.Drawing.Size(40, 25)
        Me.lbl146.TabIndex = 161
        Me.lbl146.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblPlaneta6
        '
        Me.lblPlaneta6.AutoSize = True
        Me.lblPlaneta6.Font = New System.Drawing.Font("Astrolog2", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPlaneta6.ForeColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lblPlaneta6.Location = New System.Drawing.Point(289, 169)
        Me.lblPlaneta6.Name = "lblPlaneta6"
        Me.lblPlaneta6.Size = New System.Drawing.Size(29, 23)
        Me.lblPlaneta6.TabIndex = 140
        Me.lblPlaneta6.Text = "&&"
        Me.lblPlaneta6.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl144
        '
        Me.lbl144.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl144.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lbl144.Location = New System.Drawing.Point(40, 248)
        Me.lbl144.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.lbl144.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.lbl144.Name = "lbl144"
        Me.lbl144.Size = New System.Drawing.Size(40, 25)
        Me.lbl144.TabIndex = 163
        Me.lbl144.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblPlaneta5
        '
        Me.lblPlaneta5.AutoSize = True
        Me.lblPlaneta5.Font = New System.Drawing.Font("Astrolog1", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPlaneta5.ForeColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lblPlaneta5.Location = New System.Drawing.Point(252, 143)
        Me.lblPlaneta5.Name = "lblPlaneta5"
        Me.lblPlaneta5.Size = New System.Drawing.Size(37, 27)
        Me.lblPlaneta5.TabIndex = 139
        Me.lblPlaneta5.Text = "%"
        Me.lblPlaneta5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl145
        '
        Me.lbl145.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl145.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lbl145.Location = New System.Drawing.Point(40, 274)
        Me.lbl145.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.lbl145.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.lbl145.Name = "lbl145"
        Me.lbl145.Size = New System.Drawing.Size(40, 25)
        Me.lbl145.TabIndex = 162
        Me.lbl145.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lbl135
        '
        Me.lbl135.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl135.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lbl135.Location = New System.Drawing.Point(696, 456)
        Me.lbl135.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.lbl135.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.lbl135.Name = "lbl135"
        Me.lbl135.Size = New System.Drawing.Size(40, 25)
        Me.lbl135.TabIndex = 134
        Me.lbl135.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lbl119
        '
        Me.lbl119.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl119.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lbl119.Location = New System.Drawing.Point(655, 430)
        Me.lbl119.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.lbl119.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.lbl119.Name = "lbl119"
        Me.lbl119.Size = New System.Drawing.Size(40, 25)
        Me.lbl119.TabIndex = 133
        Me.lbl119.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lbl134
        '
        Me.lbl134.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl134.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lbl134.Location = New System.Drawing.Point(655, 456)
        Me.lbl134.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.lbl134.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.lbl134.Name = "lbl134"
        Me.lbl134.Size = New System.Drawing.Size(40, 25)
        Me.lbl134.TabIndex = 132
        Me.lbl134.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lbl118
        '
        Me.lbl118.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl118.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lbl118.Location = New System.Drawing.Point(614, 430)
        Me.lbl118.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.lbl118.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.lbl118.Name = "lbl118"
        Me.lbl118.Size = New System.Drawing.Size(40, 25)
        Me.lbl118.TabIndex = 131
        Me.lbl118.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lbl104
        '
        Me.lbl104.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl104.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl104.Location = New System.Drawing.Point(614, 404)
        Me.lbl104.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.lbl104.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.lbl104.Name = "lbl104"
        Me.lbl104.Size = New System.Drawing.Size(40, 25)
        Me.lbl104.TabIndex = 130
        Me.lbl104.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lbl117
        '
        Me.lbl117.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl117.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lbl117.Location = New System.Drawing.Point(573, 430)
        Me.lbl117.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.lbl117.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.lbl117.Name = "lbl117"
        Me.lbl117.Size = New System.Drawing.Size(40, 25)
        Me.lbl117.TabIndex = 129
        Me.lbl117.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lbl103
        '
        Me.lbl103.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl103.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl103.Location = New System.Drawing.Point(573, 404)
        Me.lbl103.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.lbl103.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.lbl103.Name = "lbl103"
        Me.lbl103.Size = New System.Drawing.Size(40, 25)
        Me.lbl103.TabIndex = 128
        Me.lbl103.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lbl90
        '
        Me.lbl90.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl90.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lbl90.Location = New System.Drawing.Point(573, 378)
    End Sub

End Class
