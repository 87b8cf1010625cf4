<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSymbolPlanety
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmSymbolPlanety))
        Me.lbl6a = New System.Windows.Forms.Label()
        Me.lbl12a = New System.Windows.Forms.Label()
        Me.lbl6 = New System.Windows.Forms.Label()
        Me.lbl12 = New System.Windows.Forms.Label()
        Me.lbl1 = New System.Windows.Forms.Label()
        Me.lbl2 = New System.Windows.Forms.Label()
        Me.lbl3 = New System.Windows.Forms.Label()
        Me.lbl4 = New System.Windows.Forms.Label()
        Me.lbl5 = New System.Windows.Forms.Label()
        Me.lbl7 = New System.Windows.Forms.Label()
        Me.lbl8 = New System.Windows.Forms.Label()
        Me.lbl9 = New System.Windows.Forms.Label()
        Me.lbl10 = New System.Windows.Forms.Label()
        Me.lbl11 = New System.Windows.Forms.Label()
        Me.lbl1a = New System.Windows.Forms.Label()
        Me.lbl7a = New System.Windows.Forms.Label()
        Me.lbl9a = New System.Windows.Forms.Label()
        Me.lbl11a = New System.Windows.Forms.Label()
        Me.lbl10a = New System.Windows.Forms.Label()
        Me.lbl8a = New System.Windows.Forms.Label()
        Me.lbl5a = New System.Windows.Forms.Label()
        Me.lbl4a = New System.Windows.Forms.Label()
        Me.lbl3a = New System.Windows.Forms.Label()
        Me.lbl2a = New System.Windows.Forms.Label()
        Me.cmdExit = New System.Windows.Forms.Button()
        Me.picWenus = New System.Windows.Forms.PictureBox()
        Me.picSłońce = New System.Windows.Forms.PictureBox()
        Me.picPluton = New System.Windows.Forms.PictureBox()
        Me.picKsięzyc = New System.Windows.Forms.PictureBox()
        Me.picMars = New System.Windows.Forms.PictureBox()
        Me.picMerkury = New System.Windows.Forms.PictureBox()
        Me.picUran = New System.Windows.Forms.PictureBox()
        Me.picSaturn = New System.Windows.Forms.PictureBox()
        Me.picJowisz = New System.Windows.Forms.PictureBox()
        Me.picNeptun = New System.Windows.Forms.PictureBox()
        Me.picEris = New System.Windows.Forms.PictureBox()
        Me.picCeres = New System.Windows.Forms.PictureBox()
        Me.lblNasa = New System.Windows.Forms.Label()
        CType(Me.picWenus, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picSłońce, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picPluton, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picKsięzyc, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picMars, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picMerkury, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picUran, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picSaturn, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picJowisz, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picNeptun, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picEris, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picCeres, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lbl6a
        '
        Me.lbl6a.AutoSize = True
        Me.lbl6a.BackColor = System.Drawing.Color.Black
        Me.lbl6a.Font = New System.Drawing.Font("Astrolog1", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl6a.ForeColor = System.Drawing.Color.White
        Me.lbl6a.Location = New System.Drawing.Point(403, 406)
        Me.lbl6a.Name = "lbl6a"
        Me.lbl6a.Size = New System.Drawing.Size(31, 23)
        Me.lbl6a.TabIndex = 17
        Me.lbl6a.Text = "&&"
        '
        'lbl12a
        '
        Me.lbl12a.AutoSize = True
        Me.lbl12a.BackColor = System.Drawing.Color.Black
        Me.lbl12a.Font = New System.Drawing.Font("Astrolog1", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl12a.ForeColor = System.Drawing.Color.White
        Me.lbl12a.Location = New System.Drawing.Point(849, 626)
        Me.lbl12a.Name = "lbl12a"
        Me.lbl12a.Size = New System.Drawing.Size(31, 23)
        Me.lbl12a.TabIndex = 18
        Me.lbl12a.Text = ","
        '
        'lbl6
        '
        Me.lbl6.AutoSize = True
        Me.lbl6.BackColor = System.Drawing.Color.Black
        Me.lbl6.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lbl6.ForeColor = System.Drawing.Color.White
        Me.lbl6.Location = New System.Drawing.Point(335, 405)
        Me.lbl6.Name = "lbl6"
        Me.lbl6.Size = New System.Drawing.Size(62, 23)
        Me.lbl6.TabIndex = 19
        Me.lbl6.Text = "Ceres"
        '
        'lbl12
        '
        Me.lbl12.AutoSize = True
        Me.lbl12.BackColor = System.Drawing.Color.Black
        Me.lbl12.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lbl12.ForeColor = System.Drawing.Color.White
        Me.lbl12.Location = New System.Drawing.Point(802, 625)
        Me.lbl12.Name = "lbl12"
        Me.lbl12.Size = New System.Drawing.Size(44, 23)
        Me.lbl12.TabIndex = 20
        Me.lbl12.Text = "Eris"
        '
        'lbl1
        '
        Me.lbl1.AutoSize = True
        Me.lbl1.BackColor = System.Drawing.Color.Black
        Me.lbl1.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lbl1.ForeColor = System.Drawing.Color.White
        Me.lbl1.Location = New System.Drawing.Point(105, 190)
        Me.lbl1.Name = "lbl1"
        Me.lbl1.Size = New System.Drawing.Size(70, 23)
        Me.lbl1.TabIndex = 32
        Me.lbl1.Text = "Słońce"
        '
        'lbl2
        '
        Me.lbl2.AutoSize = True
        Me.lbl2.BackColor = System.Drawing.Color.Black
        Me.lbl2.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lbl2.ForeColor = System.Drawing.Color.White
        Me.lbl2.Location = New System.Drawing.Point(330, 190)
        Me.lbl2.Name = "lbl2"
        Me.lbl2.Size = New System.Drawing.Size(79, 23)
        Me.lbl2.TabIndex = 33
        Me.lbl2.Text = "Księżyc"
        '
        'lbl3
        '
        Me.lbl3.AutoSize = True
        Me.lbl3.BackColor = System.Drawing.Color.Black
        Me.lbl3.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lbl3.ForeColor = System.Drawing.Color.White
        Me.lbl3.Location = New System.Drawing.Point(545, 189)
        Me.lbl3.Name = "lbl3"
        Me.lbl3.Size = New System.Drawing.Size(80, 23)
        Me.lbl3.TabIndex = 34
        Me.lbl3.Text = "Merkury"
        '
        'lbl4
        '
        Me.lbl4.AutoSize = True
        Me.lbl4.BackColor = System.Drawing.Color.Black
        Me.lbl4.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lbl4.ForeColor = System.Drawing.Color.White
        Me.lbl4.Location = New System.Drawing.Point(782, 190)
        Me.lbl4.Name = "lbl4"
        Me.lbl4.Size = New System.Drawing.Size(71, 23)
        Me.lbl4.TabIndex = 35
        Me.lbl4.Text = "Wenus"
        '
        'lbl5
        '
        Me.lbl5.AutoSize = True
        Me.lbl5.BackColor = System.Drawing.Color.Black
        Me.lbl5.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lbl5.ForeColor = System.Drawing.Color.White
        Me.lbl5.Location = New System.Drawing.Point(117, 405)
        Me.lbl5.Name = "lbl5"
        Me.lbl5.Size = New System.Drawing.Size(53, 23)
        Me.lbl5.TabIndex = 36
        Me.lbl5.Text = "Mars"
        '
        'lbl7
        '
        Me.lbl7.AutoSize = True
        Me.lbl7.BackColor = System.Drawing.Color.Black
        Me.lbl7.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lbl7.ForeColor = System.Drawing.Color.White
        Me.lbl7.Location = New System.Drawing.Point(555, 405)
        Me.lbl7.Name = "lbl7"
        Me.lbl7.Size = New System.Drawing.Size(70, 23)
        Me.lbl7.TabIndex = 37
        Me.lbl7.Text = "Jowisz"
        '
        'lbl8
        '
        Me.lbl8.AutoSize = True
        Me.lbl8.BackColor = System.Drawing.Color.Black
        Me.lbl8.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lbl8.ForeColor = System.Drawing.Color.White
        Me.lbl8.Location = New System.Drawing.Point(786, 405)
        Me.lbl8.Name = "lbl8"
        Me.lbl8.Size = New System.Drawing.Size(67, 23)
        Me.lbl8.TabIndex = 38
        Me.lbl8.Text = "Saturn"
        '
        'lbl9
        '
        Me.lbl9.AutoSize = True
        Me.lbl9.BackColor = System.Drawing.Color.Black
        Me.lbl9.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lbl9.ForeColor = System.Drawing.Color.White
        Me.lbl9.Location = New System.Drawing.Point(117, 625)
        Me.lbl9.Name = "lbl9"
        Me.lbl9.Size = New System.Drawing.Size(52, 23)
        Me.lbl9.TabIndex = 39
        Me.lbl9.Text = "Uran"
        '
        'lbl10
        '
        Me.lbl10.AutoSize = True
        Me.lbl10.BackColor = System.Drawing.Color.Black
        Me.lbl10.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lbl10.ForeColor = System.Drawing.Color.White
        Me.lbl10.Location = New System.Drawing.Point(325, 625)
        Me.lbl10.Name = "lbl10"
        Me.lbl10.Size = New System.Drawing.Size(73, 23)
        Me.lbl10.TabIndex = 40
        Me.lbl10.Text = "Neptun"
        '
        'lbl11
        '
        Me.lbl11.AutoSize = True
        Me.lbl11.BackColor = System.Drawing.Color.Black
        Me.lbl11.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lbl11.ForeColor = System.Drawing.Color.White
        Me.lbl11.Location = New System.Drawing.Point(560, 625)
        Me.lbl11.Name = "lbl11"
        Me.lbl11.Size = New System.Drawing.Size(66, 23)
        Me.lbl11.TabIndex = 41
        Me.lbl11.Text = "Pluton"
        '
        'lbl1a
        '
        Me.lbl1a.AutoSize = True
        Me.lbl1a.BackColor = System.Drawing.Color.Black
        Me.lbl1a.Font = New System.Drawing.Font("Astrolog1", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl1a.ForeColor = System.Drawing.Color.White
        Me.lbl1a.Location = New System.Drawing.Point(176, 191)
        Me.lbl1a.Name = "lbl1a"
        Me.lbl1a.Size = New System.Drawing.Size(31, 23)
        Me.lbl1a.TabIndex = 42
        Me.lbl1a.Text = "!"
        '
        'lbl7a
        '
        Me.lbl7a.AutoSize = True
        Me.lbl7a.BackColor = System.Drawing.Color.Black
        Me.lbl7a.Font = New System.Drawing.Font("Astrolog1", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl7a.ForeColor = System.Drawing.Color.White
        Me.lbl7a.Location = New System.Drawing.Point(625, 406)
        Me.lbl7a.Name = "lbl7a"
        Me.lbl7a.Size = New System.Drawing.Size(31, 23)
        Me.lbl7a.TabIndex = 43
        Me.lbl7a.Text = "'"
        '
        'lbl9a
        '
        Me.lbl9a.AutoSize = True
        Me.lbl9a.BackColor = System.Drawing.Color.Black
        Me.lbl9a.Font = New System.Drawing.Font("Astrolog1", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl9a.ForeColor = System.Drawing.Color.White
        Me.lbl9a.Location = New System.Drawing.Point(172, 626)
        Me.lbl9a.Name = "lbl9a"
        Me.lbl9a.Size = New System.Drawing.Size(31, 23)
        Me.lbl9a.TabIndex = 44
        Me.lbl9a.Text = ")"
        '
        'lbl11a
        '
        Me.lbl11a.AutoSize = True
        Me.lbl11a.BackColor = System.Drawing.Color.Black
        Me.lbl11a.Font = New System.Drawing.Font("Astrolog1", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl11a.ForeColor = System.Drawing.Color.White
        Me.lbl11a.Location = New System.Drawing.Point(627, 626)
        Me.lbl11a.Name = "lbl11a"
        Me.lbl11a.Size = New System.Drawing.Size(31, 23)
        Me.lbl11a.TabIndex = 45
        Me.lbl11a.Text = "+"
        '
        'lbl10a
        '
        Me.lbl10a.AutoSize = True
        Me.lbl10a.BackColor = System.Drawing.Color.Black
        Me.lbl10a.Font = New System.Drawing.Font("Astrolog1", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl10a.ForeColor = System.Drawing.Color.White
        Me.lbl10a.Location = New System.Drawing.Point(403, 626)
        Me.lbl10a.Name = "lbl10a"
        Me.lbl10a.Size = New System.Drawing.Size(31, 23)
        Me.lbl10a.TabIndex = 46
        Me.lbl10a.Text = "*"
        '
        'lbl8a
        '
        Me.lbl8a.AutoSize = True
        Me.lbl8a.BackColor = System.Drawing.Color.Black
        Me.lbl8a.Font = New System.Drawing.Font("Astrolog1", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl8a.ForeColor = System.Drawing.Color.White
        Me.lbl8a.Location = New System.Drawing.Point(859, 406)
        Me.lbl8a.Name = "lbl8a"
        Me.lbl8a.Size = New System.Drawing.Size(31, 23)
        Me.lbl8a.TabIndex = 47
        Me.lbl8a.Text = "("
        '
        'lbl5a
        '
        Me.lbl5a.AutoSize = True
        Me.lbl5a.BackColor = System.Drawing.Color.Black
        Me.lbl5a.Font = New System.Drawing.Font("Astrolog1", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl5a.ForeColor = System.Drawing.Color.White
        Me.lbl5a.Location = New System.Drawing.Point(172, 406)
        Me.lbl5a.Name = "lbl5a"
        Me.lbl5a.Size = New System.Drawing.Size(31, 23)
        Me.lbl5a.TabIndex = 48
        Me.lbl5a.Text = "%"
        '
        'lbl4a
        '
        Me.lbl4a.AutoSize = True
        Me.lbl4a.BackColor = System.Drawing.Color.Black
        Me.lbl4a.Font = New System.Drawing.Font("Astrolog1", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl4a.ForeColor = System.Drawing.Color.White
        Me.lbl4a.Location = New System.Drawing.Point(859, 191)
        Me.lbl4a.Name = "lbl4a"
        Me.lbl4a.Size = New System.Drawing.Size(31, 23)
        Me.lbl4a.TabIndex = 49
        Me.lbl4a.Text = "$"
        '
        'lbl3a
        '
        Me.lbl3a.AutoSize = True
        Me.lbl3a.BackColor = System.Drawing.Color.Black
        Me.lbl3a.Font = New System.Drawing.Font("Astrolog1", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl3a.ForeColor = System.Drawing.Color.White
        Me.lbl3a.Location = New System.Drawing.Point(625, 191)
        Me.lbl3a.Name = "lbl3a"
        Me.lbl3a.Size = New System.Drawing.Size(31, 23)
        Me.lbl3a.TabIndex = 50
        Me.lbl3a.Text = "#"
        '
        'lbl2a
        '
        Me.lbl2a.AutoSize = True
        Me.lbl2a.BackColor = System.Drawing.Color.Black
        Me.lbl2a.Font = New System.Drawing.Font("Astrolog1", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl2a.ForeColor = System.Drawing.Color.White
        Me.lbl2a.Location = New System.Drawing.Point(409, 191)
        Me.lbl2a.Name = "lbl2a"
        Me.lbl2a.Size = New System.Drawing.Size(31, 23)
        Me.lbl2a.TabIndex = 51
        Me.lbl2a.Text = """"
        '
        'cmdExit
        '
        Me.cmdExit.BackColor = System.Drawing.SystemColors.Control
        Me.cmdExit.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdExit.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdExit.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.cmdExit.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.cmdExit.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdExit.Location = New System.Drawing.Point(897, 627)
        Me.cmdExit.Name = "cmdExit"
        Me.cmdExit.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdExit.Size = New System.Drawing.Size(81, 31)
        Me.cmdExit.TabIndex = 119
        Me.cmdExit.Text = "Zamknij"
        Me.cmdExit.UseVisualStyleBackColor = False
        '
        'picWenus
        '
        Me.picWenus.BackColor = System.Drawing.Color.Transparent
        Me.picWenus.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.picWenus.Image = CType(resources.GetObject("picWenus.Image"), System.Drawing.Image)
        Me.picWenus.Location = New System.Drawing.Point(745, 15)
        Me.picWenus.Name = "picWenus"
        Me.picWenus.Size = New System.Drawing.Size(175, 175)
        Me.picWenus.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.picWenus.TabIndex = 31
        Me.picWenus.TabStop = False
        '
        'picSłońce
        '
        Me.picSłońce.BackColor = System.Drawing.Color.Transparent
        Me.picSłońce.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.picSłońce.Image = CType(resources.GetObject("picSłońce.Image"), System.Drawing.Image)
        Me.picSłońce.Location = New System.Drawing.Point(70, 15)
        Me.picSłońce.Name = "picSłońce"
        Me.picSłońce.Size = New System.Drawing.Size(175, 175)
        Me.picSłońce.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.picSłońce.TabIndex = 30
        Me.picSłońce.TabStop = False
        '
        'picPluton
        '
        Me.picPluton.BackColor = System.Drawing.Color.Transparent
        Me.picPluton.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.picPluton.Image = CType(resources.GetObject("picPluton.Image"), System.Drawing.Image)
        Me.picPluton.Location = New System.Drawing.Point(520, 445)
        Me.picPluton.Name = "picPluton"
        Me.picPluton.Size = New System.Drawing.Size(175, 175)
        Me.picPluton.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.picPluton.TabIndex = 29
        Me.picPluton.TabStop = False
        '
        'picKsięzyc
        '
        Me.picKsięzyc.BackColor = System.Drawing.Color.Transparent
        Me.picKsięzyc.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.picKsięzyc.Image = CType(resources.GetObject("picKsięzyc.Image"), System.Drawing.Image)
        Me.picKsięzyc.Location = New System.Drawing.Point(295, 15)
        Me.picKsięzyc.Name = "picKsięzyc"
        Me.picKsięzyc.Size = New System.Drawing.Size(175, 175)
        Me.picKsięzyc.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picKsięzyc.TabIndex = 28
        Me.picKsięzyc.TabStop = False
        '
        'picMars
        '
        Me.picMars.BackColor = System.Drawing.Color.Transparent
        Me.picMars.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.picMars.Image = CType(resources.GetObject("picMars.Image"), System.Drawing.Image)
        Me.picMars.Location = New System.Drawing.Point(67, 230)
        Me.picMars.Name = "picMars"
        Me.picMars.Size = New System.Drawing.Size(175, 175)
        Me.picMars.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.picMars.TabIndex = 27
        Me.picMars.TabStop = False
        '
        'picMerkury
        '
        Me.picMerkury.BackColor = System.Drawing.Color.Transparent
        Me.picMerkury.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.picMerkury.Image = CType(resources.GetObject("picMerkury.Image"), System.Drawing.Image)
        Me.picMerkury.Location = New System.Drawing.Point(516, 15)
        Me.picMerkury.Name = "picMerkury"
        Me.picMerkury.Size = New System.Drawing.Size(175, 175)
        Me.picMerkury.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.picMerkury.TabIndex = 25
        Me.picMerkury.TabStop = False
        '
        'picUran
        '
        Me.picUran.BackColor = System.Drawing.Color.Transparent
        Me.picUran.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.picUran.Image = CType(resources.GetObject("picUran.Image"), System.Drawing.Image)
        Me.picUran.Location = New System.Drawing.Point(70, 445)
        Me.picUran.Name = "picUran"
        Me.picUran.Size = New System.Drawing.Size(175, 175)
        Me.picUran.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.picUran.TabIndex = 24
        Me.picUran.TabStop = False
        '
        'picSaturn
        '
        Me.picSaturn.BackColor = System.Drawing.Color.Transparent
        Me.picSaturn.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.picSaturn.Image = CType(resources.GetObject("picSaturn.Image"), System.Drawing.Image)
        Me.picSaturn.Location = New System.Drawing.Point(706, 230)
        Me.picSaturn.Name = "picSaturn"
        Me.picSaturn.Size = New System.Drawing.Size(250, 175)
        Me.picSaturn.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.picSaturn.TabIndex = 23
        Me.picSaturn.TabStop = False
        '
        'picJowisz
        '
        Me.picJowisz.BackColor = System.Drawing.Color.Transparent
        Me.picJowisz.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.picJowisz.Image = CType(resources.GetObject("picJowisz.Image"), System.Drawing.Image)
        Me.picJowisz.Location = New System.Drawing.Point(516, 230)
        Me.picJowisz.Name = "picJowisz"
        Me.picJowisz.Size = New System.Drawing.Size(175, 175)
        Me.picJowisz.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.picJowisz.TabIndex = 22
        Me.picJowisz.TabStop = False
        '
        'picNeptun
        '
        Me.picNeptun.BackColor = System.Drawing.Color.Transparent
        Me.picNeptun.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.picNeptun.Image = CType(resources.GetObject("picNeptun.Image"), System.Drawing.Image)
        Me.picNeptun.Location = New System.Drawing.Point(295, 445)
        Me.picNeptun.Name = "picNeptun"
        Me.picNeptun.Size = New System.Drawing.Size(175, 175)
        Me.picNeptun.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.picNeptun.TabIndex = 21
        Me.picNeptun.TabStop = False
        '
        'picEris
        '
        Me.picEris.BackColor = System.Drawing.Color.Transparent
        Me.picEris.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.picEris.Image = CType(resources.GetObject("picEris.Image"), System.Drawing.Image)
        Me.picEris.Location = New System.Drawing.Point(745, 445)
        Me.picEris.Name = "picEris"
        Me.picEris.Size = New System.Drawing.Size(175, 175)
        Me.picEris.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.picEris.TabIndex = 16
        Me.picEris.TabStop = False
        '
        'picCeres
        '
        Me.picCeres.BackColor = System.Drawing.Color.Transparent
        Me.picCeres.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.picCeres.Image = CType(resources.GetObject("picCeres.Image"), System.Drawing.Image)
        Me.picCeres.Location = New System.Drawing.Point(295, 230)
        Me.picCeres.Name = "picCeres"
        Me.picCeres.Size = New System.Drawing.Size(175, 175)
        Me.picCeres.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.picCeres.TabIndex = 14
        Me.picCeres.TabStop = False
        '
        'lblNasa
        '
        Me.lblNasa.BackColor = System.Drawing.Color.Black
        Me.lblNasa.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblNasa.ForeColor = System.Drawing.Color.White
        Me.lblNasa.Location = New System.Drawing.Point(928, 9)
        Me.lblNasa.Name = "lblNasa"
        Me.lblNasa.Size = New System.Drawing.Size(61, 39)
        Me.lblNasa.TabIndex = 120
        Me.lblNasa.Text = "zdjęcia: NASA"
        '
        'frmSymbolPlanety
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.BackColor = System.Drawing.Color.Black
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ClientSize = New System.Drawing.Size(990, 667)
        Me.ControlBox = False
        Me.Controls.Add(Me.lblNasa)
        Me.Controls.Add(Me.cmdExit)
        Me.Controls.Add(Me.lbl2a)
        Me.Controls.Add(Me.lbl3a)
        Me.Controls.Add(Me.lbl4a)
        Me.Controls.Add(Me.lbl5a)
        Me.Controls.Add(Me.lbl8a)
        Me.Controls.Add(Me.lbl10a)
        Me.Controls.Add(Me.lbl11a)
        Me.Controls.Add(Me.lbl9a)
        Me.Controls.Add(Me.lbl7a)
        Me.Controls.Add(Me.lbl1a)
        Me.Controls.Add(Me.lbl11)
        Me.Controls.Add(Me.lbl10)
        Me.Controls.Add(Me.lbl9)
        Me.Controls.Add(Me.lbl8)
        Me.Controls.Add(Me.lbl7)
        Me.Controls.Add(Me.lbl5)
        Me.Controls.Add(Me.lbl4)
        Me.Controls.Add(Me.lbl3)
        Me.Controls.Add(Me.lbl2)
        Me.Controls.Add(Me.lbl1)
        Me.Controls.Add(Me.picWenus)
        Me.Controls.Add(Me.picSłońce)
        Me.Controls.Add(Me.picPluton)
        Me.Controls.Add(Me.picKsięzyc)
        Me.Controls.Add(Me.picMars)
        Me.Controls.Add(Me.picMerkury)
        Me.Controls.Add(Me.picUran)
        Me.Controls.Add(Me.picSaturn)
        Me.Controls.Add(Me.picJowisz)
        Me.Controls.Add(Me.picNeptun)
        Me.Controls.Add(Me.lbl12)
        Me.Controls.Add(Me.lbl12a)
        Me.Controls.Add(Me.picEris)
        Me.Controls.Add(Me.lbl6)
        Me.Controls.Add(Me.lbl6a)
        Me.Controls.Add(Me.picCeres)
        Me.ForeColor = System.Drawing.Color.White
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "frmSymbolPlanety"
        CType(Me.picWenus, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picSłońce, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picPluton, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picKsięzyc, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picMars, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picMerkury, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picUran, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picSaturn, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picJowisz, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picNeptun, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picEris, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picCeres, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents picCeres As System.Windows.Forms.PictureBox
    Friend WithEvents picEris As System.Windows.Forms.PictureBox
    Friend WithEvents lbl6a As System.Windows.Forms.Label
    Friend WithEvents lbl12a As System.Windows.Forms.Label
    Friend WithEvents lbl6 As System.Windows.Forms.Label
    Friend WithEvents lbl12 As System.Windows.Forms.Label
    Friend WithEvents picNeptun As System.Windows.Forms.PictureBox
    Friend WithEvents picJowisz As System.Windows.Forms.PictureBox
    Friend WithEvents picSaturn As System.Windows.Forms.PictureBox
    Friend WithEvents picUran As System.Windows.Forms.PictureBox
    Friend WithEvents picMerkury As System.Windows.Forms.PictureBox
    Friend WithEvents picMars As System.Windows.Forms.PictureBox
    Friend WithEvents picKsięzyc As System.Windows.Forms.PictureBox
    Friend WithEvents picPluton As System.Windows.Forms.PictureBox
    Friend WithEvents picSłońce As System.Windows.Forms.PictureBox
    Friend WithEvents picWenus As System.Windows.Forms.PictureBox
    Friend WithEvents lbl1 As System.Windows.Forms.Label
    Friend WithEvents lbl2 As System.Windows.Forms.Label
    Friend WithEvents lbl3 As System.Windows.Forms.Label
    Friend WithEvents lbl4 As System.Windows.Forms.Label
    Friend WithEvents lbl5 As System.Windows.Forms.Label
    Friend WithEvents lbl7 As System.Windows.Forms.Label
    Friend WithEvents lbl8 As System.Windows.Forms.Label
    Friend WithEvents lbl9 As System.Windows.Forms.Label
    Friend WithEvents lbl10 As System.Windows.Forms.Label
    Friend WithEvents lbl11 As System.Windows.Forms.Label
    Friend WithEvents lbl1a As System.Windows.Forms.Label
    Friend WithEvents lbl7a As System.Windows.Forms.Label
    Friend WithEvents lbl9a As System.Windows.Forms.Label
    Friend WithEvents lbl11a As System.Windows.Forms.Label
    Friend WithEvents lbl10a As System.Windows.Forms.Label
    Friend WithEvents lbl8a As System.Windows.Forms.Label
    Friend WithEvents lbl5a As System.Windows.Forms.Label
    Friend WithEvents lbl4a As System.Windows.Forms.Label
    Friend WithEvents lbl3a As System.Windows.Forms.Label
    Friend WithEvents lbl2a As System.Windows.Forms.Label
    Public WithEvents cmdExit As System.Windows.Forms.Button
    Friend WithEvents lblNasa As System.Windows.Forms.Label
End Class
