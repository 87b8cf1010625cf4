Partial Public Class frmZakres
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer. 
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart5()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmZakres))
        Me.optA10.Size = New System.Drawing.Size(43, 27)
        Me.optA10.TabIndex = 168
        Me.optA10.Text = "M"
        Me.optA10.UseVisualStyleBackColor = False
        '
        'optA9
        '
        Me.optA9.AutoSize = True
        Me.optA9.BackColor = System.Drawing.Color.Transparent
        Me.optA9.Font = New System.Drawing.Font("Astrolog1", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optA9.ForeColor = System.Drawing.Color.White
        Me.optA9.Location = New System.Drawing.Point(72, 115)
        Me.optA9.Name = "optA9"
        Me.optA9.Size = New System.Drawing.Size(43, 27)
        Me.optA9.TabIndex = 167
        Me.optA9.Text = "O"
        Me.optA9.UseVisualStyleBackColor = False
        '
        'optA8
        '
        Me.optA8.AutoSize = True
        Me.optA8.BackColor = System.Drawing.Color.Transparent
        Me.optA8.Font = New System.Drawing.Font("Astrolog1", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optA8.ForeColor = System.Drawing.Color.White
        Me.optA8.Location = New System.Drawing.Point(72, 85)
        Me.optA8.Name = "optA8"
        Me.optA8.Size = New System.Drawing.Size(43, 27)
        Me.optA8.TabIndex = 166
        Me.optA8.Text = "N"
        Me.optA8.UseVisualStyleBackColor = False
        '
        'optA7
        '
        Me.optA7.AutoSize = True
        Me.optA7.BackColor = System.Drawing.Color.Transparent
        Me.optA7.Font = New System.Drawing.Font("Astrolog1", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optA7.ForeColor = System.Drawing.Color.White
        Me.optA7.Location = New System.Drawing.Point(72, 55)
        Me.optA7.Name = "optA7"
        Me.optA7.Size = New System.Drawing.Size(43, 27)
        Me.optA7.TabIndex = 165
        Me.optA7.Text = "L"
        Me.optA7.UseVisualStyleBackColor = False
        '
        'optA6
        '
        Me.optA6.AutoSize = True
        Me.optA6.BackColor = System.Drawing.Color.Transparent
        Me.optA6.Font = New System.Drawing.Font("Astrolog1", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optA6.ForeColor = System.Drawing.Color.Red
        Me.optA6.Location = New System.Drawing.Point(17, 202)
        Me.optA6.Name = "optA6"
        Me.optA6.Size = New System.Drawing.Size(51, 33)
        Me.optA6.TabIndex = 164
        Me.optA6.Text = "I"
        Me.optA6.UseVisualStyleBackColor = False
        '
        'optA5
        '
        Me.optA5.AutoSize = True
        Me.optA5.BackColor = System.Drawing.Color.Transparent
        Me.optA5.Font = New System.Drawing.Font("Astrolog1", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optA5.ForeColor = System.Drawing.Color.Red
        Me.optA5.Location = New System.Drawing.Point(17, 172)
        Me.optA5.Name = "optA5"
        Me.optA5.Size = New System.Drawing.Size(51, 33)
        Me.optA5.TabIndex = 163
        Me.optA5.Text = "H"
        Me.optA5.UseVisualStyleBackColor = False
        '
        'optA4
        '
        Me.optA4.AutoSize = True
        Me.optA4.BackColor = System.Drawing.Color.Transparent
        Me.optA4.Font = New System.Drawing.Font("Astrolog1", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optA4.ForeColor = System.Drawing.Color.Lime
        Me.optA4.Location = New System.Drawing.Point(17, 142)
        Me.optA4.Name = "optA4"
        Me.optA4.Size = New System.Drawing.Size(51, 33)
        Me.optA4.TabIndex = 162
        Me.optA4.Text = "G"
        Me.optA4.UseVisualStyleBackColor = False
        '
        'optA3
        '
        Me.optA3.AutoSize = True
        Me.optA3.BackColor = System.Drawing.Color.Transparent
        Me.optA3.Font = New System.Drawing.Font("Astrolog1", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optA3.ForeColor = System.Drawing.Color.Red
        Me.optA3.Location = New System.Drawing.Point(17, 112)
        Me.optA3.Name = "optA3"
        Me.optA3.Size = New System.Drawing.Size(51, 33)
        Me.optA3.TabIndex = 161
        Me.optA3.Text = "F"
        Me.optA3.UseVisualStyleBackColor = False
        '
        'optA2
        '
        Me.optA2.AutoSize = True
        Me.optA2.BackColor = System.Drawing.Color.Transparent
        Me.optA2.Font = New System.Drawing.Font("Astrolog1", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optA2.ForeColor = System.Drawing.Color.Lime
        Me.optA2.Location = New System.Drawing.Point(17, 82)
        Me.optA2.Name = "optA2"
        Me.optA2.Size = New System.Drawing.Size(51, 33)
        Me.optA2.TabIndex = 160
        Me.optA2.Text = "E"
        Me.optA2.UseVisualStyleBackColor = False
        '
        'optA1
        '
        Me.optA1.AutoSize = True
        Me.optA1.BackColor = System.Drawing.Color.Transparent
        Me.optA1.Font = New System.Drawing.Font("Astrolog1", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optA1.ForeColor = System.Drawing.Color.Lime
        Me.optA1.Location = New System.Drawing.Point(17, 52)
        Me.optA1.Name = "optA1"
        Me.optA1.Size = New System.Drawing.Size(51, 33)
        Me.optA1.TabIndex = 159
        Me.optA1.Text = "D"
        Me.optA1.UseVisualStyleBackColor = False
        '
        'optA0
        '
        Me.optA0.AutoSize = True
        Me.optA0.BackColor = System.Drawing.Color.Transparent
        Me.optA0.Checked = True
        Me.optA0.Font = New System.Drawing.Font("Astrolog1", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optA0.ForeColor = System.Drawing.Color.Yellow
        Me.optA0.Location = New System.Drawing.Point(17, 22)
        Me.optA0.Name = "optA0"
        Me.optA0.Size = New System.Drawing.Size(51, 33)
        Me.optA0.TabIndex = 158
        Me.optA0.TabStop = True
        Me.optA0.Text = "C"
        Me.optA0.UseVisualStyleBackColor = False
        '
        'cmdOK
        '
        Me.cmdOK.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.cmdOK.BackgroundImage = CType(resources.GetObject("cmdOK.BackgroundImage"), System.Drawing.Image)
        Me.cmdOK.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.cmdOK.Enabled = False
        Me.cmdOK.FlatAppearance.BorderSize = 2
        Me.cmdOK.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdOK.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.cmdOK.ForeColor = System.Drawing.Color.White
        Me.cmdOK.Location = New System.Drawing.Point(883, 532)
        Me.cmdOK.Name = "cmdOK"
        Me.cmdOK.Size = New System.Drawing.Size(87, 33)
        Me.cmdOK.TabIndex = 158
        Me.cmdOK.Text = "OK"
        Me.cmdOK.UseVisualStyleBackColor = False
        '
        'cmdAnuluj
        '
        Me.cmdAnuluj.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.cmdAnuluj.BackgroundImage = CType(resources.GetObject("cmdAnuluj.BackgroundImage"), System.Drawing.Image)
        Me.cmdAnuluj.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.cmdAnuluj.FlatAppearance.BorderSize = 2
        Me.cmdAnuluj.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdAnuluj.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.cmdAnuluj.ForeColor = System.Drawing.Color.White
        Me.cmdAnuluj.Location = New System.Drawing.Point(884, 609)
        Me.cmdAnuluj.Name = "cmdAnuluj"
        Me.cmdAnuluj.Size = New System.Drawing.Size(87, 33)
        Me.cmdAnuluj.TabIndex = 159
        Me.cmdAnuluj.Text = "Anuluj"
        Me.cmdAnuluj.UseVisualStyleBackColor = False
        '
        'cmdZapisz
        '
        Me.cmdZapisz.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.cmdZapisz.BackgroundImage = CType(resources.GetObject("cmdZapisz.BackgroundImage"), System.Drawing.Image)
        Me.cmdZapisz.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.cmdZapisz.Enabled = False
        Me.cmdZapisz.FlatAppearance.BorderSize = 2
        Me.cmdZapisz.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdZapisz.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.cmdZapisz.ForeColor = System.Drawing.Color.White
        Me.cmdZapisz.Location = New System.Drawing.Point(884, 570)
        Me.cmdZapisz.Name = "cmdZapisz"
        Me.cmdZapisz.Size = New System.Drawing.Size(87, 33)
        Me.cmdZapisz.TabIndex = 160
        Me.cmdZapisz.Text = "Zapisz"
        Me.cmdZapisz.UseVisualStyleBackColor = False
        '
        'lblDom
        '
        Me.lblDom.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lblDom.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblDom.Location = New System.Drawing.Point(474, 621)
        Me.lblDom.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.lblDom.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.lblDom.Name = "lblDom"
        Me.lblDom.Size = New System.Drawing.Size(42, 29)
        Me.lblDom.TabIndex = 1
        Me.lblDom.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.lblDom.Value = New Decimal(New Integer() {10, 0, 0, 0})
        '
        'lblProcent1
        '
        Me.lblProcent1.BackColor = System.Drawing.Color.Transparent
        Me.lblProcent1.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblProcent1.ForeColor = System.Drawing.Color.White
        Me.lblProcent1.Location = New System.Drawing.Point(264, 596)
        Me.lblProcent1.Name = "lblProcent1"
        Me.lblProcent1.Size = New System.Drawing.Size(305, 46)
        Me.lblProcent1.TabIndex = 161
        Me.lblProcent1.Text = "Zakres końca domu interpretowany już jako dom następny:"
        '
        'lblProcent2
        '
        Me.lblProcent2.AutoSize = True
        Me.lblProcent2.BackColor = System.Drawing.Color.Transparent
        Me.lblProcent2.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblProcent2.ForeColor = System.Drawing.Color.White
        Me.lblProcent2.Location = New System.Drawing.Point(522, 623)
        Me.lblProcent2.Name = "lblProcent2"
        Me.lblProcent2.Size = New System.Drawing.Size(27, 23)
        Me.lblProcent2.TabIndex = 186
        Me.lblProcent2.Text = "%"
        '
        'lblDomy
        '
        Me.lblDomy.AutoSize = True
        Me.lblDomy.Font = New System.Drawing.Font("Arial", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblDomy.ForeColor = System.Drawing.Color.White
        Me.lblDomy.Location = New System.Drawing.Point(646, 376)
        Me.lblDomy.Name = "lblDomy"
        Me.lblDomy.Size = New System.Drawing.Size(25, 27)
        Me.lblDomy.TabIndex = 195
        Me.lblDomy.Text = "2"
        Me.lblDomy.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'frmZakres
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.BackgroundImage = My.Resources.Resources.niebo_blue
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ClientSize = New System.Drawing.Size(990, 667)
        Me.Controls.Add(Me.cmdZmien)
        Me.Controls.Add(Me.chkZbiorczy)
        Me.Controls.Add(Me.lblProcent2)
        Me.Controls.Add(Me.cmdUsun)
        Me.Controls.Add(Me.lblDom)
        Me.Controls.Add(Me.cmdDodaj)
        Me.Controls.Add(Me.lblProcent1)
        Me.Controls.Add(Me.cboZakres)
        Me.Controls.Add(Me.lblZakres)
        Me.Controls.Add(Me.cmdZapisz)
        Me.Controls.Add(Me.cmdAnuluj)
        Me.Controls.Add(Me.cmdOK)
        Me.Controls.Add(Me.fraAspekty)
        Me.Controls.Add(Me.optH4)
        Me.Controls.Add(Me.fraPlanety)
        Me.Controls.Add(Me.optH3)
        Me.Controls.Add(Me.optH0)
        Me.Controls.Add(Me.optH1)
        Me.Controls.Add(Me.optH2)
        Me.Controls.Add(Me.fraZbiorczy)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Name = "frmZakres"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "TABELARYCZNY ZAKRES ODDZIAŁYWANIA ASPEKTÓW - ORBY"
        CType(Me.lbl0, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lbl1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lbl3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lbl6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lbl10, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lbl15, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lbl21, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lbl28, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lbl45, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lbl55, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lbl36, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lbl66, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lbl78, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lbl91, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lbl105, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lbl120, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lbl121, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lbl122, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lbl123, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lbl124, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lbl127, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lbl125, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lbl126, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown24, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lbl128, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lbl129, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lbl130, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lbl131, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lbl132, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lbl133, System.ComponentModel.ISupportInitialize).EndInit()
        Me.fraPlanety.ResumeLayout(False)
        Me.fraPlanety.PerformLayout()
        CType(Me.lbl152, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lbl151, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lbl150, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lbl149, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lbl136, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lbl137, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lbl138, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lbl139, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lbl140, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lbl141, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lbl148, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lbl142, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lbl147, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lbl143, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lbl146, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lbl144, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lbl145, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lbl135, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lbl119, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lbl134, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lbl118, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lbl104, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lbl117, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lbl103, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lbl90, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lbl116, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lbl102, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lbl89, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lbl77, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lbl115, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lbl101, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lbl88, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lbl76, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lbl65, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lbl114, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lbl100, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lbl87, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lbl75, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lbl64, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lbl54, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lbl113, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lbl99, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lbl86, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lbl74, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lbl63, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lbl53, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lbl44, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lbl112, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lbl98, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lbl85, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lbl73, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lbl62, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lbl52, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lbl43, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lbl35, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lbl111, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lbl97, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lbl84, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lbl72, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lbl61, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lbl51, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lbl42, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lbl34, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lbl27, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lbl110, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lbl96, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lbl83, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lbl71, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lbl60, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lbl50, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lbl41, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lbl33, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lbl26, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lbl20, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lbl109, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lbl95, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lbl82, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lbl70, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lbl59, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lbl49, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lbl40, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lbl32, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lbl25, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lbl19, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lbl14, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lbl108, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lbl94, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lbl81, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lbl69, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lbl58, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lbl48, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lbl39, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lbl31, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lbl24, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lbl18, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lbl13, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lbl9, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lbl107, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lbl93, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lbl80, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lbl68, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lbl57, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lbl47, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lbl38, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lbl30, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lbl23, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lbl17, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lbl12, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lbl8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lbl5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lbl106, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lbl92, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lbl79, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lbl67, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lbl56, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lbl46, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lbl37, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lbl29, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lbl22, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lbl16, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lbl11, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lbl7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lbl4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lbl2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.fraZbiorczy.ResumeLayout(False)
        Me.fraZbiorczy.PerformLayout()
        CType(Me.lblWpisz, System.ComponentModel.ISupportInitialize).EndInit()
        Me.fraAspekty.ResumeLayout(False)
        Me.fraAspekty.PerformLayout()
        CType(Me.lblDom, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

#End Region

End Class
