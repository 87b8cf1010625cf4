<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMiasta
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMiasta))
        Me.cmdOK = New System.Windows.Forms.Button()
        Me.cmdExit = New System.Windows.Forms.Button()
        Me.lstStrefy = New System.Windows.Forms.ListBox()
        Me.cboTown = New System.Windows.Forms.ComboBox()
        Me.cboMiasta = New System.Windows.Forms.ComboBox()
        Me.cboTowns = New System.Windows.Forms.ComboBox()
        Me.txtWE = New System.Windows.Forms.TextBox()
        Me.txtDlugStopien = New System.Windows.Forms.NumericUpDown()
        Me.cmdMiasto = New System.Windows.Forms.Button()
        Me.lblSzerGeogr = New System.Windows.Forms.Label()
        Me.lblDlugGeogr = New System.Windows.Forms.Label()
        Me.txtSzerStopien = New System.Windows.Forms.NumericUpDown()
        Me.txtDlugMinuty = New System.Windows.Forms.NumericUpDown()
        Me.fraMiasto = New System.Windows.Forms.GroupBox()
        Me.optZagraniczne = New System.Windows.Forms.RadioButton()
        Me.optPolskie = New System.Windows.Forms.RadioButton()
        Me.lblPanstwo = New System.Windows.Forms.Label()
        Me.txtPanstwo = New System.Windows.Forms.TextBox()
        Me.txtSzerMinuty = New System.Windows.Forms.NumericUpDown()
        Me.lblMiasto = New System.Windows.Forms.Label()
        Me.txtNS = New System.Windows.Forms.TextBox()
        Me.txtMiasto = New System.Windows.Forms.TextBox()
        Me.cmdKomputer = New System.Windows.Forms.Button()
        Me.txtCzasStrefowy = New System.Windows.Forms.Label()
        Me.txtStrefa = New System.Windows.Forms.TextBox()
        Me.lblStrefa = New System.Windows.Forms.Label()
        Me.panMiasta = New System.Windows.Forms.Panel()
        Me.lblSepSzerMinuty = New System.Windows.Forms.TextBox()
        Me.lblSepSzerStopien = New System.Windows.Forms.TextBox()
        Me.lblSepDlugMinuty = New System.Windows.Forms.TextBox()
        Me.lblSepDlugStopien = New System.Windows.Forms.TextBox()
        CType(Me.txtDlugStopien, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtSzerStopien, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtDlugMinuty, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.fraMiasto.SuspendLayout()
        CType(Me.txtSzerMinuty, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.panMiasta.SuspendLayout()
        Me.SuspendLayout()
        '
        'cmdOK
        '
        Me.cmdOK.BackColor = System.Drawing.SystemColors.Control
        Me.cmdOK.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdOK.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdOK.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.cmdOK.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdOK.Location = New System.Drawing.Point(825, 515)
        Me.cmdOK.Name = "cmdOK"
        Me.cmdOK.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdOK.Size = New System.Drawing.Size(81, 31)
        Me.cmdOK.TabIndex = 14
        Me.cmdOK.Text = "OK"
        Me.cmdOK.UseVisualStyleBackColor = False
        '
        'cmdExit
        '
        Me.cmdExit.BackColor = System.Drawing.SystemColors.Control
        Me.cmdExit.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdExit.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdExit.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.cmdExit.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdExit.Location = New System.Drawing.Point(97, 515)
        Me.cmdExit.Name = "cmdExit"
        Me.cmdExit.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdExit.Size = New System.Drawing.Size(81, 31)
        Me.cmdExit.TabIndex = 118
        Me.cmdExit.Text = "Anuluj"
        Me.cmdExit.UseVisualStyleBackColor = False
        '
        'lstStrefy
        '
        Me.lstStrefy.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lstStrefy.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lstStrefy.ItemHeight = 18
        Me.lstStrefy.Location = New System.Drawing.Point(208, 74)
        Me.lstStrefy.Name = "lstStrefy"
        Me.lstStrefy.ScrollAlwaysVisible = True
        Me.lstStrefy.Size = New System.Drawing.Size(75, 58)
        Me.lstStrefy.Sorted = True
        Me.lstStrefy.TabIndex = 165
        Me.lstStrefy.Visible = False
        '
        'cboTown
        '
        Me.cboTown.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.cboTown.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboTown.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.cboTown.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboTown.Location = New System.Drawing.Point(6, 171)
        Me.cboTown.Name = "cboTown"
        Me.cboTown.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboTown.Size = New System.Drawing.Size(614, 30)
        Me.cboTown.Sorted = True
        Me.cboTown.TabIndex = 104
        Me.cboTown.Text = " alfabetyczny spis miast i państw zagranicznych"
        '
        'cboMiasta
        '
        Me.cboMiasta.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.cboMiasta.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboMiasta.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.cboMiasta.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboMiasta.Location = New System.Drawing.Point(6, 171)
        Me.cboMiasta.Name = "cboMiasta"
        Me.cboMiasta.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboMiasta.Size = New System.Drawing.Size(614, 30)
        Me.cboMiasta.Sorted = True
        Me.cboMiasta.TabIndex = 119
        Me.cboMiasta.Text = " alfabetyczny spis miejscowości polskich"
        '
        'cboTowns
        '
        Me.cboTowns.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.cboTowns.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboTowns.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.cboTowns.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboTowns.Location = New System.Drawing.Point(6, 203)
        Me.cboTowns.Name = "cboTowns"
        Me.cboTowns.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboTowns.Size = New System.Drawing.Size(614, 30)
        Me.cboTowns.Sorted = True
        Me.cboTowns.TabIndex = 103
        Me.cboTowns.Text = " alfabetyczny spis państw i miast zagranicznych"
        Me.cboTowns.Visible = False
        '
        'txtWE
        '
        Me.txtWE.AcceptsReturn = True
        Me.txtWE.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtWE.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtWE.Font = New System.Drawing.Font("Arial", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.txtWE.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtWE.Location = New System.Drawing.Point(582, 67)
        Me.txtWE.MaxLength = 1
        Me.txtWE.Multiline = True
        Me.txtWE.Name = "txtWE"
        Me.txtWE.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtWE.Size = New System.Drawing.Size(38, 32)
        Me.txtWE.TabIndex = 10
        Me.txtWE.TabStop = False
        Me.txtWE.Text = "E"
        Me.txtWE.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtDlugStopien
        '
        Me.txtDlugStopien.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtDlugStopien.Font = New System.Drawing.Font("Arial", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.txtDlugStopien.Location = New System.Drawing.Point(430, 67)
        Me.txtDlugStopien.Maximum = New Decimal(New Integer() {180, 0, 0, 0})
        Me.txtDlugStopien.Name = "txtDlugStopien"
        Me.txtDlugStopien.Size = New System.Drawing.Size(60, 32)
        Me.txtDlugStopien.TabIndex = 8
        Me.txtDlugStopien.Tag = ""
        Me.txtDlugStopien.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'cmdMiasto
        '
        Me.cmdMiasto.BackColor = System.Drawing.SystemColors.Control
        Me.cmdMiasto.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdMiasto.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdMiasto.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.cmdMiasto.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.cmdMiasto.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdMiasto.Location = New System.Drawing.Point(634, 34)
        Me.cmdMiasto.Name = "cmdMiasto"
        Me.cmdMiasto.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdMiasto.Size = New System.Drawing.Size(181, 31)
        Me.cmdMiasto.TabIndex = 124
        Me.cmdMiasto.Text = "Nowa Miejscowość"
        Me.cmdMiasto.UseVisualStyleBackColor = False
        '
        'lblSzerGeogr
        '
        Me.lblSzerGeogr.BackColor = System.Drawing.Color.Transparent
        Me.lblSzerGeogr.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblSzerGeogr.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblSzerGeogr.ForeColor = System.Drawing.Color.White
        Me.lblSzerGeogr.Location = New System.Drawing.Point(3, 108)
        Me.lblSzerGeogr.Name = "lblSzerGeogr"
        Me.lblSzerGeogr.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblSzerGeogr.Size = New System.Drawing.Size(210, 20)
        Me.lblSzerGeogr.TabIndex = 123
        Me.lblSzerGeogr.Text = "szerokość geograficz. (N/S)"
        '
        'lblDlugGeogr
        '
        Me.lblDlugGeogr.BackColor = System.Drawing.Color.Transparent
        Me.lblDlugGeogr.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblDlugGeogr.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblDlugGeogr.ForeColor = System.Drawing.Color.White
        Me.lblDlugGeogr.Location = New System.Drawing.Point(3, 79)
        Me.lblDlugGeogr.Name = "lblDlugGeogr"
        Me.lblDlugGeogr.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblDlugGeogr.Size = New System.Drawing.Size(224, 20)
        Me.lblDlugGeogr.TabIndex = 122
        Me.lblDlugGeogr.Text = "długość geograficzna (E/W) "
        '
        'txtSzerStopien
        '
        Me.txtSzerStopien.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtSzerStopien.Font = New System.Drawing.Font("Arial", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.txtSzerStopien.Location = New System.Drawing.Point(430, 100)
        Me.txtSzerStopien.Maximum = New Decimal(New Integer() {89, 0, 0, 0})
        Me.txtSzerStopien.Name = "txtSzerStopien"
        Me.txtSzerStopien.Size = New System.Drawing.Size(60, 32)
        Me.txtSzerStopien.TabIndex = 11
        Me.txtSzerStopien.Tag = ""
        Me.txtSzerStopien.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtDlugMinuty
        '
        Me.txtDlugMinuty.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtDlugMinuty.Font = New System.Drawing.Font("Arial", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.txtDlugMinuty.Location = New System.Drawing.Point(506, 67)
        Me.txtDlugMinuty.Maximum = New Decimal(New Integer() {59, 0, 0, 0})
        Me.txtDlugMinuty.Name = "txtDlugMinuty"
        Me.txtDlugMinuty.Size = New System.Drawing.Size(60, 32)
        Me.txtDlugMinuty.TabIndex = 9
        Me.txtDlugMinuty.Tag = ""
        Me.txtDlugMinuty.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'fraMiasto
        '
        Me.fraMiasto.BackColor = System.Drawing.SystemColors.Control
        Me.fraMiasto.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.fraMiasto.Controls.Add(Me.optZagraniczne)
        Me.fraMiasto.Controls.Add(Me.optPolskie)
        Me.fraMiasto.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraMiasto.Location = New System.Drawing.Point(634, 171)
        Me.fraMiasto.Name = "fraMiasto"
        Me.fraMiasto.Padding = New System.Windows.Forms.Padding(0)
        Me.fraMiasto.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraMiasto.Size = New System.Drawing.Size(181, 61)
        Me.fraMiasto.TabIndex = 116
        Me.fraMiasto.TabStop = False
        '
        'optZagraniczne
        '
        Me.optZagraniczne.Appearance = System.Windows.Forms.Appearance.Button
        Me.optZagraniczne.BackColor = System.Drawing.SystemColors.Control
        Me.optZagraniczne.Cursor = System.Windows.Forms.Cursors.Default
        Me.optZagraniczne.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.optZagraniczne.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optZagraniczne.Location = New System.Drawing.Point(0, 30)
        Me.optZagraniczne.Name = "optZagraniczne"
        Me.optZagraniczne.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optZagraniczne.Size = New System.Drawing.Size(181, 31)
        Me.optZagraniczne.TabIndex = 47
        Me.optZagraniczne.Text = "Miasto Zagraniczne"
        Me.optZagraniczne.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.optZagraniczne.UseVisualStyleBackColor = False
        '
        'optPolskie
        '
        Me.optPolskie.Appearance = System.Windows.Forms.Appearance.Button
        Me.optPolskie.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.optPolskie.Checked = True
        Me.optPolskie.Cursor = System.Windows.Forms.Cursors.Default
        Me.optPolskie.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.optPolskie.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optPolskie.Location = New System.Drawing.Point(0, 0)
        Me.optPolskie.Name = "optPolskie"
        Me.optPolskie.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optPolskie.Size = New System.Drawing.Size(181, 31)
        Me.optPolskie.TabIndex = 46
        Me.optPolskie.TabStop = True
        Me.optPolskie.Text = "Miasto Polskie"
        Me.optPolskie.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.optPolskie.UseVisualStyleBackColor = False
        '
        'lblPanstwo
        '
        Me.lblPanstwo.BackColor = System.Drawing.Color.Transparent
        Me.lblPanstwo.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblPanstwo.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblPanstwo.ForeColor = System.Drawing.Color.White
        Me.lblPanstwo.Location = New System.Drawing.Point(3, 41)
        Me.lblPanstwo.Name = "lblPanstwo"
        Me.lblPanstwo.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblPanstwo.Size = New System.Drawing.Size(72, 17)
        Me.lblPanstwo.TabIndex = 121
        Me.lblPanstwo.Text = "państwo"
        '
        'txtPanstwo
        '
        Me.txtPanstwo.AcceptsReturn = True
        Me.txtPanstwo.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtPanstwo.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtPanstwo.Font = New System.Drawing.Font("Arial", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.txtPanstwo.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtPanstwo.Location = New System.Drawing.Point(208, 34)
        Me.txtPanstwo.MaxLength = 25
        Me.txtPanstwo.Name = "txtPanstwo"
        Me.txtPanstwo.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtPanstwo.Size = New System.Drawing.Size(412, 32)
        Me.txtPanstwo.TabIndex = 7
        Me.txtPanstwo.TabStop = False
        Me.txtPanstwo.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtSzerMinuty
        '
        Me.txtSzerMinuty.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtSzerMinuty.Font = New System.Drawing.Font("Arial", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.txtSzerMinuty.Location = New System.Drawing.Point(506, 100)
        Me.txtSzerMinuty.Maximum = New Decimal(New Integer() {59, 0, 0, 0})
        Me.txtSzerMinuty.Name = "txtSzerMinuty"
        Me.txtSzerMinuty.Size = New System.Drawing.Size(60, 32)
        Me.txtSzerMinuty.TabIndex = 12
        Me.txtSzerMinuty.Tag = ""
        Me.txtSzerMinuty.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblMiasto
        '
        Me.lblMiasto.BackColor = System.Drawing.Color.Transparent
        Me.lblMiasto.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblMiasto.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblMiasto.ForeColor = System.Drawing.Color.White
        Me.lblMiasto.Location = New System.Drawing.Point(3, 11)
        Me.lblMiasto.Name = "lblMiasto"
        Me.lblMiasto.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblMiasto.Size = New System.Drawing.Size(104, 18)
        Me.lblMiasto.TabIndex = 120
        Me.lblMiasto.Text = "miejscowość"
        '
        'txtNS
        '
        Me.txtNS.AcceptsReturn = True
        Me.txtNS.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtNS.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtNS.Font = New System.Drawing.Font("Arial", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.txtNS.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtNS.Location = New System.Drawing.Point(582, 100)
        Me.txtNS.MaxLength = 1
        Me.txtNS.Multiline = True
        Me.txtNS.Name = "txtNS"
        Me.txtNS.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtNS.Size = New System.Drawing.Size(38, 32)
        Me.txtNS.TabIndex = 13
        Me.txtNS.TabStop = False
        Me.txtNS.Text = "N"
        Me.txtNS.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtMiasto
        '
        Me.txtMiasto.AcceptsReturn = True
        Me.txtMiasto.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtMiasto.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtMiasto.Font = New System.Drawing.Font("Arial", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.txtMiasto.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtMiasto.Location = New System.Drawing.Point(208, 1)
        Me.txtMiasto.MaxLength = 25
        Me.txtMiasto.Name = "txtMiasto"
        Me.txtMiasto.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtMiasto.Size = New System.Drawing.Size(412, 32)
        Me.txtMiasto.TabIndex = 6
        Me.txtMiasto.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'cmdKomputer
        '
        Me.cmdKomputer.BackColor = System.Drawing.SystemColors.Control
        Me.cmdKomputer.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdKomputer.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdKomputer.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.cmdKomputer.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.cmdKomputer.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdKomputer.Location = New System.Drawing.Point(634, 3)
        Me.cmdKomputer.Name = "cmdKomputer"
        Me.cmdKomputer.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdKomputer.Size = New System.Drawing.Size(181, 31)
        Me.cmdKomputer.TabIndex = 161
        Me.cmdKomputer.Text = "Obecna lokalizacja"
        Me.cmdKomputer.UseVisualStyleBackColor = False
        '
        'txtCzasStrefowy
        '
        Me.txtCzasStrefowy.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtCzasStrefowy.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txtCzasStrefowy.Cursor = System.Windows.Forms.Cursors.Default
        Me.txtCzasStrefowy.Font = New System.Drawing.Font("Arial", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.txtCzasStrefowy.ForeColor = System.Drawing.SystemColors.ControlText
        Me.txtCzasStrefowy.Location = New System.Drawing.Point(285, 133)
        Me.txtCzasStrefowy.Name = "txtCzasStrefowy"
        Me.txtCzasStrefowy.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtCzasStrefowy.Size = New System.Drawing.Size(334, 32)
        Me.txtCzasStrefowy.TabIndex = 164
        Me.txtCzasStrefowy.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'txtStrefa
        '
        Me.txtStrefa.AcceptsReturn = True
        Me.txtStrefa.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtStrefa.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtStrefa.Font = New System.Drawing.Font("Arial", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.txtStrefa.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtStrefa.Location = New System.Drawing.Point(208, 133)
        Me.txtStrefa.MaxLength = 6
        Me.txtStrefa.Name = "txtStrefa"
        Me.txtStrefa.ReadOnly = True
        Me.txtStrefa.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtStrefa.Size = New System.Drawing.Size(75, 32)
        Me.txtStrefa.TabIndex = 165
        Me.txtStrefa.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblStrefa
        '
        Me.lblStrefa.BackColor = System.Drawing.Color.Transparent
        Me.lblStrefa.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblStrefa.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblStrefa.ForeColor = System.Drawing.Color.White
        Me.lblStrefa.Location = New System.Drawing.Point(3, 142)
        Me.lblStrefa.Name = "lblStrefa"
        Me.lblStrefa.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblStrefa.Size = New System.Drawing.Size(118, 16)
        Me.lblStrefa.TabIndex = 166
        Me.lblStrefa.Text = "strefa czasowa (ss.ss)"
        '
        'panMiasta
        '
        Me.panMiasta.BackColor = System.Drawing.Color.Transparent
        Me.panMiasta.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.panMiasta.Controls.Add(Me.lstStrefy)
        Me.panMiasta.Controls.Add(Me.lblSepSzerMinuty)
        Me.panMiasta.Controls.Add(Me.lblSepSzerStopien)
        Me.panMiasta.Controls.Add(Me.lblSepDlugMinuty)
        Me.panMiasta.Controls.Add(Me.lblSepDlugStopien)
        Me.panMiasta.Controls.Add(Me.lblStrefa)
        Me.panMiasta.Controls.Add(Me.txtStrefa)
        Me.panMiasta.Controls.Add(Me.txtCzasStrefowy)
        Me.panMiasta.Controls.Add(Me.cmdKomputer)
        Me.panMiasta.Controls.Add(Me.txtMiasto)
        Me.panMiasta.Controls.Add(Me.txtNS)
        Me.panMiasta.Controls.Add(Me.lblMiasto)
        Me.panMiasta.Controls.Add(Me.txtSzerMinuty)
        Me.panMiasta.Controls.Add(Me.txtPanstwo)
        Me.panMiasta.Controls.Add(Me.lblPanstwo)
        Me.panMiasta.Controls.Add(Me.fraMiasto)
        Me.panMiasta.Controls.Add(Me.txtDlugMinuty)
        Me.panMiasta.Controls.Add(Me.txtSzerStopien)
        Me.panMiasta.Controls.Add(Me.lblDlugGeogr)
        Me.panMiasta.Controls.Add(Me.lblSzerGeogr)
        Me.panMiasta.Controls.Add(Me.cmdMiasto)
        Me.panMiasta.Controls.Add(Me.txtDlugStopien)
        Me.panMiasta.Controls.Add(Me.txtWE)
        Me.panMiasta.Controls.Add(Me.cboTowns)
        Me.panMiasta.Controls.Add(Me.cboMiasta)
        Me.panMiasta.Controls.Add(Me.cboTown)
        Me.panMiasta.Location = New System.Drawing.Point(92, 160)
        Me.panMiasta.Name = "panMiasta"
        Me.panMiasta.Size = New System.Drawing.Size(814, 242)
        Me.panMiasta.TabIndex = 161
        '
        'lblSepSzerMinuty
        '
        Me.lblSepSzerMinuty.AcceptsReturn = True
        Me.lblSepSzerMinuty.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblSepSzerMinuty.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.lblSepSzerMinuty.Font = New System.Drawing.Font("Arial", 15.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblSepSzerMinuty.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblSepSzerMinuty.Location = New System.Drawing.Point(566, 100)
        Me.lblSepSzerMinuty.MaxLength = 1
        Me.lblSepSzerMinuty.Name = "lblSepSzerMinuty"
        Me.lblSepSzerMinuty.ReadOnly = True
        Me.lblSepSzerMinuty.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblSepSzerMinuty.Size = New System.Drawing.Size(16, 32)
        Me.lblSepSzerMinuty.TabIndex = 170
        Me.lblSepSzerMinuty.TabStop = False
        Me.lblSepSzerMinuty.Text = "'"
        '
        'lblSepSzerStopien
        '
        Me.lblSepSzerStopien.AcceptsReturn = True
        Me.lblSepSzerStopien.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblSepSzerStopien.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.lblSepSzerStopien.Font = New System.Drawing.Font("Arial Narrow", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblSepSzerStopien.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblSepSzerStopien.Location = New System.Drawing.Point(490, 100)
        Me.lblSepSzerStopien.MaxLength = 1
        Me.lblSepSzerStopien.Name = "lblSepSzerStopien"
        Me.lblSepSzerStopien.ReadOnly = True
        Me.lblSepSzerStopien.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblSepSzerStopien.Size = New System.Drawing.Size(16, 32)
        Me.lblSepSzerStopien.TabIndex = 169
        Me.lblSepSzerStopien.TabStop = False
        Me.lblSepSzerStopien.Text = "°"
        Me.lblSepSzerStopien.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblSepDlugMinuty
        '
        Me.lblSepDlugMinuty.AcceptsReturn = True
        Me.lblSepDlugMinuty.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblSepDlugMinuty.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.lblSepDlugMinuty.Font = New System.Drawing.Font("Arial", 15.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblSepDlugMinuty.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblSepDlugMinuty.Location = New System.Drawing.Point(566, 67)
        Me.lblSepDlugMinuty.MaxLength = 1
        Me.lblSepDlugMinuty.Name = "lblSepDlugMinuty"
        Me.lblSepDlugMinuty.ReadOnly = True
        Me.lblSepDlugMinuty.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblSepDlugMinuty.Size = New System.Drawing.Size(16, 32)
        Me.lblSepDlugMinuty.TabIndex = 168
        Me.lblSepDlugMinuty.TabStop = False
        Me.lblSepDlugMinuty.Text = "'"
        '
        'lblSepDlugStopien
        '
        Me.lblSepDlugStopien.AcceptsReturn = True
        Me.lblSepDlugStopien.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblSepDlugStopien.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.lblSepDlugStopien.Font = New System.Drawing.Font("Arial Narrow", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblSepDlugStopien.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblSepDlugStopien.Location = New System.Drawing.Point(490, 67)
        Me.lblSepDlugStopien.MaxLength = 1
        Me.lblSepDlugStopien.Name = "lblSepDlugStopien"
        Me.lblSepDlugStopien.ReadOnly = True
        Me.lblSepDlugStopien.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblSepDlugStopien.Size = New System.Drawing.Size(16, 32)
        Me.lblSepDlugStopien.TabIndex = 167
        Me.lblSepDlugStopien.TabStop = False
        Me.lblSepDlugStopien.Text = "°"
        Me.lblSepDlugStopien.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'frmMiasta
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.BackgroundImage = Global.WindowsApplication.My.Resources.Resources.niebo2
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ClientSize = New System.Drawing.Size(990, 667)
        Me.ControlBox = False
        Me.Controls.Add(Me.cmdExit)
        Me.Controls.Add(Me.cmdOK)
        Me.Controls.Add(Me.panMiasta)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmMiasta"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "MIASTA"
        CType(Me.txtDlugStopien, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtSzerStopien, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtDlugMinuty, System.ComponentModel.ISupportInitialize).EndInit()
        Me.fraMiasto.ResumeLayout(False)
        CType(Me.txtSzerMinuty, System.ComponentModel.ISupportInitialize).EndInit()
        Me.panMiasta.ResumeLayout(False)
        Me.panMiasta.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Public WithEvents cmdOK As System.Windows.Forms.Button
    Public WithEvents cmdExit As System.Windows.Forms.Button
    Friend WithEvents lstStrefy As System.Windows.Forms.ListBox
    Public WithEvents cboTown As System.Windows.Forms.ComboBox
    Public WithEvents cboMiasta As System.Windows.Forms.ComboBox
    Public WithEvents cboTowns As System.Windows.Forms.ComboBox
    Public WithEvents txtWE As System.Windows.Forms.TextBox
    Friend WithEvents txtDlugStopien As System.Windows.Forms.NumericUpDown
    Public WithEvents cmdMiasto As System.Windows.Forms.Button
    Public WithEvents lblSzerGeogr As System.Windows.Forms.Label
    Public WithEvents lblDlugGeogr As System.Windows.Forms.Label
    Friend WithEvents txtSzerStopien As System.Windows.Forms.NumericUpDown
    Friend WithEvents txtDlugMinuty As System.Windows.Forms.NumericUpDown
    Public WithEvents fraMiasto As System.Windows.Forms.GroupBox
    Public WithEvents optZagraniczne As System.Windows.Forms.RadioButton
    Public WithEvents optPolskie As System.Windows.Forms.RadioButton
    Public WithEvents lblPanstwo As System.Windows.Forms.Label
    Public WithEvents txtPanstwo As System.Windows.Forms.TextBox
    Friend WithEvents txtSzerMinuty As System.Windows.Forms.NumericUpDown
    Public WithEvents lblMiasto As System.Windows.Forms.Label
    Public WithEvents txtNS As System.Windows.Forms.TextBox
    Public WithEvents txtMiasto As System.Windows.Forms.TextBox
    Public WithEvents cmdKomputer As System.Windows.Forms.Button
    Public WithEvents txtCzasStrefowy As System.Windows.Forms.Label
    Public WithEvents txtStrefa As System.Windows.Forms.TextBox
    Public WithEvents lblStrefa As System.Windows.Forms.Label
    Friend WithEvents panMiasta As System.Windows.Forms.Panel
    Public WithEvents lblSepDlugStopien As System.Windows.Forms.TextBox
    Public WithEvents lblSepDlugMinuty As System.Windows.Forms.TextBox
    Public WithEvents lblSepSzerMinuty As System.Windows.Forms.TextBox
    Public WithEvents lblSepSzerStopien As System.Windows.Forms.TextBox
End Class
