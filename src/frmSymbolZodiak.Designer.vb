<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSymbolZodiak
    Inherits System.Windows.Forms.Form

    'Form esegue l'override del metodo Dispose per pulire l'elenco dei componenti.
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

    'Richiesto da Progettazione Windows Form
    Private components As System.ComponentModel.IContainer

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla con l'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
   Private Sub InitializeComponent()
        Me.lblOgień = New System.Windows.Forms.Label()
        Me.lblZiemia = New System.Windows.Forms.Label()
        Me.lblWoda = New System.Windows.Forms.Label()
        Me.lblPowietrze = New System.Windows.Forms.Label()
        Me.cmdExit = New System.Windows.Forms.Button()
        Me.lbl1 = New System.Windows.Forms.Label()
        Me.lbl3 = New System.Windows.Forms.Label()
        Me.lbl2 = New System.Windows.Forms.Label()
        Me.lbl4 = New System.Windows.Forms.Label()
        Me.lbl5 = New System.Windows.Forms.Label()
        Me.lbl6 = New System.Windows.Forms.Label()
        Me.lbl7 = New System.Windows.Forms.Label()
        Me.lbl8 = New System.Windows.Forms.Label()
        Me.lbl9 = New System.Windows.Forms.Label()
        Me.lbl10 = New System.Windows.Forms.Label()
        Me.lbl11 = New System.Windows.Forms.Label()
        Me.lbl12 = New System.Windows.Forms.Label()
        Me.lblWod = New System.Windows.Forms.Label()
        Me.lblRyb = New System.Windows.Forms.Label()
        Me.lblKoz = New System.Windows.Forms.Label()
        Me.lblStr = New System.Windows.Forms.Label()
        Me.lblWag = New System.Windows.Forms.Label()
        Me.lblPan = New System.Windows.Forms.Label()
        Me.lblLew = New System.Windows.Forms.Label()
        Me.lblSko = New System.Windows.Forms.Label()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.lblBar = New System.Windows.Forms.Label()
        Me.lblByk = New System.Windows.Forms.Label()
        Me.lblRak = New System.Windows.Forms.Label()
        Me.lblBli = New System.Windows.Forms.Label()
        Me.lblKardynalna = New System.Windows.Forms.Label()
        Me.lblStała = New System.Windows.Forms.Label()
        Me.lblZmienna = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'lblOgień
        '
        Me.lblOgień.AutoSize = True
        Me.lblOgień.BackColor = System.Drawing.Color.Transparent
        Me.lblOgień.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblOgień.ForeColor = System.Drawing.Color.Silver
        Me.lblOgień.Location = New System.Drawing.Point(100, 590)
        Me.lblOgień.Name = "lblOgień"
        Me.lblOgień.Size = New System.Drawing.Size(124, 23)
        Me.lblOgień.TabIndex = 12
        Me.lblOgień.Text = "Żywioł Ognia"
        '
        'lblZiemia
        '
        Me.lblZiemia.AutoSize = True
        Me.lblZiemia.BackColor = System.Drawing.Color.Transparent
        Me.lblZiemia.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblZiemia.ForeColor = System.Drawing.Color.Silver
        Me.lblZiemia.Location = New System.Drawing.Point(333, 590)
        Me.lblZiemia.Name = "lblZiemia"
        Me.lblZiemia.Size = New System.Drawing.Size(121, 23)
        Me.lblZiemia.TabIndex = 13
        Me.lblZiemia.Text = "Żywioł Ziemi"
        '
        'lblWoda
        '
        Me.lblWoda.AutoSize = True
        Me.lblWoda.BackColor = System.Drawing.Color.Transparent
        Me.lblWoda.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblWoda.ForeColor = System.Drawing.Color.Silver
        Me.lblWoda.Location = New System.Drawing.Point(799, 590)
        Me.lblWoda.Name = "lblWoda"
        Me.lblWoda.Size = New System.Drawing.Size(121, 23)
        Me.lblWoda.TabIndex = 14
        Me.lblWoda.Text = "Żywioł Wody"
        '
        'lblPowietrze
        '
        Me.lblPowietrze.AutoSize = True
        Me.lblPowietrze.BackColor = System.Drawing.Color.Transparent
        Me.lblPowietrze.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblPowietrze.ForeColor = System.Drawing.Color.Silver
        Me.lblPowietrze.Location = New System.Drawing.Point(552, 590)
        Me.lblPowietrze.Name = "lblPowietrze"
        Me.lblPowietrze.Size = New System.Drawing.Size(157, 23)
        Me.lblPowietrze.TabIndex = 15
        Me.lblPowietrze.Text = "Żywioł Powietrza"
        '
        'cmdExit
        '
        Me.cmdExit.BackColor = System.Drawing.SystemColors.Control
        Me.cmdExit.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdExit.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdExit.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.cmdExit.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.cmdExit.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdExit.Location = New System.Drawing.Point(897, 624)
        Me.cmdExit.Name = "cmdExit"
        Me.cmdExit.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdExit.Size = New System.Drawing.Size(81, 31)
        Me.cmdExit.TabIndex = 120
        Me.cmdExit.Text = "Zamknij"
        Me.cmdExit.UseVisualStyleBackColor = False
        '
        'lbl1
        '
        Me.lbl1.AutoSize = True
        Me.lbl1.BackColor = System.Drawing.Color.Transparent
        Me.lbl1.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lbl1.ForeColor = System.Drawing.Color.White
        Me.lbl1.Location = New System.Drawing.Point(124, 124)
        Me.lbl1.Name = "lbl1"
        Me.lbl1.Size = New System.Drawing.Size(62, 23)
        Me.lbl1.TabIndex = 121
        Me.lbl1.Text = "Baran"
        '
        'lbl3
        '
        Me.lbl3.BackColor = System.Drawing.Color.Transparent
        Me.lbl3.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lbl3.ForeColor = System.Drawing.Color.White
        Me.lbl3.Location = New System.Drawing.Point(580, 124)
        Me.lbl3.Name = "lbl3"
        Me.lbl3.Size = New System.Drawing.Size(87, 19)
        Me.lbl3.TabIndex = 122
        Me.lbl3.Text = "Bliźnięta               "
        '
        'lbl2
        '
        Me.lbl2.AutoSize = True
        Me.lbl2.BackColor = System.Drawing.Color.Transparent
        Me.lbl2.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lbl2.ForeColor = System.Drawing.Color.White
        Me.lbl2.Location = New System.Drawing.Point(369, 124)
        Me.lbl2.Name = "lbl2"
        Me.lbl2.Size = New System.Drawing.Size(43, 23)
        Me.lbl2.TabIndex = 123
        Me.lbl2.Text = "Byk"
        '
        'lbl4
        '
        Me.lbl4.AutoSize = True
        Me.lbl4.BackColor = System.Drawing.Color.Transparent
        Me.lbl4.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lbl4.ForeColor = System.Drawing.Color.White
        Me.lbl4.Location = New System.Drawing.Point(831, 124)
        Me.lbl4.Name = "lbl4"
        Me.lbl4.Size = New System.Drawing.Size(45, 23)
        Me.lbl4.TabIndex = 124
        Me.lbl4.Text = "Rak"
        '
        'lbl5
        '
        Me.lbl5.AutoSize = True
        Me.lbl5.BackColor = System.Drawing.Color.Transparent
        Me.lbl5.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lbl5.ForeColor = System.Drawing.Color.White
        Me.lbl5.Location = New System.Drawing.Point(124, 329)
        Me.lbl5.Name = "lbl5"
        Me.lbl5.Size = New System.Drawing.Size(46, 23)
        Me.lbl5.TabIndex = 125
        Me.lbl5.Text = "Lew"
        '
        'lbl6
        '
        Me.lbl6.AutoSize = True
        Me.lbl6.BackColor = System.Drawing.Color.Transparent
        Me.lbl6.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lbl6.ForeColor = System.Drawing.Color.White
        Me.lbl6.Location = New System.Drawing.Point(353, 329)
        Me.lbl6.Name = "lbl6"
        Me.lbl6.Size = New System.Drawing.Size(67, 23)
        Me.lbl6.TabIndex = 126
        Me.lbl6.Text = "Panna"
        '
        'lbl7
        '
        Me.lbl7.AutoSize = True
        Me.lbl7.BackColor = System.Drawing.Color.Transparent
        Me.lbl7.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lbl7.ForeColor = System.Drawing.Color.White
        Me.lbl7.Location = New System.Drawing.Point(591, 329)
        Me.lbl7.Name = "lbl7"
        Me.lbl7.Size = New System.Drawing.Size(61, 23)
        Me.lbl7.TabIndex = 127
        Me.lbl7.Text = "Waga"
        '
        'lbl8
        '
        Me.lbl8.AutoSize = True
        Me.lbl8.BackColor = System.Drawing.Color.Transparent
        Me.lbl8.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lbl8.ForeColor = System.Drawing.Color.White
        Me.lbl8.Location = New System.Drawing.Point(810, 329)
        Me.lbl8.Name = "lbl8"
        Me.lbl8.Size = New System.Drawing.Size(88, 23)
        Me.lbl8.TabIndex = 128
        Me.lbl8.Text = "Skorpion"
        '
        'lbl9
        '
        Me.lbl9.AutoSize = True
        Me.lbl9.BackColor = System.Drawing.Color.Transparent
        Me.lbl9.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lbl9.ForeColor = System.Drawing.Color.White
        Me.lbl9.Location = New System.Drawing.Point(114, 552)
        Me.lbl9.Name = "lbl9"
        Me.lbl9.Size = New System.Drawing.Size(81, 23)
        Me.lbl9.TabIndex = 129
        Me.lbl9.Text = "Strzelec"
        '
        'lbl10
        '
        Me.lbl10.AutoSize = True
        Me.lbl10.BackColor = System.Drawing.Color.Transparent
        Me.lbl10.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lbl10.ForeColor = System.Drawing.Color.White
        Me.lbl10.Location = New System.Drawing.Point(333, 552)
        Me.lbl10.Name = "lbl10"
        Me.lbl10.Size = New System.Drawing.Size(108, 23)
        Me.lbl10.TabIndex = 130
        Me.lbl10.Text = "Koziorożec"
        '
        'lbl11
        '
        Me.lbl11.AutoSize = True
        Me.lbl11.BackColor = System.Drawing.Color.Transparent
        Me.lbl11.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lbl11.ForeColor = System.Drawing.Color.White
        Me.lbl11.Location = New System.Drawing.Point(582, 552)
        Me.lbl11.Name = "lbl11"
        Me.lbl11.Size = New System.Drawing.Size(76, 23)
        Me.lbl11.TabIndex = 131
        Me.lbl11.Text = "Wodnik"
        '
        'lbl12
        '
        Me.lbl12.AutoSize = True
        Me.lbl12.BackColor = System.Drawing.Color.Transparent
        Me.lbl12.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lbl12.ForeColor = System.Drawing.Color.White
        Me.lbl12.Location = New System.Drawing.Point(831, 552)
        Me.lbl12.Name = "lbl12"
        Me.lbl12.Size = New System.Drawing.Size(55, 23)
        Me.lbl12.TabIndex = 132
        Me.lbl12.Text = "Ryby"
        '
        'lblWod
        '
        Me.lblWod.AutoSize = True
        Me.lblWod.BackColor = System.Drawing.Color.Transparent
        Me.lblWod.Font = New System.Drawing.Font("Astrolog1", 87.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblWod.ForeColor = System.Drawing.Color.Lime
        Me.lblWod.Location = New System.Drawing.Point(548, 424)
        Me.lblWod.Name = "lblWod"
        Me.lblWod.Size = New System.Drawing.Size(172, 128)
        Me.lblWod.TabIndex = 133
        Me.lblWod.Text = "A"
        '
        'lblRyb
        '
        Me.lblRyb.AutoSize = True
        Me.lblRyb.BackColor = System.Drawing.Color.Transparent
        Me.lblRyb.Font = New System.Drawing.Font("Astrolog1", 87.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRyb.ForeColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lblRyb.Location = New System.Drawing.Point(781, 424)
        Me.lblRyb.Name = "lblRyb"
        Me.lblRyb.Size = New System.Drawing.Size(172, 128)
        Me.lblRyb.TabIndex = 134
        Me.lblRyb.Text = "B"
        '
        'lblKoz
        '
        Me.lblKoz.AutoSize = True
        Me.lblKoz.BackColor = System.Drawing.Color.Transparent
        Me.lblKoz.Font = New System.Drawing.Font("Astrolog1", 87.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblKoz.ForeColor = System.Drawing.Color.Gold
        Me.lblKoz.Location = New System.Drawing.Point(315, 424)
        Me.lblKoz.Name = "lblKoz"
        Me.lblKoz.Size = New System.Drawing.Size(172, 128)
        Me.lblKoz.TabIndex = 135
        Me.lblKoz.Text = "?"
        '
        'lblStr
        '
        Me.lblStr.AutoSize = True
        Me.lblStr.BackColor = System.Drawing.Color.Transparent
        Me.lblStr.Font = New System.Drawing.Font("Astrolog1", 87.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblStr.ForeColor = System.Drawing.Color.Red
        Me.lblStr.Location = New System.Drawing.Point(82, 424)
        Me.lblStr.Name = "lblStr"
        Me.lblStr.Size = New System.Drawing.Size(172, 128)
        Me.lblStr.TabIndex = 136
        Me.lblStr.Text = ">"
        '
        'lblWag
        '
        Me.lblWag.AutoSize = True
        Me.lblWag.BackColor = System.Drawing.Color.Transparent
        Me.lblWag.Font = New System.Drawing.Font("Astrolog1", 87.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblWag.ForeColor = System.Drawing.Color.Lime
        Me.lblWag.Location = New System.Drawing.Point(548, 219)
        Me.lblWag.Name = "lblWag"
        Me.lblWag.Size = New System.Drawing.Size(172, 128)
        Me.lblWag.TabIndex = 137
        Me.lblWag.Text = "<"
        '
        'lblPan
        '
        Me.lblPan.AutoSize = True
        Me.lblPan.BackColor = System.Drawing.Color.Transparent
        Me.lblPan.Font = New System.Drawing.Font("Astrolog1", 87.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPan.ForeColor = System.Drawing.Color.Gold
        Me.lblPan.Location = New System.Drawing.Point(315, 219)
        Me.lblPan.Name = "lblPan"
        Me.lblPan.Size = New System.Drawing.Size(172, 128)
        Me.lblPan.TabIndex = 138
        Me.lblPan.Text = ";"
        '
        'lblLew
        '
        Me.lblLew.AutoSize = True
        Me.lblLew.BackColor = System.Drawing.Color.Transparent
        Me.lblLew.Font = New System.Drawing.Font("Astrolog1", 87.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLew.ForeColor = System.Drawing.Color.Red
        Me.lblLew.Location = New System.Drawing.Point(82, 219)
        Me.lblLew.Name = "lblLew"
        Me.lblLew.Size = New System.Drawing.Size(172, 128)
        Me.lblLew.TabIndex = 139
        Me.lblLew.Text = ":"
        '
        'lblSko
        '
        Me.lblSko.AutoSize = True
        Me.lblSko.BackColor = System.Drawing.Color.Transparent
        Me.lblSko.Font = New System.Drawing.Font("Astrolog1", 87.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSko.ForeColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lblSko.Location = New System.Drawing.Point(781, 219)
        Me.lblSko.Name = "lblSko"
        Me.lblSko.Size = New System.Drawing.Size(172, 128)
        Me.lblSko.TabIndex = 140
        Me.lblSko.Text = "="
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.BackColor = System.Drawing.Color.White
        Me.Label25.Font = New System.Drawing.Font("Astrolog1", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label25.ForeColor = System.Drawing.Color.Black
        Me.Label25.Location = New System.Drawing.Point(383, 274)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(0, 17)
        Me.Label25.TabIndex = 141
        '
        'lblBar
        '
        Me.lblBar.AutoSize = True
        Me.lblBar.BackColor = System.Drawing.Color.Transparent
        Me.lblBar.Font = New System.Drawing.Font("Astrolog1", 87.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblBar.ForeColor = System.Drawing.Color.Red
        Me.lblBar.Location = New System.Drawing.Point(82, 14)
        Me.lblBar.Name = "lblBar"
        Me.lblBar.Size = New System.Drawing.Size(172, 128)
        Me.lblBar.TabIndex = 142
        Me.lblBar.Text = "6"
        '
        'lblByk
        '
        Me.lblByk.AutoSize = True
        Me.lblByk.BackColor = System.Drawing.Color.Transparent
        Me.lblByk.Font = New System.Drawing.Font("Astrolog1", 87.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblByk.ForeColor = System.Drawing.Color.Gold
        Me.lblByk.Location = New System.Drawing.Point(315, 14)
        Me.lblByk.Name = "lblByk"
        Me.lblByk.Size = New System.Drawing.Size(172, 128)
        Me.lblByk.TabIndex = 143
        Me.lblByk.Text = "7"
        '
        'lblRak
        '
        Me.lblRak.AutoSize = True
        Me.lblRak.BackColor = System.Drawing.Color.Transparent
        Me.lblRak.Font = New System.Drawing.Font("Astrolog1", 87.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRak.ForeColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lblRak.Location = New System.Drawing.Point(781, 14)
        Me.lblRak.Name = "lblRak"
        Me.lblRak.Size = New System.Drawing.Size(172, 128)
        Me.lblRak.TabIndex = 144
        Me.lblRak.Text = "9"
        '
        'lblBli
        '
        Me.lblBli.AutoSize = True
        Me.lblBli.BackColor = System.Drawing.Color.Transparent
        Me.lblBli.Font = New System.Drawing.Font("Astrolog1", 87.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblBli.ForeColor = System.Drawing.Color.Lime
        Me.lblBli.Location = New System.Drawing.Point(548, 14)
        Me.lblBli.Name = "lblBli"
        Me.lblBli.Size = New System.Drawing.Size(172, 128)
        Me.lblBli.TabIndex = 145
        Me.lblBli.Text = "8"
        '
        'lblKardynalna
        '
        Me.lblKardynalna.BackColor = System.Drawing.Color.Transparent
        Me.lblKardynalna.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblKardynalna.ForeColor = System.Drawing.Color.Silver
        Me.lblKardynalna.Location = New System.Drawing.Point(12, 64)
        Me.lblKardynalna.Name = "lblKardynalna"
        Me.lblKardynalna.Size = New System.Drawing.Size(109, 47)
        Me.lblKardynalna.TabIndex = 146
        Me.lblKardynalna.Text = "Jakość kardynalna"
        '
        'lblStała
        '
        Me.lblStała.BackColor = System.Drawing.Color.Transparent
        Me.lblStała.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblStała.ForeColor = System.Drawing.Color.Silver
        Me.lblStała.Location = New System.Drawing.Point(12, 269)
        Me.lblStała.Name = "lblStała"
        Me.lblStała.Size = New System.Drawing.Size(74, 47)
        Me.lblStała.TabIndex = 147
        Me.lblStała.Text = "Jakość stała"
        '
        'lblZmienna
        '
        Me.lblZmienna.BackColor = System.Drawing.Color.Transparent
        Me.lblZmienna.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblZmienna.ForeColor = System.Drawing.Color.Silver
        Me.lblZmienna.Location = New System.Drawing.Point(12, 474)
        Me.lblZmienna.Name = "lblZmienna"
        Me.lblZmienna.Size = New System.Drawing.Size(86, 47)
        Me.lblZmienna.TabIndex = 148
        Me.lblZmienna.Text = "Jakość zmienna"
        '
        'frmSymbolZodiak
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.BackgroundImage = My.Resources.Resources.niebo0
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ClientSize = New System.Drawing.Size(990, 667)
        Me.ControlBox = False
        Me.Controls.Add(Me.lbl2)
        Me.Controls.Add(Me.lblZmienna)
        Me.Controls.Add(Me.lblStała)
        Me.Controls.Add(Me.lblKardynalna)
        Me.Controls.Add(Me.lbl12)
        Me.Controls.Add(Me.lbl11)
        Me.Controls.Add(Me.lbl10)
        Me.Controls.Add(Me.lbl9)
        Me.Controls.Add(Me.lbl8)
        Me.Controls.Add(Me.lbl7)
        Me.Controls.Add(Me.lbl5)
        Me.Controls.Add(Me.lbl6)
        Me.Controls.Add(Me.lbl4)
        Me.Controls.Add(Me.lbl3)
        Me.Controls.Add(Me.lbl1)
        Me.Controls.Add(Me.lblRak)
        Me.Controls.Add(Me.lblByk)
        Me.Controls.Add(Me.lblBar)
        Me.Controls.Add(Me.Label25)
        Me.Controls.Add(Me.lblSko)
        Me.Controls.Add(Me.lblLew)
        Me.Controls.Add(Me.lblPan)
        Me.Controls.Add(Me.lblWag)
        Me.Controls.Add(Me.lblStr)
        Me.Controls.Add(Me.lblKoz)
        Me.Controls.Add(Me.lblWod)
        Me.Controls.Add(Me.cmdExit)
        Me.Controls.Add(Me.lblPowietrze)
        Me.Controls.Add(Me.lblWoda)
        Me.Controls.Add(Me.lblZiemia)
        Me.Controls.Add(Me.lblOgień)
        Me.Controls.Add(Me.lblRyb)
        Me.Controls.Add(Me.lblBli)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "frmSymbolZodiak"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblOgień As System.Windows.Forms.Label
    Friend WithEvents lblZiemia As System.Windows.Forms.Label
    Friend WithEvents lblWoda As System.Windows.Forms.Label
    Friend WithEvents lblPowietrze As System.Windows.Forms.Label
    Public WithEvents cmdExit As System.Windows.Forms.Button
    Friend WithEvents lbl1 As System.Windows.Forms.Label
    Friend WithEvents lbl3 As System.Windows.Forms.Label
    Friend WithEvents lbl2 As System.Windows.Forms.Label
    Friend WithEvents lbl4 As System.Windows.Forms.Label
    Friend WithEvents lbl5 As System.Windows.Forms.Label
    Friend WithEvents lbl6 As System.Windows.Forms.Label
    Friend WithEvents lbl7 As System.Windows.Forms.Label
    Friend WithEvents lbl8 As System.Windows.Forms.Label
    Friend WithEvents lbl9 As System.Windows.Forms.Label
    Friend WithEvents lbl10 As System.Windows.Forms.Label
    Friend WithEvents lbl11 As System.Windows.Forms.Label
    Friend WithEvents lbl12 As System.Windows.Forms.Label
    Friend WithEvents lblWod As System.Windows.Forms.Label
    Friend WithEvents lblRyb As System.Windows.Forms.Label
    Friend WithEvents lblKoz As System.Windows.Forms.Label
    Friend WithEvents lblStr As System.Windows.Forms.Label
    Friend WithEvents lblWag As System.Windows.Forms.Label
    Friend WithEvents lblPan As System.Windows.Forms.Label
    Friend WithEvents lblLew As System.Windows.Forms.Label
    Friend WithEvents lblSko As System.Windows.Forms.Label
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents lblBar As System.Windows.Forms.Label
    Friend WithEvents lblByk As System.Windows.Forms.Label
    Friend WithEvents lblRak As System.Windows.Forms.Label
    Friend WithEvents lblBli As System.Windows.Forms.Label
    Friend WithEvents lblKardynalna As System.Windows.Forms.Label
    Friend WithEvents lblStała As System.Windows.Forms.Label
    Friend WithEvents lblZmienna As System.Windows.Forms.Label
End Class
