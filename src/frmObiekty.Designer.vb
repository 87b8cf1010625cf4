<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmObiekty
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmObiekty))
        Me.chkEris = New System.Windows.Forms.CheckBox()
        Me.chkLilith = New System.Windows.Forms.CheckBox()
        Me.chkChiron = New System.Windows.Forms.CheckBox()
        Me.cmdOK = New System.Windows.Forms.Button()
        Me.cmdAnuluj = New System.Windows.Forms.Button()
        Me.lblLilith = New System.Windows.Forms.Label()
        Me.lblChiron = New System.Windows.Forms.Label()
        Me.lblCeres = New System.Windows.Forms.Label()
        Me.chkCeres = New System.Windows.Forms.CheckBox()
        Me.lblEris = New System.Windows.Forms.Label()
        Me.cmdZaznacz = New System.Windows.Forms.Button()
        Me.cmdOdznacz = New System.Windows.Forms.Button()
        Me.fraHoroskopy = New System.Windows.Forms.GroupBox()
        Me.lblData1 = New System.Windows.Forms.Label()
        Me.lblVertex = New System.Windows.Forms.Label()
        Me.chkVertex = New System.Windows.Forms.CheckBox()
        Me.chkPktSzcz = New System.Windows.Forms.CheckBox()
        Me.lblPktSzcz = New System.Windows.Forms.Label()
        Me.chkPlanetoidy = New System.Windows.Forms.CheckBox()
        Me.fraFigury = New System.Windows.Forms.GroupBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.chkFigEris = New System.Windows.Forms.CheckBox()
        Me.chkFigCeres = New System.Windows.Forms.CheckBox()
        Me.chkAscMC = New System.Windows.Forms.CheckBox()
        Me.chkWezel = New System.Windows.Forms.CheckBox()
        Me.chkUwzględnij = New System.Windows.Forms.CheckBox()
        Me.chkFigChiron = New System.Windows.Forms.CheckBox()
        Me.chkCzarnyK = New System.Windows.Forms.CheckBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.lblAsc = New System.Windows.Forms.Label()
        Me.lblMC = New System.Windows.Forms.Label()
        Me.lblWęzełPłn = New System.Windows.Forms.Label()
        Me.lblWęzełPłd = New System.Windows.Forms.Label()
        Me.cmdOdznaczFigury = New System.Windows.Forms.Button()
        Me.cmdZaznaczFigury = New System.Windows.Forms.Button()
        Me.fraHoroskopy.SuspendLayout()
        Me.fraFigury.SuspendLayout()
        Me.SuspendLayout()
        '
        'chkEris
        '
        Me.chkEris.AutoSize = True
        Me.chkEris.BackColor = System.Drawing.Color.Transparent
        Me.chkEris.Font = New System.Drawing.Font("Arial", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.chkEris.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.chkEris.Location = New System.Drawing.Point(187, 172)
        Me.chkEris.Name = "chkEris"
        Me.chkEris.Size = New System.Drawing.Size(72, 31)
        Me.chkEris.TabIndex = 2
        Me.chkEris.Text = "Eris"
        Me.chkEris.UseVisualStyleBackColor = False
        '
        'chkLilith
        '
        Me.chkLilith.AutoSize = True
        Me.chkLilith.BackColor = System.Drawing.Color.Transparent
        Me.chkLilith.Font = New System.Drawing.Font("Arial", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.chkLilith.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.chkLilith.Location = New System.Drawing.Point(64, 344)
        Me.chkLilith.Name = "chkLilith"
        Me.chkLilith.Size = New System.Drawing.Size(81, 31)
        Me.chkLilith.TabIndex = 3
        Me.chkLilith.Text = "Lilith"
        Me.chkLilith.UseVisualStyleBackColor = False
        '
        'chkChiron
        '
        Me.chkChiron.AutoSize = True
        Me.chkChiron.BackColor = System.Drawing.Color.Transparent
        Me.chkChiron.Font = New System.Drawing.Font("Arial", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.chkChiron.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.chkChiron.Location = New System.Drawing.Point(309, 172)
        Me.chkChiron.Name = "chkChiron"
        Me.chkChiron.Size = New System.Drawing.Size(102, 31)
        Me.chkChiron.TabIndex = 4
        Me.chkChiron.Text = "Chiron"
        Me.chkChiron.UseVisualStyleBackColor = False
        '
        'cmdOK
        '
        Me.cmdOK.BackColor = System.Drawing.SystemColors.Control
        Me.cmdOK.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.cmdOK.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.cmdOK.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.cmdOK.Location = New System.Drawing.Point(882, 626)
        Me.cmdOK.Name = "cmdOK"
        Me.cmdOK.Size = New System.Drawing.Size(72, 29)
        Me.cmdOK.TabIndex = 5
        Me.cmdOK.Text = "OK"
        Me.cmdOK.UseVisualStyleBackColor = False
        '
        'cmdAnuluj
        '
        Me.cmdAnuluj.BackColor = System.Drawing.SystemColors.Control
        Me.cmdAnuluj.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.cmdAnuluj.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.cmdAnuluj.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.cmdAnuluj.Location = New System.Drawing.Point(34, 626)
        Me.cmdAnuluj.Name = "cmdAnuluj"
        Me.cmdAnuluj.Size = New System.Drawing.Size(72, 29)
        Me.cmdAnuluj.TabIndex = 6
        Me.cmdAnuluj.Text = "Anuluj"
        Me.cmdAnuluj.UseVisualStyleBackColor = False
        '
        'lblLilith
        '
        Me.lblLilith.BackColor = System.Drawing.Color.Transparent
        Me.lblLilith.Font = New System.Drawing.Font("Astrolog1", 72.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLilith.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.lblLilith.Location = New System.Drawing.Point(29, 226)
        Me.lblLilith.Name = "lblLilith"
        Me.lblLilith.Size = New System.Drawing.Size(141, 118)
        Me.lblLilith.TabIndex = 10
        Me.lblLilith.Text = "0"
        Me.lblLilith.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblChiron
        '
        Me.lblChiron.BackColor = System.Drawing.Color.Transparent
        Me.lblChiron.Font = New System.Drawing.Font("Astrolog1", 72.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblChiron.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.lblChiron.Location = New System.Drawing.Point(291, 61)
        Me.lblChiron.Name = "lblChiron"
        Me.lblChiron.Size = New System.Drawing.Size(119, 112)
        Me.lblChiron.TabIndex = 11
        Me.lblChiron.Text = "1"
        Me.lblChiron.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblCeres
        '
        Me.lblCeres.BackColor = System.Drawing.Color.Transparent
        Me.lblCeres.Font = New System.Drawing.Font("Astrolog1", 72.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCeres.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.lblCeres.Location = New System.Drawing.Point(46, 65)
        Me.lblCeres.Name = "lblCeres"
        Me.lblCeres.Size = New System.Drawing.Size(141, 105)
        Me.lblCeres.TabIndex = 16
        Me.lblCeres.Text = "&&"
        Me.lblCeres.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'chkCeres
        '
        Me.chkCeres.AutoSize = True
        Me.chkCeres.BackColor = System.Drawing.Color.Transparent
        Me.chkCeres.Font = New System.Drawing.Font("Arial", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.chkCeres.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.chkCeres.Location = New System.Drawing.Point(66, 173)
        Me.chkCeres.Name = "chkCeres"
        Me.chkCeres.Size = New System.Drawing.Size(94, 31)
        Me.chkCeres.TabIndex = 17
        Me.chkCeres.Text = "Ceres"
        Me.chkCeres.UseVisualStyleBackColor = False
        '
        'lblEris
        '
        Me.lblEris.BackColor = System.Drawing.Color.Transparent
        Me.lblEris.Font = New System.Drawing.Font("Astrolog1", 72.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblEris.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.lblEris.Location = New System.Drawing.Point(169, 57)
        Me.lblEris.Name = "lblEris"
        Me.lblEris.Size = New System.Drawing.Size(116, 120)
        Me.lblEris.TabIndex = 18
        Me.lblEris.Text = ","
        Me.lblEris.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cmdZaznacz
        '
        Me.cmdZaznacz.BackColor = System.Drawing.Color.Transparent
        Me.cmdZaznacz.BackgroundImage = CType(resources.GetObject("cmdZaznacz.BackgroundImage"), System.Drawing.Image)
        Me.cmdZaznacz.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.cmdZaznacz.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdZaznacz.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.cmdZaznacz.ForeColor = System.Drawing.Color.White
        Me.cmdZaznacz.Location = New System.Drawing.Point(272, 530)
        Me.cmdZaznacz.Name = "cmdZaznacz"
        Me.cmdZaznacz.Size = New System.Drawing.Size(150, 29)
        Me.cmdZaznacz.TabIndex = 19
        Me.cmdZaznacz.Text = "Zaznacz wszystkie"
        Me.cmdZaznacz.UseVisualStyleBackColor = False
        '
        'cmdOdznacz
        '
        Me.cmdOdznacz.BackColor = System.Drawing.Color.Transparent
        Me.cmdOdznacz.BackgroundImage = CType(resources.GetObject("cmdOdznacz.BackgroundImage"), System.Drawing.Image)
        Me.cmdOdznacz.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.cmdOdznacz.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdOdznacz.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.cmdOdznacz.ForeColor = System.Drawing.Color.White
        Me.cmdOdznacz.Location = New System.Drawing.Point(20, 530)
        Me.cmdOdznacz.Name = "cmdOdznacz"
        Me.cmdOdznacz.Size = New System.Drawing.Size(150, 29)
        Me.cmdOdznacz.TabIndex = 20
        Me.cmdOdznacz.Text = "Odznacz wszystkie"
        Me.cmdOdznacz.UseVisualStyleBackColor = False
        '
        'fraHoroskopy
        '
        Me.fraHoroskopy.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.fraHoroskopy.Controls.Add(Me.lblData1)
        Me.fraHoroskopy.Controls.Add(Me.lblVertex)
        Me.fraHoroskopy.Controls.Add(Me.chkVertex)
        Me.fraHoroskopy.Controls.Add(Me.chkPktSzcz)
        Me.fraHoroskopy.Controls.Add(Me.lblPktSzcz)
        Me.fraHoroskopy.Controls.Add(Me.chkPlanetoidy)
        Me.fraHoroskopy.Controls.Add(Me.lblCeres)
        Me.fraHoroskopy.Controls.Add(Me.cmdOdznacz)
        Me.fraHoroskopy.Controls.Add(Me.chkCeres)
        Me.fraHoroskopy.Controls.Add(Me.cmdZaznacz)
        Me.fraHoroskopy.Controls.Add(Me.lblLilith)
        Me.fraHoroskopy.Controls.Add(Me.lblChiron)
        Me.fraHoroskopy.Controls.Add(Me.lblEris)
        Me.fraHoroskopy.Controls.Add(Me.chkEris)
        Me.fraHoroskopy.Controls.Add(Me.chkChiron)
        Me.fraHoroskopy.Controls.Add(Me.chkLilith)
        Me.fraHoroskopy.Font = New System.Drawing.Font("Arial", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.fraHoroskopy.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.fraHoroskopy.Location = New System.Drawing.Point(506, 30)
        Me.fraHoroskopy.Name = "fraHoroskopy"
        Me.fraHoroskopy.Size = New System.Drawing.Size(448, 580)
        Me.fraHoroskopy.TabIndex = 21
        Me.fraHoroskopy.TabStop = False
        Me.fraHoroskopy.Text = "Obiekty wykreślane w horoskopach:"
        '
        'lblData1
        '
        Me.lblData1.BackColor = System.Drawing.Color.Transparent
        Me.lblData1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblData1.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblData1.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblData1.ForeColor = System.Drawing.Color.White
        Me.lblData1.Image = CType(resources.GetObject("lblData1.Image"), System.Drawing.Image)
        Me.lblData1.Location = New System.Drawing.Point(20, 402)
        Me.lblData1.Name = "lblData1"
        Me.lblData1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblData1.Size = New System.Drawing.Size(402, 57)
        Me.lblData1.TabIndex = 168
        Me.lblData1.Text = "Uwaga! Możesz wybrać conajwyżej cztery z sześciu powyższych obiektów. Aby były on" & _
    "e wykreślane w horoskopach, zaznacz odpowiadające im pola wyboru. "
        Me.lblData1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblVertex
        '
        Me.lblVertex.BackColor = System.Drawing.Color.Transparent
        Me.lblVertex.Font = New System.Drawing.Font("Astrolog5", 51.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVertex.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.lblVertex.Location = New System.Drawing.Point(158, 225)
        Me.lblVertex.Name = "lblVertex"
        Me.lblVertex.Size = New System.Drawing.Size(141, 118)
        Me.lblVertex.TabIndex = 28
        Me.lblVertex.Text = "$"
        Me.lblVertex.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'chkVertex
        '
        Me.chkVertex.AutoSize = True
        Me.chkVertex.BackColor = System.Drawing.Color.Transparent
        Me.chkVertex.Font = New System.Drawing.Font("Arial", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.chkVertex.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.chkVertex.Location = New System.Drawing.Point(176, 344)
        Me.chkVertex.Name = "chkVertex"
        Me.chkVertex.Size = New System.Drawing.Size(97, 31)
        Me.chkVertex.TabIndex = 27
        Me.chkVertex.Text = "Vertex"
        Me.chkVertex.UseVisualStyleBackColor = False
        '
        'chkPktSzcz
        '
        Me.chkPktSzcz.BackColor = System.Drawing.Color.Transparent
        Me.chkPktSzcz.Font = New System.Drawing.Font("Arial", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.chkPktSzcz.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.chkPktSzcz.Location = New System.Drawing.Point(294, 319)
        Me.chkPktSzcz.Name = "chkPktSzcz"
        Me.chkPktSzcz.Size = New System.Drawing.Size(148, 80)
        Me.chkPktSzcz.TabIndex = 26
        Me.chkPktSzcz.Text = "   Punkt Szczęścia     "
        Me.chkPktSzcz.UseVisualStyleBackColor = False
        '
        'lblPktSzcz
        '
        Me.lblPktSzcz.AccessibleRole = System.Windows.Forms.AccessibleRole.Grip
        Me.lblPktSzcz.BackColor = System.Drawing.Color.Transparent
        Me.lblPktSzcz.Font = New System.Drawing.Font("Astrolog2", 48.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPktSzcz.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.lblPktSzcz.Location = New System.Drawing.Point(313, 244)
        Me.lblPktSzcz.Name = "lblPktSzcz"
        Me.lblPktSzcz.Size = New System.Drawing.Size(76, 63)
        Me.lblPktSzcz.TabIndex = 25
        Me.lblPktSzcz.Text = "Z"
        Me.lblPktSzcz.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'chkPlanetoidy
        '
        Me.chkPlanetoidy.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.chkPlanetoidy.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.chkPlanetoidy.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.chkPlanetoidy.Location = New System.Drawing.Point(20, 462)
        Me.chkPlanetoidy.Name = "chkPlanetoidy"
        Me.chkPlanetoidy.Size = New System.Drawing.Size(402, 53)
        Me.chkPlanetoidy.TabIndex = 24
        Me.chkPlanetoidy.Text = "Uwzględnij planetoidy Pallas, Juno i Westę w opisach interpretacyjnych radix"
        Me.chkPlanetoidy.UseVisualStyleBackColor = False
        '
        'fraFigury
        '
        Me.fraFigury.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.fraFigury.Controls.Add(Me.Label4)
        Me.fraFigury.Controls.Add(Me.Label3)
        Me.fraFigury.Controls.Add(Me.chkFigEris)
        Me.fraFigury.Controls.Add(Me.chkFigCeres)
        Me.fraFigury.Controls.Add(Me.chkAscMC)
        Me.fraFigury.Controls.Add(Me.chkWezel)
        Me.fraFigury.Controls.Add(Me.chkUwzględnij)
        Me.fraFigury.Controls.Add(Me.chkFigChiron)
        Me.fraFigury.Controls.Add(Me.chkCzarnyK)
        Me.fraFigury.Controls.Add(Me.Label2)
        Me.fraFigury.Controls.Add(Me.Label1)
        Me.fraFigury.Controls.Add(Me.lblAsc)
        Me.fraFigury.Controls.Add(Me.lblMC)
        Me.fraFigury.Controls.Add(Me.lblWęzełPłn)
        Me.fraFigury.Controls.Add(Me.lblWęzełPłd)
        Me.fraFigury.Controls.Add(Me.cmdOdznaczFigury)
        Me.fraFigury.Controls.Add(Me.cmdZaznaczFigury)
        Me.fraFigury.Font = New System.Drawing.Font("Arial", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.fraFigury.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.fraFigury.Location = New System.Drawing.Point(34, 30)
        Me.fraFigury.Name = "fraFigury"
        Me.fraFigury.Size = New System.Drawing.Size(444, 580)
        Me.fraFigury.TabIndex = 23
        Me.fraFigury.TabStop = False
        Me.fraFigury.Text = "Obiekty wykreślane w figurach planetarnych tranzytowych i radix: "
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Font = New System.Drawing.Font("Astrolog1", 72.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label4.Location = New System.Drawing.Point(301, 225)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(116, 120)
        Me.Label4.TabIndex = 34
        Me.Label4.Text = ","
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Font = New System.Drawing.Font("Astrolog1", 72.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label3.Location = New System.Drawing.Point(206, 236)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(141, 105)
        Me.Label3.TabIndex = 33
        Me.Label3.Text = "&&"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'chkFigEris
        '
        Me.chkFigEris.AutoSize = True
        Me.chkFigEris.BackColor = System.Drawing.Color.Transparent
        Me.chkFigEris.Font = New System.Drawing.Font("Arial", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.chkFigEris.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.chkFigEris.Location = New System.Drawing.Point(324, 344)
        Me.chkFigEris.Name = "chkFigEris"
        Me.chkFigEris.Size = New System.Drawing.Size(72, 31)
        Me.chkFigEris.TabIndex = 32
        Me.chkFigEris.Text = "Eris"
        Me.chkFigEris.UseVisualStyleBackColor = False
        '
        'chkFigCeres
        '
        Me.chkFigCeres.AutoSize = True
        Me.chkFigCeres.BackColor = System.Drawing.Color.Transparent
        Me.chkFigCeres.Font = New System.Drawing.Font("Arial", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.chkFigCeres.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.chkFigCeres.Location = New System.Drawing.Point(224, 344)
        Me.chkFigCeres.Name = "chkFigCeres"
        Me.chkFigCeres.Size = New System.Drawing.Size(94, 31)
        Me.chkFigCeres.TabIndex = 31
        Me.chkFigCeres.Text = "Ceres"
        Me.chkFigCeres.UseVisualStyleBackColor = False
        '
        'chkAscMC
        '
        Me.chkAscMC.BackColor = System.Drawing.Color.Transparent
        Me.chkAscMC.Font = New System.Drawing.Font("Arial", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.chkAscMC.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.chkAscMC.Location = New System.Drawing.Point(240, 152)
        Me.chkAscMC.Name = "chkAscMC"
        Me.chkAscMC.Size = New System.Drawing.Size(184, 74)
        Me.chkAscMC.TabIndex = 30
        Me.chkAscMC.Text = "Ascendent Medium Coeli"
        Me.chkAscMC.UseVisualStyleBackColor = False
        '
        'chkWezel
        '
        Me.chkWezel.BackColor = System.Drawing.Color.Transparent
        Me.chkWezel.Font = New System.Drawing.Font("Arial", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.chkWezel.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.chkWezel.Location = New System.Drawing.Point(46, 151)
        Me.chkWezel.Name = "chkWezel"
        Me.chkWezel.Size = New System.Drawing.Size(160, 75)
        Me.chkWezel.TabIndex = 29
        Me.chkWezel.Text = "Węzły Księżycowe"
        Me.chkWezel.UseVisualStyleBackColor = False
        '
        'chkUwzględnij
        '
        Me.chkUwzględnij.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.chkUwzględnij.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.chkUwzględnij.FlatAppearance.BorderColor = System.Drawing.Color.White
        Me.chkUwzględnij.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.chkUwzględnij.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.chkUwzględnij.Location = New System.Drawing.Point(21, 391)
        Me.chkUwzględnij.Name = "chkUwzględnij"
        Me.chkUwzględnij.Size = New System.Drawing.Size(403, 124)
        Me.chkUwzględnij.TabIndex = 24
        Me.chkUwzględnij.Text = resources.GetString("chkUwzględnij.Text")
        Me.chkUwzględnij.UseVisualStyleBackColor = False
        '
        'chkFigChiron
        '
        Me.chkFigChiron.AutoSize = True
        Me.chkFigChiron.BackColor = System.Drawing.Color.Transparent
        Me.chkFigChiron.Font = New System.Drawing.Font("Arial", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.chkFigChiron.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.chkFigChiron.Location = New System.Drawing.Point(119, 344)
        Me.chkFigChiron.Name = "chkFigChiron"
        Me.chkFigChiron.Size = New System.Drawing.Size(102, 31)
        Me.chkFigChiron.TabIndex = 28
        Me.chkFigChiron.Text = "Chiron"
        Me.chkFigChiron.UseVisualStyleBackColor = False
        '
        'chkCzarnyK
        '
        Me.chkCzarnyK.AutoSize = True
        Me.chkCzarnyK.BackColor = System.Drawing.Color.Transparent
        Me.chkCzarnyK.Font = New System.Drawing.Font("Arial", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.chkCzarnyK.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.chkCzarnyK.Location = New System.Drawing.Point(21, 344)
        Me.chkCzarnyK.Name = "chkCzarnyK"
        Me.chkCzarnyK.Size = New System.Drawing.Size(81, 31)
        Me.chkCzarnyK.TabIndex = 27
        Me.chkCzarnyK.Text = "Lilith"
        Me.chkCzarnyK.UseVisualStyleBackColor = False
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Font = New System.Drawing.Font("Astrolog1", 72.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label2.Location = New System.Drawing.Point(103, 229)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(103, 112)
        Me.Label2.TabIndex = 26
        Me.Label2.Text = "1"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("Astrolog1", 72.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label1.Location = New System.Drawing.Point(3, 233)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(110, 115)
        Me.Label1.TabIndex = 25
        Me.Label1.Text = "0"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblAsc
        '
        Me.lblAsc.BackColor = System.Drawing.Color.Transparent
        Me.lblAsc.Font = New System.Drawing.Font("Astrolog1", 48.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAsc.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.lblAsc.Location = New System.Drawing.Point(212, 62)
        Me.lblAsc.Name = "lblAsc"
        Me.lblAsc.Size = New System.Drawing.Size(81, 95)
        Me.lblAsc.TabIndex = 23
        Me.lblAsc.Text = "-"
        Me.lblAsc.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblMC
        '
        Me.lblMC.BackColor = System.Drawing.Color.Transparent
        Me.lblMC.Font = New System.Drawing.Font("Astrolog1", 48.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMC.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.lblMC.Location = New System.Drawing.Point(299, 63)
        Me.lblMC.Name = "lblMC"
        Me.lblMC.Size = New System.Drawing.Size(81, 95)
        Me.lblMC.TabIndex = 24
        Me.lblMC.Text = "."
        Me.lblMC.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblWęzełPłn
        '
        Me.lblWęzełPłn.BackColor = System.Drawing.Color.Transparent
        Me.lblWęzełPłn.Font = New System.Drawing.Font("Astrolog1", 48.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblWęzełPłn.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.lblWęzełPłn.Location = New System.Drawing.Point(41, 63)
        Me.lblWęzełPłn.Name = "lblWęzełPłn"
        Me.lblWęzełPłn.Size = New System.Drawing.Size(74, 94)
        Me.lblWęzełPłn.TabIndex = 21
        Me.lblWęzełPłn.Text = "/"
        Me.lblWęzełPłn.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblWęzełPłd
        '
        Me.lblWęzełPłd.BackColor = System.Drawing.Color.Transparent
        Me.lblWęzełPłd.Font = New System.Drawing.Font("Astrolog1", 48.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblWęzełPłd.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.lblWęzełPłd.Location = New System.Drawing.Point(109, 63)
        Me.lblWęzełPłd.Name = "lblWęzełPłd"
        Me.lblWęzełPłd.Size = New System.Drawing.Size(83, 94)
        Me.lblWęzełPłd.TabIndex = 22
        Me.lblWęzełPłd.Text = "3"
        Me.lblWęzełPłd.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cmdOdznaczFigury
        '
        Me.cmdOdznaczFigury.BackColor = System.Drawing.Color.Transparent
        Me.cmdOdznaczFigury.BackgroundImage = CType(resources.GetObject("cmdOdznaczFigury.BackgroundImage"), System.Drawing.Image)
        Me.cmdOdznaczFigury.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.cmdOdznaczFigury.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.cmdOdznaczFigury.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.cmdOdznaczFigury.ForeColor = System.Drawing.Color.White
        Me.cmdOdznaczFigury.Location = New System.Drawing.Point(21, 530)
        Me.cmdOdznaczFigury.Name = "cmdOdznaczFigury"
        Me.cmdOdznaczFigury.Size = New System.Drawing.Size(150, 29)
        Me.cmdOdznaczFigury.TabIndex = 20
        Me.cmdOdznaczFigury.Text = "Odznacz wszystkie"
        Me.cmdOdznaczFigury.UseVisualStyleBackColor = False
        '
        'cmdZaznaczFigury
        '
        Me.cmdZaznaczFigury.BackColor = System.Drawing.Color.Transparent
        Me.cmdZaznaczFigury.BackgroundImage = CType(resources.GetObject("cmdZaznaczFigury.BackgroundImage"), System.Drawing.Image)
        Me.cmdZaznaczFigury.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.cmdZaznaczFigury.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdZaznaczFigury.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.cmdZaznaczFigury.ForeColor = System.Drawing.Color.White
        Me.cmdZaznaczFigury.Location = New System.Drawing.Point(273, 530)
        Me.cmdZaznaczFigury.Name = "cmdZaznaczFigury"
        Me.cmdZaznaczFigury.Size = New System.Drawing.Size(150, 29)
        Me.cmdZaznaczFigury.TabIndex = 19
        Me.cmdZaznaczFigury.Text = "Zaznacz wszystkie"
        Me.cmdZaznaczFigury.UseVisualStyleBackColor = False
        '
        'frmObiekty
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.BackgroundImage = My.Resources.niebo2
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ClientSize = New System.Drawing.Size(990, 667)
        Me.ControlBox = False
        Me.Controls.Add(Me.fraFigury)
        Me.Controls.Add(Me.fraHoroskopy)
        Me.Controls.Add(Me.cmdOK)
        Me.Controls.Add(Me.cmdAnuluj)
        Me.ForeColor = System.Drawing.Color.Navy
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmObiekty"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "z"
        Me.fraHoroskopy.ResumeLayout(False)
        Me.fraHoroskopy.PerformLayout()
        Me.fraFigury.ResumeLayout(False)
        Me.fraFigury.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents chkEris As System.Windows.Forms.CheckBox
    Friend WithEvents chkLilith As System.Windows.Forms.CheckBox
    Friend WithEvents chkChiron As System.Windows.Forms.CheckBox
    Friend WithEvents cmdOK As System.Windows.Forms.Button
    Friend WithEvents cmdAnuluj As System.Windows.Forms.Button
    Friend WithEvents lblLilith As System.Windows.Forms.Label
    Friend WithEvents lblChiron As System.Windows.Forms.Label
    Friend WithEvents lblCeres As System.Windows.Forms.Label
    Friend WithEvents chkCeres As System.Windows.Forms.CheckBox
    Friend WithEvents lblEris As System.Windows.Forms.Label
    Friend WithEvents cmdZaznacz As System.Windows.Forms.Button
    Friend WithEvents cmdOdznacz As System.Windows.Forms.Button
    Friend WithEvents fraHoroskopy As System.Windows.Forms.GroupBox
    Friend WithEvents fraFigury As System.Windows.Forms.GroupBox
    Friend WithEvents cmdOdznaczFigury As System.Windows.Forms.Button
    Friend WithEvents cmdZaznaczFigury As System.Windows.Forms.Button
    Friend WithEvents lblWęzełPłn As System.Windows.Forms.Label
    Friend WithEvents lblWęzełPłd As System.Windows.Forms.Label
    Friend WithEvents lblAsc As System.Windows.Forms.Label
    Friend WithEvents lblMC As System.Windows.Forms.Label
    Friend WithEvents chkFigChiron As System.Windows.Forms.CheckBox
    Friend WithEvents chkCzarnyK As System.Windows.Forms.CheckBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents chkWezel As System.Windows.Forms.CheckBox
    Friend WithEvents chkUwzględnij As System.Windows.Forms.CheckBox
    Friend WithEvents chkAscMC As System.Windows.Forms.CheckBox
    Friend WithEvents chkPlanetoidy As System.Windows.Forms.CheckBox
    Friend WithEvents lblPktSzcz As System.Windows.Forms.Label
    Friend WithEvents chkPktSzcz As System.Windows.Forms.CheckBox
    Friend WithEvents chkVertex As System.Windows.Forms.CheckBox
    Friend WithEvents chkFigEris As System.Windows.Forms.CheckBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents chkFigCeres As System.Windows.Forms.CheckBox
    Friend WithEvents lblVertex As System.Windows.Forms.Label
    Public WithEvents lblData1 As System.Windows.Forms.Label
End Class
