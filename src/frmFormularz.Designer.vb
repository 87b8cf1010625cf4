<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmFormularz
    Inherits System.Windows.Forms.Form

    'Form überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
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

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmFormularz))
        Me.Panel3 = New System.Windows.Forms.Panel
        Me.txtCzas3 = New System.Windows.Forms.TextBox
        Me.txtPamiec2 = New System.Windows.Forms.TextBox
        Me.cmdOK3 = New System.Windows.Forms.Button
        Me.lblWzorzec2 = New System.Windows.Forms.Button
        Me.txtMiasta2 = New System.Windows.Forms.TextBox
        Me.txtDane2 = New System.Windows.Forms.TextBox
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.txtCzas2 = New System.Windows.Forms.TextBox
        Me.cmdOK2 = New System.Windows.Forms.Button
        Me.txtPamiec3 = New System.Windows.Forms.TextBox
        Me.lblWzorzec3 = New System.Windows.Forms.Button
        Me.txtMiasta3 = New System.Windows.Forms.TextBox
        Me.txtDane3 = New System.Windows.Forms.TextBox
        Me.ColorDialog1 = New System.Windows.Forms.ColorDialog
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.txtMiasta1 = New System.Windows.Forms.TextBox
        Me.lblWzorzec1 = New System.Windows.Forms.Button
        Me.txtDane1 = New System.Windows.Forms.TextBox
        Me.txtPamiec1 = New System.Windows.Forms.TextBox
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.txtCzas1 = New System.Windows.Forms.TextBox
        Me.cmdOK1 = New System.Windows.Forms.Button
        Me.cmdAnuluj = New System.Windows.Forms.Button
        Me.Panel4 = New System.Windows.Forms.Panel
        Me.txtCzas4 = New System.Windows.Forms.TextBox
        Me.lblWzorzec4 = New System.Windows.Forms.Button
        Me.txtPamiec4 = New System.Windows.Forms.TextBox
        Me.txtDane4 = New System.Windows.Forms.TextBox
        Me.txtMiasta4 = New System.Windows.Forms.TextBox
        Me.cmdOK4 = New System.Windows.Forms.Button
        Me.cmdOk = New System.Windows.Forms.Button
        Me.Button3 = New System.Windows.Forms.Button
        Me.Panel3.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel3
        '
        Me.Panel3.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Panel3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel3.Controls.Add(Me.txtCzas3)
        Me.Panel3.Controls.Add(Me.txtPamiec2)
        Me.Panel3.Controls.Add(Me.cmdOK3)
        Me.Panel3.Controls.Add(Me.lblWzorzec2)
        Me.Panel3.Controls.Add(Me.txtMiasta2)
        Me.Panel3.Controls.Add(Me.txtDane2)
        Me.Panel3.ForeColor = System.Drawing.Color.Black
        Me.Panel3.Location = New System.Drawing.Point(23, 318)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(460, 285)
        Me.Panel3.TabIndex = 1
        '
        'txtCzas3
        '
        Me.txtCzas3.AcceptsReturn = True
        Me.txtCzas3.BackColor = System.Drawing.Color.White
        Me.txtCzas3.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtCzas3.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.txtCzas3.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtCzas3.Location = New System.Drawing.Point(50, 230)
        Me.txtCzas3.MaxLength = 25
        Me.txtCzas3.Name = "txtCzas3"
        Me.txtCzas3.ReadOnly = True
        Me.txtCzas3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtCzas3.Size = New System.Drawing.Size(90, 29)
        Me.txtCzas3.TabIndex = 99
        Me.txtCzas3.Text = "czas"
        Me.txtCzas3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtPamiec2
        '
        Me.txtPamiec2.AcceptsReturn = True
        Me.txtPamiec2.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtPamiec2.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtPamiec2.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.txtPamiec2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtPamiec2.Location = New System.Drawing.Point(50, 74)
        Me.txtPamiec2.MaxLength = 25
        Me.txtPamiec2.Name = "txtPamiec2"
        Me.txtPamiec2.ReadOnly = True
        Me.txtPamiec2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtPamiec2.Size = New System.Drawing.Size(360, 29)
        Me.txtPamiec2.TabIndex = 96
        Me.txtPamiec2.Text = "pamięć danych"
        Me.txtPamiec2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'cmdOK3
        '
        Me.cmdOK3.BackColor = System.Drawing.Color.Transparent
        Me.cmdOK3.BackgroundImage = CType(resources.GetObject("cmdOK3.BackgroundImage"), System.Drawing.Image)
        Me.cmdOK3.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.cmdOK3.FlatAppearance.BorderColor = System.Drawing.Color.White
        Me.cmdOK3.FlatAppearance.BorderSize = 2
        Me.cmdOK3.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdOK3.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.cmdOK3.ForeColor = System.Drawing.Color.White
        Me.cmdOK3.Location = New System.Drawing.Point(162, 230)
        Me.cmdOK3.Name = "cmdOK3"
        Me.cmdOK3.Size = New System.Drawing.Size(248, 33)
        Me.cmdOK3.TabIndex = 16
        Me.cmdOK3.Text = "Wybierz wzorzec 3"
        Me.cmdOK3.UseVisualStyleBackColor = False
        '
        'lblWzorzec2
        '
        Me.lblWzorzec2.BackColor = System.Drawing.Color.Transparent
        Me.lblWzorzec2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.lblWzorzec2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lblWzorzec2.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblWzorzec2.ForeColor = System.Drawing.Color.White
        Me.lblWzorzec2.Location = New System.Drawing.Point(50, 22)
        Me.lblWzorzec2.Name = "lblWzorzec2"
        Me.lblWzorzec2.Size = New System.Drawing.Size(360, 33)
        Me.lblWzorzec2.TabIndex = 95
        Me.lblWzorzec2.Text = "opisy formularza"
        Me.lblWzorzec2.UseVisualStyleBackColor = False
        '
        'txtMiasta2
        '
        Me.txtMiasta2.AcceptsReturn = True
        Me.txtMiasta2.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtMiasta2.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtMiasta2.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.txtMiasta2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtMiasta2.Location = New System.Drawing.Point(50, 178)
        Me.txtMiasta2.MaxLength = 25
        Me.txtMiasta2.Name = "txtMiasta2"
        Me.txtMiasta2.ReadOnly = True
        Me.txtMiasta2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtMiasta2.Size = New System.Drawing.Size(360, 29)
        Me.txtMiasta2.TabIndex = 94
        Me.txtMiasta2.Text = "dane i spisy miast"
        Me.txtMiasta2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtDane2
        '
        Me.txtDane2.AcceptsReturn = True
        Me.txtDane2.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtDane2.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtDane2.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.txtDane2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtDane2.Location = New System.Drawing.Point(50, 126)
        Me.txtDane2.MaxLength = 25
        Me.txtDane2.Name = "txtDane2"
        Me.txtDane2.ReadOnly = True
        Me.txtDane2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtDane2.Size = New System.Drawing.Size(360, 29)
        Me.txtDane2.TabIndex = 91
        Me.txtDane2.Text = "dane i spisy osób"
        Me.txtDane2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.Transparent
        Me.Panel2.BackgroundImage = My.Resources.niebo1
        Me.Panel2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel2.Controls.Add(Me.txtCzas2)
        Me.Panel2.Controls.Add(Me.cmdOK2)
        Me.Panel2.Controls.Add(Me.txtPamiec3)
        Me.Panel2.Controls.Add(Me.lblWzorzec3)
        Me.Panel2.Controls.Add(Me.txtMiasta3)
        Me.Panel2.Controls.Add(Me.txtDane3)
        Me.Panel2.Location = New System.Drawing.Point(508, 12)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(460, 285)
        Me.Panel2.TabIndex = 2
        '
        'txtCzas2
        '
        Me.txtCzas2.AcceptsReturn = True
        Me.txtCzas2.BackColor = System.Drawing.Color.White
        Me.txtCzas2.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtCzas2.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.txtCzas2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtCzas2.Location = New System.Drawing.Point(50, 230)
        Me.txtCzas2.MaxLength = 25
        Me.txtCzas2.Name = "txtCzas2"
        Me.txtCzas2.ReadOnly = True
        Me.txtCzas2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtCzas2.Size = New System.Drawing.Size(90, 29)
        Me.txtCzas2.TabIndex = 98
        Me.txtCzas2.Text = "czas"
        Me.txtCzas2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'cmdOK2
        '
        Me.cmdOK2.BackColor = System.Drawing.Color.Transparent
        Me.cmdOK2.BackgroundImage = CType(resources.GetObject("cmdOK2.BackgroundImage"), System.Drawing.Image)
        Me.cmdOK2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.cmdOK2.FlatAppearance.BorderColor = System.Drawing.Color.White
        Me.cmdOK2.FlatAppearance.BorderSize = 2
        Me.cmdOK2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdOK2.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.cmdOK2.ForeColor = System.Drawing.Color.White
        Me.cmdOK2.Location = New System.Drawing.Point(162, 230)
        Me.cmdOK2.Name = "cmdOK2"
        Me.cmdOK2.Size = New System.Drawing.Size(248, 33)
        Me.cmdOK2.TabIndex = 17
        Me.cmdOK2.Text = "Wybierz wzorzec 2"
        Me.cmdOK2.UseVisualStyleBackColor = False
        '
        'txtPamiec3
        '
        Me.txtPamiec3.AcceptsReturn = True
        Me.txtPamiec3.BackColor = System.Drawing.Color.DimGray
        Me.txtPamiec3.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtPamiec3.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.txtPamiec3.ForeColor = System.Drawing.Color.Transparent
        Me.txtPamiec3.Location = New System.Drawing.Point(50, 74)
        Me.txtPamiec3.MaxLength = 25
        Me.txtPamiec3.Name = "txtPamiec3"
        Me.txtPamiec3.ReadOnly = True
        Me.txtPamiec3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtPamiec3.Size = New System.Drawing.Size(360, 29)
        Me.txtPamiec3.TabIndex = 97
        Me.txtPamiec3.Text = "pamięć danych"
        Me.txtPamiec3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblWzorzec3
        '
        Me.lblWzorzec3.BackColor = System.Drawing.Color.Transparent
        Me.lblWzorzec3.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.lblWzorzec3.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lblWzorzec3.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblWzorzec3.ForeColor = System.Drawing.Color.White
        Me.lblWzorzec3.Location = New System.Drawing.Point(50, 22)
        Me.lblWzorzec3.Name = "lblWzorzec3"
        Me.lblWzorzec3.Size = New System.Drawing.Size(360, 33)
        Me.lblWzorzec3.TabIndex = 96
        Me.lblWzorzec3.Text = "opisy formularza"
        Me.lblWzorzec3.UseVisualStyleBackColor = False
        '
        'txtMiasta3
        '
        Me.txtMiasta3.AcceptsReturn = True
        Me.txtMiasta3.BackColor = System.Drawing.Color.Silver
        Me.txtMiasta3.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtMiasta3.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.txtMiasta3.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtMiasta3.Location = New System.Drawing.Point(50, 178)
        Me.txtMiasta3.MaxLength = 25
        Me.txtMiasta3.Name = "txtMiasta3"
        Me.txtMiasta3.ReadOnly = True
        Me.txtMiasta3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtMiasta3.Size = New System.Drawing.Size(360, 29)
        Me.txtMiasta3.TabIndex = 95
        Me.txtMiasta3.Text = "dane i spisy miast"
        Me.txtMiasta3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtDane3
        '
        Me.txtDane3.AcceptsReturn = True
        Me.txtDane3.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.txtDane3.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtDane3.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.txtDane3.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtDane3.Location = New System.Drawing.Point(50, 126)
        Me.txtDane3.MaxLength = 25
        Me.txtDane3.Name = "txtDane3"
        Me.txtDane3.ReadOnly = True
        Me.txtDane3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtDane3.Size = New System.Drawing.Size(360, 29)
        Me.txtDane3.TabIndex = 92
        Me.txtDane3.Text = "dane i spisy osób"
        Me.txtDane3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtMiasta1
        '
        Me.txtMiasta1.AcceptsReturn = True
        Me.txtMiasta1.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtMiasta1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtMiasta1.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.txtMiasta1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtMiasta1.Location = New System.Drawing.Point(50, 178)
        Me.txtMiasta1.MaxLength = 25
        Me.txtMiasta1.Name = "txtMiasta1"
        Me.txtMiasta1.ReadOnly = True
        Me.txtMiasta1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtMiasta1.Size = New System.Drawing.Size(360, 29)
        Me.txtMiasta1.TabIndex = 89
        Me.txtMiasta1.Text = "dane i spisy miast"
        Me.txtMiasta1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblWzorzec1
        '
        Me.lblWzorzec1.BackColor = System.Drawing.Color.Transparent
        Me.lblWzorzec1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.lblWzorzec1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lblWzorzec1.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblWzorzec1.ForeColor = System.Drawing.Color.White
        Me.lblWzorzec1.Location = New System.Drawing.Point(50, 22)
        Me.lblWzorzec1.Name = "lblWzorzec1"
        Me.lblWzorzec1.Size = New System.Drawing.Size(360, 33)
        Me.lblWzorzec1.TabIndex = 90
        Me.lblWzorzec1.Text = "opisy formularza"
        Me.lblWzorzec1.UseVisualStyleBackColor = True
        '
        'txtDane1
        '
        Me.txtDane1.AcceptsReturn = True
        Me.txtDane1.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtDane1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtDane1.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.txtDane1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtDane1.Location = New System.Drawing.Point(50, 126)
        Me.txtDane1.MaxLength = 25
        Me.txtDane1.Name = "txtDane1"
        Me.txtDane1.ReadOnly = True
        Me.txtDane1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtDane1.Size = New System.Drawing.Size(360, 29)
        Me.txtDane1.TabIndex = 92
        Me.txtDane1.Text = "dane i spisy osób"
        Me.txtDane1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtPamiec1
        '
        Me.txtPamiec1.AcceptsReturn = True
        Me.txtPamiec1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtPamiec1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtPamiec1.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.txtPamiec1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtPamiec1.Location = New System.Drawing.Point(50, 74)
        Me.txtPamiec1.MaxLength = 25
        Me.txtPamiec1.Name = "txtPamiec1"
        Me.txtPamiec1.ReadOnly = True
        Me.txtPamiec1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtPamiec1.Size = New System.Drawing.Size(360, 29)
        Me.txtPamiec1.TabIndex = 93
        Me.txtPamiec1.Text = "pamięć danych"
        Me.txtPamiec1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.Transparent
        Me.Panel1.BackgroundImage = My.Resources.niebo1
        Me.Panel1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel1.Controls.Add(Me.txtCzas1)
        Me.Panel1.Controls.Add(Me.cmdOK1)
        Me.Panel1.Controls.Add(Me.txtPamiec1)
        Me.Panel1.Controls.Add(Me.txtDane1)
        Me.Panel1.Controls.Add(Me.lblWzorzec1)
        Me.Panel1.Controls.Add(Me.txtMiasta1)
        Me.Panel1.Location = New System.Drawing.Point(23, 12)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(460, 285)
        Me.Panel1.TabIndex = 0
        '
        'txtCzas1
        '
        Me.txtCzas1.AcceptsReturn = True
        Me.txtCzas1.BackColor = System.Drawing.Color.White
        Me.txtCzas1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtCzas1.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.txtCzas1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtCzas1.Location = New System.Drawing.Point(50, 230)
        Me.txtCzas1.MaxLength = 25
        Me.txtCzas1.Name = "txtCzas1"
        Me.txtCzas1.ReadOnly = True
        Me.txtCzas1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtCzas1.Size = New System.Drawing.Size(90, 29)
        Me.txtCzas1.TabIndex = 94
        Me.txtCzas1.Text = "czas"
        Me.txtCzas1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'cmdOK1
        '
        Me.cmdOK1.BackColor = System.Drawing.Color.Transparent
        Me.cmdOK1.BackgroundImage = CType(resources.GetObject("cmdOK1.BackgroundImage"), System.Drawing.Image)
        Me.cmdOK1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.cmdOK1.FlatAppearance.BorderSize = 2
        Me.cmdOK1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdOK1.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.cmdOK1.ForeColor = System.Drawing.Color.White
        Me.cmdOK1.Location = New System.Drawing.Point(162, 230)
        Me.cmdOK1.Name = "cmdOK1"
        Me.cmdOK1.Size = New System.Drawing.Size(248, 33)
        Me.cmdOK1.TabIndex = 12
        Me.cmdOK1.Text = "Wybierz wzorzec 1"
        Me.cmdOK1.UseVisualStyleBackColor = False
        '
        'cmdAnuluj
        '
        Me.cmdAnuluj.BackColor = System.Drawing.Color.Transparent
        Me.cmdAnuluj.BackgroundImage = CType(resources.GetObject("cmdAnuluj.BackgroundImage"), System.Drawing.Image)
        Me.cmdAnuluj.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.cmdAnuluj.FlatAppearance.BorderSize = 2
        Me.cmdAnuluj.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdAnuluj.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.cmdAnuluj.ForeColor = System.Drawing.Color.White
        Me.cmdAnuluj.Location = New System.Drawing.Point(23, 622)
        Me.cmdAnuluj.Name = "cmdAnuluj"
        Me.cmdAnuluj.Size = New System.Drawing.Size(324, 33)
        Me.cmdAnuluj.TabIndex = 19
        Me.cmdAnuluj.Text = "WYJDŹ BEZ ZMIANY WZORCA"
        Me.cmdAnuluj.UseVisualStyleBackColor = False
        '
        'Panel4
        '
        Me.Panel4.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Panel4.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel4.Controls.Add(Me.txtCzas4)
        Me.Panel4.Controls.Add(Me.lblWzorzec4)
        Me.Panel4.Controls.Add(Me.txtPamiec4)
        Me.Panel4.Controls.Add(Me.txtDane4)
        Me.Panel4.Controls.Add(Me.txtMiasta4)
        Me.Panel4.Controls.Add(Me.cmdOK4)
        Me.Panel4.ForeColor = System.Drawing.Color.Black
        Me.Panel4.Location = New System.Drawing.Point(508, 318)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(460, 285)
        Me.Panel4.TabIndex = 3
        '
        'txtCzas4
        '
        Me.txtCzas4.AcceptsReturn = True
        Me.txtCzas4.BackColor = System.Drawing.Color.White
        Me.txtCzas4.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtCzas4.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.txtCzas4.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtCzas4.Location = New System.Drawing.Point(50, 230)
        Me.txtCzas4.MaxLength = 25
        Me.txtCzas4.Name = "txtCzas4"
        Me.txtCzas4.ReadOnly = True
        Me.txtCzas4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtCzas4.Size = New System.Drawing.Size(90, 29)
        Me.txtCzas4.TabIndex = 100
        Me.txtCzas4.Text = "czas"
        Me.txtCzas4.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblWzorzec4
        '
        Me.lblWzorzec4.BackColor = System.Drawing.Color.Transparent
        Me.lblWzorzec4.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.lblWzorzec4.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lblWzorzec4.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblWzorzec4.ForeColor = System.Drawing.Color.White
        Me.lblWzorzec4.Location = New System.Drawing.Point(50, 22)
        Me.lblWzorzec4.Name = "lblWzorzec4"
        Me.lblWzorzec4.Size = New System.Drawing.Size(360, 33)
        Me.lblWzorzec4.TabIndex = 99
        Me.lblWzorzec4.Text = "opisy formularza"
        Me.lblWzorzec4.UseVisualStyleBackColor = False
        '
        'txtPamiec4
        '
        Me.txtPamiec4.AcceptsReturn = True
        Me.txtPamiec4.BackColor = System.Drawing.Color.DimGray
        Me.txtPamiec4.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtPamiec4.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.txtPamiec4.ForeColor = System.Drawing.Color.White
        Me.txtPamiec4.Location = New System.Drawing.Point(50, 74)
        Me.txtPamiec4.MaxLength = 25
        Me.txtPamiec4.Name = "txtPamiec4"
        Me.txtPamiec4.ReadOnly = True
        Me.txtPamiec4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtPamiec4.Size = New System.Drawing.Size(360, 29)
        Me.txtPamiec4.TabIndex = 98
        Me.txtPamiec4.Text = "pamięć danych"
        Me.txtPamiec4.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtDane4
        '
        Me.txtDane4.AcceptsReturn = True
        Me.txtDane4.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.txtDane4.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtDane4.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.txtDane4.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtDane4.Location = New System.Drawing.Point(50, 126)
        Me.txtDane4.MaxLength = 25
        Me.txtDane4.Name = "txtDane4"
        Me.txtDane4.ReadOnly = True
        Me.txtDane4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtDane4.Size = New System.Drawing.Size(360, 29)
        Me.txtDane4.TabIndex = 97
        Me.txtDane4.Text = "dane i spisy osób"
        Me.txtDane4.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtMiasta4
        '
        Me.txtMiasta4.AcceptsReturn = True
        Me.txtMiasta4.BackColor = System.Drawing.Color.Silver
        Me.txtMiasta4.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtMiasta4.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.txtMiasta4.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtMiasta4.Location = New System.Drawing.Point(50, 178)
        Me.txtMiasta4.MaxLength = 25
        Me.txtMiasta4.Name = "txtMiasta4"
        Me.txtMiasta4.ReadOnly = True
        Me.txtMiasta4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtMiasta4.Size = New System.Drawing.Size(360, 29)
        Me.txtMiasta4.TabIndex = 96
        Me.txtMiasta4.Text = "dane i spisy miast"
        Me.txtMiasta4.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'cmdOK4
        '
        Me.cmdOK4.BackColor = System.Drawing.Color.Transparent
        Me.cmdOK4.BackgroundImage = CType(resources.GetObject("cmdOK4.BackgroundImage"), System.Drawing.Image)
        Me.cmdOK4.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.cmdOK4.FlatAppearance.BorderColor = System.Drawing.Color.White
        Me.cmdOK4.FlatAppearance.BorderSize = 2
        Me.cmdOK4.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdOK4.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.cmdOK4.ForeColor = System.Drawing.Color.White
        Me.cmdOK4.Location = New System.Drawing.Point(162, 230)
        Me.cmdOK4.Name = "cmdOK4"
        Me.cmdOK4.Size = New System.Drawing.Size(248, 33)
        Me.cmdOK4.TabIndex = 16
        Me.cmdOK4.Text = "Wybierz wzorzec 4"
        Me.cmdOK4.UseVisualStyleBackColor = False
        '
        'cmdOk
        '
        Me.cmdOk.BackColor = System.Drawing.Color.Transparent
        Me.cmdOk.BackgroundImage = CType(resources.GetObject("cmdOk.BackgroundImage"), System.Drawing.Image)
        Me.cmdOk.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.cmdOk.FlatAppearance.BorderColor = System.Drawing.Color.White
        Me.cmdOk.FlatAppearance.BorderSize = 2
        Me.cmdOk.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdOk.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.cmdOk.ForeColor = System.Drawing.Color.White
        Me.cmdOk.Location = New System.Drawing.Point(596, 622)
        Me.cmdOk.Name = "cmdOk"
        Me.cmdOk.Size = New System.Drawing.Size(372, 33)
        Me.cmdOk.TabIndex = 98
        Me.cmdOk.Text = "ZATWIERDŹ WYBRANY WZORZEC"
        Me.cmdOk.UseVisualStyleBackColor = False
        '
        'Button3
        '
        Me.Button3.BackColor = System.Drawing.Color.Transparent
        Me.Button3.BackgroundImage = CType(resources.GetObject("Button3.BackgroundImage"), System.Drawing.Image)
        Me.Button3.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button3.FlatAppearance.BorderColor = System.Drawing.Color.White
        Me.Button3.FlatAppearance.BorderSize = 2
        Me.Button3.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button3.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Button3.ForeColor = System.Drawing.Color.White
        Me.Button3.Location = New System.Drawing.Point(429, 622)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(186, 33)
        Me.Button3.TabIndex = 98
        Me.Button3.Text = "ZATWIERDŹ"
        Me.Button3.UseVisualStyleBackColor = False
        '
        'frmFormularz
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.BackgroundImage = My.Resources.niebo3
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ClientSize = New System.Drawing.Size(990, 667)
        Me.Controls.Add(Me.cmdOk)
        Me.Controls.Add(Me.cmdAnuluj)
        Me.Controls.Add(Me.Panel4)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel3)
        Me.Controls.Add(Me.Panel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmFormularz"
        Me.Text = "K O L O R Y S T Y K A   F O R M U L A R Z Y "
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.Panel4.ResumeLayout(False)
        Me.Panel4.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Public WithEvents txtDane2 As System.Windows.Forms.TextBox
    Public WithEvents txtDane3 As System.Windows.Forms.TextBox
    Public WithEvents txtMiasta2 As System.Windows.Forms.TextBox
    Public WithEvents txtMiasta3 As System.Windows.Forms.TextBox
    Friend WithEvents lblWzorzec2 As System.Windows.Forms.Button
    Friend WithEvents lblWzorzec3 As System.Windows.Forms.Button
    Friend WithEvents ColorDialog1 As System.Windows.Forms.ColorDialog
    Public WithEvents txtPamiec2 As System.Windows.Forms.TextBox
    Public WithEvents txtPamiec3 As System.Windows.Forms.TextBox
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Public WithEvents txtMiasta1 As System.Windows.Forms.TextBox
    Friend WithEvents lblWzorzec1 As System.Windows.Forms.Button
    Public WithEvents txtDane1 As System.Windows.Forms.TextBox
    Public WithEvents txtPamiec1 As System.Windows.Forms.TextBox
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents cmdOK1 As System.Windows.Forms.Button
    Friend WithEvents cmdOK3 As System.Windows.Forms.Button
    Friend WithEvents cmdOK2 As System.Windows.Forms.Button
    Friend WithEvents cmdAnuluj As System.Windows.Forms.Button
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents cmdOK4 As System.Windows.Forms.Button
    Friend WithEvents lblWzorzec4 As System.Windows.Forms.Button
    Public WithEvents txtPamiec4 As System.Windows.Forms.TextBox
    Public WithEvents txtDane4 As System.Windows.Forms.TextBox
    Public WithEvents txtMiasta4 As System.Windows.Forms.TextBox
    Friend WithEvents cmdOk As System.Windows.Forms.Button
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Public WithEvents txtCzas3 As System.Windows.Forms.TextBox
    Public WithEvents txtCzas2 As System.Windows.Forms.TextBox
    Public WithEvents txtCzas1 As System.Windows.Forms.TextBox
    Public WithEvents txtCzas4 As System.Windows.Forms.TextBox
End Class
