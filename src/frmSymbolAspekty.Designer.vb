<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSymbolAspekty
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmSymbolAspekty))
        Me.Pic1 = New System.Windows.Forms.PictureBox
        Me.Pic2 = New System.Windows.Forms.PictureBox
        Me.Pic3 = New System.Windows.Forms.PictureBox
        Me.Pic4 = New System.Windows.Forms.PictureBox
        Me.Pic5 = New System.Windows.Forms.PictureBox
        Me.Pic6 = New System.Windows.Forms.PictureBox
        Me.Pic7 = New System.Windows.Forms.PictureBox
        Me.Pic8 = New System.Windows.Forms.PictureBox
        Me.Pic9 = New System.Windows.Forms.PictureBox
        Me.Pic10 = New System.Windows.Forms.PictureBox
        Me.Pic11 = New System.Windows.Forms.PictureBox
        Me.Pic12 = New System.Windows.Forms.PictureBox
        Me.Pic13 = New System.Windows.Forms.PictureBox
        Me.Pic14 = New System.Windows.Forms.PictureBox
        Me.lblDuże = New System.Windows.Forms.Label
        Me.lblMałe = New System.Windows.Forms.Label
        Me.Pic15 = New System.Windows.Forms.PictureBox
        Me.Pic16 = New System.Windows.Forms.PictureBox
        Me.Pic17 = New System.Windows.Forms.PictureBox
        Me.Pic18 = New System.Windows.Forms.PictureBox
        Me.Pic24 = New System.Windows.Forms.PictureBox
        Me.Pic25 = New System.Windows.Forms.PictureBox
        Me.Pic26 = New System.Windows.Forms.PictureBox
        Me.Pic27 = New System.Windows.Forms.PictureBox
        Me.cmdExit = New System.Windows.Forms.Button
        Me.Pic20 = New System.Windows.Forms.PictureBox
        Me.Pic28 = New System.Windows.Forms.PictureBox
        Me.Pic21 = New System.Windows.Forms.PictureBox
        Me.Pic22 = New System.Windows.Forms.PictureBox
        Me.Pic19 = New System.Windows.Forms.PictureBox
        Me.Pic29 = New System.Windows.Forms.PictureBox
        Me.Pic23 = New System.Windows.Forms.PictureBox
        Me.Pic30 = New System.Windows.Forms.PictureBox
        CType(Me.Pic1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Pic2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Pic3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Pic4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Pic5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Pic6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Pic7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Pic8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Pic9, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Pic10, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Pic11, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Pic12, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Pic13, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Pic14, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Pic15, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Pic16, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Pic17, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Pic18, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Pic24, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Pic25, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Pic26, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Pic27, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Pic20, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Pic28, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Pic21, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Pic22, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Pic19, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Pic29, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Pic23, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Pic30, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Pic1
        '
        Me.Pic1.BackColor = System.Drawing.Color.Transparent
        Me.Pic1.Image = CType(resources.GetObject("Pic1.Image"), System.Drawing.Image)
        Me.Pic1.Location = New System.Drawing.Point(84, 59)
        Me.Pic1.Name = "Pic1"
        Me.Pic1.Size = New System.Drawing.Size(14, 14)
        Me.Pic1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.Pic1.TabIndex = 0
        Me.Pic1.TabStop = False
        '
        'Pic2
        '
        Me.Pic2.BackColor = System.Drawing.Color.Transparent
        Me.Pic2.Image = CType(resources.GetObject("Pic2.Image"), System.Drawing.Image)
        Me.Pic2.Location = New System.Drawing.Point(84, 74)
        Me.Pic2.Name = "Pic2"
        Me.Pic2.Size = New System.Drawing.Size(14, 14)
        Me.Pic2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.Pic2.TabIndex = 1
        Me.Pic2.TabStop = False
        '
        'Pic3
        '
        Me.Pic3.BackColor = System.Drawing.Color.Transparent
        Me.Pic3.Image = CType(resources.GetObject("Pic3.Image"), System.Drawing.Image)
        Me.Pic3.Location = New System.Drawing.Point(534, 104)
        Me.Pic3.Name = "Pic3"
        Me.Pic3.Size = New System.Drawing.Size(14, 14)
        Me.Pic3.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.Pic3.TabIndex = 2
        Me.Pic3.TabStop = False
        '
        'Pic4
        '
        Me.Pic4.BackColor = System.Drawing.Color.Transparent
        Me.Pic4.Image = CType(resources.GetObject("Pic4.Image"), System.Drawing.Image)
        Me.Pic4.Location = New System.Drawing.Point(489, 74)
        Me.Pic4.Name = "Pic4"
        Me.Pic4.Size = New System.Drawing.Size(14, 14)
        Me.Pic4.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.Pic4.TabIndex = 3
        Me.Pic4.TabStop = False
        '
        'Pic5
        '
        Me.Pic5.BackColor = System.Drawing.Color.Transparent
        Me.Pic5.Image = CType(resources.GetObject("Pic5.Image"), System.Drawing.Image)
        Me.Pic5.Location = New System.Drawing.Point(219, 74)
        Me.Pic5.Name = "Pic5"
        Me.Pic5.Size = New System.Drawing.Size(14, 14)
        Me.Pic5.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.Pic5.TabIndex = 4
        Me.Pic5.TabStop = False
        '
        'Pic6
        '
        Me.Pic6.BackColor = System.Drawing.Color.Transparent
        Me.Pic6.Image = CType(resources.GetObject("Pic6.Image"), System.Drawing.Image)
        Me.Pic6.Location = New System.Drawing.Point(241, 65)
        Me.Pic6.Name = "Pic6"
        Me.Pic6.Size = New System.Drawing.Size(14, 14)
        Me.Pic6.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.Pic6.TabIndex = 5
        Me.Pic6.TabStop = False
        '
        'Pic7
        '
        Me.Pic7.BackColor = System.Drawing.Color.Transparent
        Me.Pic7.Image = CType(resources.GetObject("Pic7.Image"), System.Drawing.Image)
        Me.Pic7.Location = New System.Drawing.Point(393, 82)
        Me.Pic7.Name = "Pic7"
        Me.Pic7.Size = New System.Drawing.Size(14, 14)
        Me.Pic7.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.Pic7.TabIndex = 6
        Me.Pic7.TabStop = False
        '
        'Pic8
        '
        Me.Pic8.BackColor = System.Drawing.Color.Transparent
        Me.Pic8.Image = CType(resources.GetObject("Pic8.Image"), System.Drawing.Image)
        Me.Pic8.Location = New System.Drawing.Point(354, 74)
        Me.Pic8.Name = "Pic8"
        Me.Pic8.Size = New System.Drawing.Size(14, 14)
        Me.Pic8.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.Pic8.TabIndex = 7
        Me.Pic8.TabStop = False
        '
        'Pic9
        '
        Me.Pic9.BackColor = System.Drawing.Color.Transparent
        Me.Pic9.Image = CType(resources.GetObject("Pic9.Image"), System.Drawing.Image)
        Me.Pic9.Location = New System.Drawing.Point(663, 126)
        Me.Pic9.Name = "Pic9"
        Me.Pic9.Size = New System.Drawing.Size(12, 12)
        Me.Pic9.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.Pic9.TabIndex = 8
        Me.Pic9.TabStop = False
        '
        'Pic10
        '
        Me.Pic10.BackColor = System.Drawing.Color.Transparent
        Me.Pic10.Image = CType(resources.GetObject("Pic10.Image"), System.Drawing.Image)
        Me.Pic10.Location = New System.Drawing.Point(624, 74)
        Me.Pic10.Name = "Pic10"
        Me.Pic10.Size = New System.Drawing.Size(14, 14)
        Me.Pic10.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.Pic10.TabIndex = 9
        Me.Pic10.TabStop = False
        '
        'Pic11
        '
        Me.Pic11.BackColor = System.Drawing.Color.Transparent
        Me.Pic11.Image = CType(resources.GetObject("Pic11.Image"), System.Drawing.Image)
        Me.Pic11.Location = New System.Drawing.Point(780, 142)
        Me.Pic11.Name = "Pic11"
        Me.Pic11.Size = New System.Drawing.Size(14, 14)
        Me.Pic11.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.Pic11.TabIndex = 10
        Me.Pic11.TabStop = False
        '
        'Pic12
        '
        Me.Pic12.BackColor = System.Drawing.Color.Transparent
        Me.Pic12.Image = CType(resources.GetObject("Pic12.Image"), System.Drawing.Image)
        Me.Pic12.Location = New System.Drawing.Point(759, 74)
        Me.Pic12.Name = "Pic12"
        Me.Pic12.Size = New System.Drawing.Size(14, 14)
        Me.Pic12.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.Pic12.TabIndex = 11
        Me.Pic12.TabStop = False
        '
        'Pic13
        '
        Me.Pic13.BackColor = System.Drawing.Color.Transparent
        Me.Pic13.Image = CType(resources.GetObject("Pic13.Image"), System.Drawing.Image)
        Me.Pic13.Location = New System.Drawing.Point(894, 149)
        Me.Pic13.Name = "Pic13"
        Me.Pic13.Size = New System.Drawing.Size(14, 14)
        Me.Pic13.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.Pic13.TabIndex = 12
        Me.Pic13.TabStop = False
        '
        'Pic14
        '
        Me.Pic14.BackColor = System.Drawing.Color.Transparent
        Me.Pic14.Image = CType(resources.GetObject("Pic14.Image"), System.Drawing.Image)
        Me.Pic14.Location = New System.Drawing.Point(894, 74)
        Me.Pic14.Name = "Pic14"
        Me.Pic14.Size = New System.Drawing.Size(14, 14)
        Me.Pic14.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.Pic14.TabIndex = 13
        Me.Pic14.TabStop = False
        '
        'lblDuże
        '
        Me.lblDuże.AutoSize = True
        Me.lblDuże.BackColor = System.Drawing.Color.Transparent
        Me.lblDuże.Font = New System.Drawing.Font("Arial", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblDuże.Location = New System.Drawing.Point(411, 21)
        Me.lblDuże.Name = "lblDuże"
        Me.lblDuże.Size = New System.Drawing.Size(167, 24)
        Me.lblDuże.TabIndex = 14
        Me.lblDuże.Text = "ASPEKTY DUŻE"
        '
        'lblMałe
        '
        Me.lblMałe.AutoSize = True
        Me.lblMałe.BackColor = System.Drawing.Color.Transparent
        Me.lblMałe.Font = New System.Drawing.Font("Arial", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblMałe.Location = New System.Drawing.Point(411, 321)
        Me.lblMałe.Name = "lblMałe"
        Me.lblMałe.Size = New System.Drawing.Size(167, 24)
        Me.lblMałe.TabIndex = 15
        Me.lblMałe.Text = "ASPEKTY MAŁE"
        '
        'Pic15
        '
        Me.Pic15.BackColor = System.Drawing.Color.Transparent
        Me.Pic15.Image = CType(resources.GetObject("Pic15.Image"), System.Drawing.Image)
        Me.Pic15.Location = New System.Drawing.Point(84, 374)
        Me.Pic15.Name = "Pic15"
        Me.Pic15.Size = New System.Drawing.Size(14, 14)
        Me.Pic15.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.Pic15.TabIndex = 16
        Me.Pic15.TabStop = False
        '
        'Pic16
        '
        Me.Pic16.BackColor = System.Drawing.Color.Transparent
        Me.Pic16.Image = CType(resources.GetObject("Pic16.Image"), System.Drawing.Image)
        Me.Pic16.Location = New System.Drawing.Point(199, 374)
        Me.Pic16.Name = "Pic16"
        Me.Pic16.Size = New System.Drawing.Size(14, 14)
        Me.Pic16.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.Pic16.TabIndex = 17
        Me.Pic16.TabStop = False
        '
        'Pic17
        '
        Me.Pic17.BackColor = System.Drawing.Color.Transparent
        Me.Pic17.Image = CType(resources.GetObject("Pic17.Image"), System.Drawing.Image)
        Me.Pic17.Location = New System.Drawing.Point(314, 374)
        Me.Pic17.Name = "Pic17"
        Me.Pic17.Size = New System.Drawing.Size(14, 14)
        Me.Pic17.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.Pic17.TabIndex = 18
        Me.Pic17.TabStop = False
        '
        'Pic18
        '
        Me.Pic18.BackColor = System.Drawing.Color.Transparent
        Me.Pic18.Image = CType(resources.GetObject("Pic18.Image"), System.Drawing.Image)
        Me.Pic18.Location = New System.Drawing.Point(429, 374)
        Me.Pic18.Name = "Pic18"
        Me.Pic18.Size = New System.Drawing.Size(14, 14)
        Me.Pic18.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.Pic18.TabIndex = 19
        Me.Pic18.TabStop = False
        '
        'Pic24
        '
        Me.Pic24.BackColor = System.Drawing.Color.Transparent
        Me.Pic24.Image = CType(resources.GetObject("Pic24.Image"), System.Drawing.Image)
        Me.Pic24.Location = New System.Drawing.Point(116, 372)
        Me.Pic24.Name = "Pic24"
        Me.Pic24.Size = New System.Drawing.Size(14, 14)
        Me.Pic24.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.Pic24.TabIndex = 25
        Me.Pic24.TabStop = False
        '
        'Pic25
        '
        Me.Pic25.BackColor = System.Drawing.Color.Transparent
        Me.Pic25.Image = CType(resources.GetObject("Pic25.Image"), System.Drawing.Image)
        Me.Pic25.Location = New System.Drawing.Point(231, 436)
        Me.Pic25.Name = "Pic25"
        Me.Pic25.Size = New System.Drawing.Size(14, 14)
        Me.Pic25.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.Pic25.TabIndex = 26
        Me.Pic25.TabStop = False
        '
        'Pic26
        '
        Me.Pic26.BackColor = System.Drawing.Color.Transparent
        Me.Pic26.Image = CType(resources.GetObject("Pic26.Image"), System.Drawing.Image)
        Me.Pic26.Location = New System.Drawing.Point(340, 368)
        Me.Pic26.Name = "Pic26"
        Me.Pic26.Size = New System.Drawing.Size(14, 14)
        Me.Pic26.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.Pic26.TabIndex = 27
        Me.Pic26.TabStop = False
        '
        'Pic27
        '
        Me.Pic27.BackColor = System.Drawing.Color.Transparent
        Me.Pic27.Image = CType(resources.GetObject("Pic27.Image"), System.Drawing.Image)
        Me.Pic27.Location = New System.Drawing.Point(472, 390)
        Me.Pic27.Name = "Pic27"
        Me.Pic27.Size = New System.Drawing.Size(14, 14)
        Me.Pic27.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.Pic27.TabIndex = 28
        Me.Pic27.TabStop = False
        '
        'cmdExit
        '
        Me.cmdExit.BackColor = System.Drawing.SystemColors.Control
        Me.cmdExit.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdExit.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdExit.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.cmdExit.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.cmdExit.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdExit.Location = New System.Drawing.Point(856, 603)
        Me.cmdExit.Name = "cmdExit"
        Me.cmdExit.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdExit.Size = New System.Drawing.Size(103, 34)
        Me.cmdExit.TabIndex = 120
        Me.cmdExit.Text = "Zamknij"
        Me.cmdExit.UseVisualStyleBackColor = False
        '
        'Pic20
        '
        Me.Pic20.BackColor = System.Drawing.Color.Transparent
        Me.Pic20.Image = CType(resources.GetObject("Pic20.Image"), System.Drawing.Image)
        Me.Pic20.Location = New System.Drawing.Point(544, 374)
        Me.Pic20.Name = "Pic20"
        Me.Pic20.Size = New System.Drawing.Size(14, 14)
        Me.Pic20.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.Pic20.TabIndex = 121
        Me.Pic20.TabStop = False
        '
        'Pic28
        '
        Me.Pic28.BackColor = System.Drawing.Color.Transparent
        Me.Pic28.Image = CType(resources.GetObject("Pic28.Image"), System.Drawing.Image)
        Me.Pic28.Location = New System.Drawing.Point(587, 418)
        Me.Pic28.Name = "Pic28"
        Me.Pic28.Size = New System.Drawing.Size(14, 14)
        Me.Pic28.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.Pic28.TabIndex = 122
        Me.Pic28.TabStop = False
        '
        'Pic21
        '
        Me.Pic21.BackColor = System.Drawing.Color.Transparent
        Me.Pic21.Image = CType(resources.GetObject("Pic21.Image"), System.Drawing.Image)
        Me.Pic21.Location = New System.Drawing.Point(659, 374)
        Me.Pic21.Name = "Pic21"
        Me.Pic21.Size = New System.Drawing.Size(14, 14)
        Me.Pic21.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.Pic21.TabIndex = 123
        Me.Pic21.TabStop = False
        '
        'Pic22
        '
        Me.Pic22.BackColor = System.Drawing.Color.Transparent
        Me.Pic22.Image = CType(resources.GetObject("Pic22.Image"), System.Drawing.Image)
        Me.Pic22.Location = New System.Drawing.Point(685, 440)
        Me.Pic22.Name = "Pic22"
        Me.Pic22.Size = New System.Drawing.Size(14, 14)
        Me.Pic22.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.Pic22.TabIndex = 124
        Me.Pic22.TabStop = False
        '
        'Pic19
        '
        Me.Pic19.BackColor = System.Drawing.Color.Transparent
        Me.Pic19.Image = CType(resources.GetObject("Pic19.Image"), System.Drawing.Image)
        Me.Pic19.Location = New System.Drawing.Point(774, 374)
        Me.Pic19.Name = "Pic19"
        Me.Pic19.Size = New System.Drawing.Size(14, 14)
        Me.Pic19.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.Pic19.TabIndex = 125
        Me.Pic19.TabStop = False
        '
        'Pic29
        '
        Me.Pic29.BackColor = System.Drawing.Color.Transparent
        Me.Pic29.Image = CType(resources.GetObject("Pic29.Image"), System.Drawing.Image)
        Me.Pic29.Location = New System.Drawing.Point(803, 370)
        Me.Pic29.Name = "Pic29"
        Me.Pic29.Size = New System.Drawing.Size(14, 14)
        Me.Pic29.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.Pic29.TabIndex = 126
        Me.Pic29.TabStop = False
        '
        'Pic23
        '
        Me.Pic23.BackColor = System.Drawing.Color.Transparent
        Me.Pic23.Image = CType(resources.GetObject("Pic23.Image"), System.Drawing.Image)
        Me.Pic23.Location = New System.Drawing.Point(889, 374)
        Me.Pic23.Name = "Pic23"
        Me.Pic23.Size = New System.Drawing.Size(14, 14)
        Me.Pic23.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.Pic23.TabIndex = 127
        Me.Pic23.TabStop = False
        '
        'Pic30
        '
        Me.Pic30.BackColor = System.Drawing.Color.Transparent
        Me.Pic30.Image = CType(resources.GetObject("Pic30.Image"), System.Drawing.Image)
        Me.Pic30.Location = New System.Drawing.Point(924, 376)
        Me.Pic30.Name = "Pic30"
        Me.Pic30.Size = New System.Drawing.Size(14, 14)
        Me.Pic30.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.Pic30.TabIndex = 128
        Me.Pic30.TabStop = False
        '
        'frmSymbolAspekty
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.BackgroundImage = My.Resources.Resources.niebo0
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ClientSize = New System.Drawing.Size(990, 667)
        Me.ControlBox = False
        Me.Controls.Add(Me.Pic30)
        Me.Controls.Add(Me.Pic23)
        Me.Controls.Add(Me.Pic29)
        Me.Controls.Add(Me.Pic19)
        Me.Controls.Add(Me.Pic22)
        Me.Controls.Add(Me.Pic21)
        Me.Controls.Add(Me.Pic28)
        Me.Controls.Add(Me.Pic20)
        Me.Controls.Add(Me.Pic1)
        Me.Controls.Add(Me.cmdExit)
        Me.Controls.Add(Me.Pic27)
        Me.Controls.Add(Me.Pic26)
        Me.Controls.Add(Me.Pic25)
        Me.Controls.Add(Me.Pic24)
        Me.Controls.Add(Me.Pic18)
        Me.Controls.Add(Me.Pic17)
        Me.Controls.Add(Me.Pic16)
        Me.Controls.Add(Me.Pic15)
        Me.Controls.Add(Me.lblMałe)
        Me.Controls.Add(Me.lblDuże)
        Me.Controls.Add(Me.Pic14)
        Me.Controls.Add(Me.Pic13)
        Me.Controls.Add(Me.Pic12)
        Me.Controls.Add(Me.Pic11)
        Me.Controls.Add(Me.Pic10)
        Me.Controls.Add(Me.Pic9)
        Me.Controls.Add(Me.Pic8)
        Me.Controls.Add(Me.Pic7)
        Me.Controls.Add(Me.Pic6)
        Me.Controls.Add(Me.Pic5)
        Me.Controls.Add(Me.Pic4)
        Me.Controls.Add(Me.Pic3)
        Me.Controls.Add(Me.Pic2)
        Me.ForeColor = System.Drawing.Color.White
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "frmSymbolAspekty"
        CType(Me.Pic1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Pic2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Pic3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Pic4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Pic5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Pic6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Pic7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Pic8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Pic9, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Pic10, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Pic11, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Pic12, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Pic13, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Pic14, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Pic15, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Pic16, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Pic17, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Pic18, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Pic24, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Pic25, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Pic26, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Pic27, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Pic20, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Pic28, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Pic21, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Pic22, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Pic19, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Pic29, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Pic23, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Pic30, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Pic1 As System.Windows.Forms.PictureBox
    Friend WithEvents Pic2 As System.Windows.Forms.PictureBox
    Friend WithEvents Pic3 As System.Windows.Forms.PictureBox
    Friend WithEvents Pic4 As System.Windows.Forms.PictureBox
    Friend WithEvents Pic5 As System.Windows.Forms.PictureBox
    Friend WithEvents Pic6 As System.Windows.Forms.PictureBox
    Friend WithEvents Pic7 As System.Windows.Forms.PictureBox
    Friend WithEvents Pic8 As System.Windows.Forms.PictureBox
    Friend WithEvents Pic9 As System.Windows.Forms.PictureBox
    Friend WithEvents Pic10 As System.Windows.Forms.PictureBox
    Friend WithEvents Pic11 As System.Windows.Forms.PictureBox
    Friend WithEvents Pic12 As System.Windows.Forms.PictureBox
    Friend WithEvents Pic13 As System.Windows.Forms.PictureBox
    Friend WithEvents Pic14 As System.Windows.Forms.PictureBox
    Friend WithEvents lblDuże As System.Windows.Forms.Label
    Friend WithEvents lblMałe As System.Windows.Forms.Label
    Friend WithEvents Pic15 As System.Windows.Forms.PictureBox
    Friend WithEvents Pic16 As System.Windows.Forms.PictureBox
    Friend WithEvents Pic17 As System.Windows.Forms.PictureBox
    Friend WithEvents Pic18 As System.Windows.Forms.PictureBox
    Friend WithEvents Pic24 As System.Windows.Forms.PictureBox
    Friend WithEvents Pic25 As System.Windows.Forms.PictureBox
    Friend WithEvents Pic26 As System.Windows.Forms.PictureBox
    Friend WithEvents Pic27 As System.Windows.Forms.PictureBox
    Public WithEvents cmdExit As System.Windows.Forms.Button
    Friend WithEvents Pic20 As System.Windows.Forms.PictureBox
    Friend WithEvents Pic28 As System.Windows.Forms.PictureBox
    Friend WithEvents Pic21 As System.Windows.Forms.PictureBox
    Friend WithEvents Pic22 As System.Windows.Forms.PictureBox
    Friend WithEvents Pic19 As System.Windows.Forms.PictureBox
    Friend WithEvents Pic29 As System.Windows.Forms.PictureBox
    Friend WithEvents Pic23 As System.Windows.Forms.PictureBox
    Friend WithEvents Pic30 As System.Windows.Forms.PictureBox
End Class
