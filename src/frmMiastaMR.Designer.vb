<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMiastaMR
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMiastaMR))
        Me.cmdOK = New System.Windows.Forms.Button()
        Me.cmdExit = New System.Windows.Forms.Button()
        Me.panData = New System.Windows.Forms.Panel()
        Me.chkGMT = New System.Windows.Forms.CheckBox()
        Me.lblDataGreg = New System.Windows.Forms.Label()
        Me.chkKalendarz = New System.Windows.Forms.CheckBox()
        Me.lblData = New System.Windows.Forms.Label()
        Me.Data = New System.Windows.Forms.DateTimePicker()
        Me.cboTown = New System.Windows.Forms.ComboBox()
        Me.cboMiasta = New System.Windows.Forms.ComboBox()
        Me.cboTowns = New System.Windows.Forms.ComboBox()
        Me.txtWE = New System.Windows.Forms.TextBox()
        Me.txtDlugStopien = New System.Windows.Forms.NumericUpDown()
        Me.cmdNoweMiasto = New System.Windows.Forms.Button()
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
        Me.cmdCzasZegarowy = New System.Windows.Forms.Button()
        Me.panMiasta = New System.Windows.Forms.Panel()
        Me.lblSepSzerMinuty = New System.Windows.Forms.TextBox()
        Me.lblSepSzerStopien = New System.Windows.Forms.TextBox()
        Me.lblSepDlugMinuty = New System.Windows.Forms.TextBox()
        Me.lblSepDlugStopien = New System.Windows.Forms.TextBox()
        Me.lblEfemerydalny = New System.Windows.Forms.Label()
        Me.Kalendarz = New System.Windows.Forms.MonthCalendar()
        Me.panData.SuspendLayout()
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
        Me.cmdOK.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.cmdOK.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.cmdOK.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdOK.Location = New System.Drawing.Point(822, 613)
        Me.cmdOK.Name = "cmdOK"
        Me.cmdOK.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdOK.Size = New System.Drawing.Size(81, 31)
        Me.cmdOK.TabIndex = 7
        Me.cmdOK.Text = "OK"
        Me.cmdOK.UseVisualStyleBackColor = False
        '
        'cmdExit
        '
        Me.cmdExit.BackColor = System.Drawing.SystemColors.Control
        Me.cmdExit.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdExit.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdExit.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.cmdExit.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.cmdExit.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdExit.Location = New System.Drawing.Point(94, 613)
        Me.cmdExit.Name = "cmdExit"
        Me.cmdExit.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdExit.Size = New System.Drawing.Size(81, 31)
        Me.cmdExit.TabIndex = 118
        Me.cmdExit.Text = "Anuluj"
        Me.cmdExit.UseVisualStyleBackColor = False
        '
        'panData
        '
        Me.panData.BackColor = System.Drawing.Color.Transparent
        Me.panData.Controls.Add(Me.chkGMT)
        Me.panData.Controls.Add(Me.lblDataGreg)
        Me.panData.Controls.Add(Me.chkKalendarz)
        Me.panData.Controls.Add(Me.lblData)
        Me.panData.Controls.Add(Me.Data)
        Me.panData.Location = New System.Drawing.Point(88, 60)
        Me.panData.Name = "panData"
        Me.panData.Size = New System.Drawing.Size(815, 265)
        Me.panData.TabIndex = 161
        '
        'chkGMT
        '
        Me.chkGMT.BackColor = System.Drawing.Color.Transparent
        Me.chkGMT.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.chkGMT.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkGMT.FlatAppearance.BorderColor = System.Drawing.Color.White
        Me.chkGMT.FlatAppearance.BorderSize = 10
        Me.chkGMT.FlatAppearance.CheckedBackColor = System.Drawing.SystemColors.Control
        Me.chkGMT.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.chkGMT.ForeColor = System.Drawing.Color.White
        Me.chkGMT.Location = New System.Drawing.Point(629, 46)
        Me.chkGMT.Name = "chkGMT"
        Me.chkGMT.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkGMT.Size = New System.Drawing.Size(99, 25)
        Me.chkGMT.TabIndex = 160
        Me.chkGMT.TabStop = False
        Me.chkGMT.Text = "czas GMT"
        Me.chkGMT.UseVisualStyleBackColor = False
        '
        'lblDataGreg
        '
        Me.lblDataGreg.BackColor = System.Drawing.Color.Transparent
        Me.lblDataGreg.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblDataGreg.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblDataGreg.ForeColor = System.Drawing.Color.White
        Me.lblDataGreg.Location = New System.Drawing.Point(3, 46)
        Me.lblDataGreg.Name = "lblDataGreg"
        Me.lblDataGreg.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblDataGreg.Size = New System.Drawing.Size(142, 18)
        Me.lblDataGreg.TabIndex = 167
        Me.lblDataGreg.Text = "data gregoriańska"
        '
        'chkKalendarz
        '
        Me.chkKalendarz.AutoSize = True
        Me.chkKalendarz.BackColor = System.Drawing.Color.Transparent
        Me.chkKalendarz.Checked = True
        Me.chkKalendarz.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkKalendarz.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.chkKalendarz.ForeColor = System.Drawing.Color.White
        Me.chkKalendarz.Location = New System.Drawing.Point(629, 25)
        Me.chkKalendarz.Name = "chkKalendarz"
        Me.chkKalendarz.Size = New System.Drawing.Size(183, 22)
        Me.chkKalendarz.TabIndex = 162
        Me.chkKalendarz.Text = "kalendarz 1753 - 9998"
        Me.chkKalendarz.UseVisualStyleBackColor = False
        '
        'lblData
        '
        Me.lblData.BackColor = System.Drawing.Color.Transparent
        Me.lblData.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblData.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblData.ForeColor = System.Drawing.Color.White
        Me.lblData.Location = New System.Drawing.Point(200, 46)
        Me.lblData.Name = "lblData"
        Me.lblData.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblData.Size = New System.Drawing.Size(107, 18)
        Me.lblData.TabIndex = 161
        Me.lblData.Text = "miesiąc i rok"
        '
        'Data
        '
        Me.Data.CalendarFont = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Data.CustomFormat = "MMMM   yyyy"
        Me.Data.Font = New System.Drawing.Font("Arial", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Data.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.Data.Location = New System.Drawing.Point(315, 36)
        Me.Data.Name = "Data"
        Me.Data.ShowUpDown = True
        Me.Data.Size = New System.Drawing.Size(227, 32)
        Me.Data.TabIndex = 164
        '
        'cboTown
        '
        Me.cboTown.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.cboTown.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboTown.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.cboTown.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboTown.Location = New System.Drawing.Point(6, 138)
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
        Me.cboMiasta.Location = New System.Drawing.Point(6, 138)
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
        Me.cboTowns.Location = New System.Drawing.Point(6, 170)
        Me.cboTowns.Name = "cboTowns"
        Me.cboTowns.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboTowns.Size = New System.Drawing.Size(614, 30)
        Me.cboTowns.Sorted = True
        Me.cboTowns.TabIndex = 103
        Me.cboTowns.Text = " alfabetyczny spis państw i miast zagranicznych"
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
        Me.txtWE.TabIndex = 4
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
        Me.txtDlugStopien.ReadOnly = True
        Me.txtDlugStopien.Size = New System.Drawing.Size(60, 32)
        Me.txtDlugStopien.TabIndex = 2
        Me.txtDlugStopien.Tag = ""
        Me.txtDlugStopien.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'cmdNoweMiasto
        '
        Me.cmdNoweMiasto.BackColor = System.Drawing.SystemColors.Control
        Me.cmdNoweMiasto.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdNoweMiasto.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdNoweMiasto.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.cmdNoweMiasto.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.cmdNoweMiasto.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdNoweMiasto.Location = New System.Drawing.Point(634, 34)
        Me.cmdNoweMiasto.Name = "cmdNoweMiasto"
        Me.cmdNoweMiasto.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdNoweMiasto.Size = New System.Drawing.Size(181, 31)
        Me.cmdNoweMiasto.TabIndex = 124
        Me.cmdNoweMiasto.Text = "Nowa Miejscowość"
        Me.cmdNoweMiasto.UseVisualStyleBackColor = False
        '
        'lblSzerGeogr
        '
        Me.lblSzerGeogr.BackColor = System.Drawing.Color.Transparent
        Me.lblSzerGeogr.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblSzerGeogr.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblSzerGeogr.ForeColor = System.Drawing.Color.White
        Me.lblSzerGeogr.Location = New System.Drawing.Point(3, 112)
        Me.lblSzerGeogr.Name = "lblSzerGeogr"
        Me.lblSzerGeogr.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblSzerGeogr.Size = New System.Drawing.Size(209, 20)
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
        Me.lblDlugGeogr.Size = New System.Drawing.Size(209, 20)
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
        Me.txtSzerStopien.ReadOnly = True
        Me.txtSzerStopien.Size = New System.Drawing.Size(60, 32)
        Me.txtSzerStopien.TabIndex = 5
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
        Me.txtDlugMinuty.ReadOnly = True
        Me.txtDlugMinuty.Size = New System.Drawing.Size(60, 32)
        Me.txtDlugMinuty.TabIndex = 3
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
        Me.fraMiasto.Location = New System.Drawing.Point(634, 139)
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
        Me.lblPanstwo.Location = New System.Drawing.Point(3, 48)
        Me.lblPanstwo.Name = "lblPanstwo"
        Me.lblPanstwo.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblPanstwo.Size = New System.Drawing.Size(90, 17)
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
        Me.txtPanstwo.TabIndex = 1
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
        Me.txtSzerMinuty.ReadOnly = True
        Me.txtSzerMinuty.Size = New System.Drawing.Size(60, 32)
        Me.txtSzerMinuty.TabIndex = 6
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
        Me.lblMiasto.Size = New System.Drawing.Size(102, 18)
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
        Me.txtNS.TabIndex = 7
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
        Me.txtMiasto.TabIndex = 0
        Me.txtMiasto.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'cmdCzasZegarowy
        '
        Me.cmdCzasZegarowy.BackColor = System.Drawing.SystemColors.Control
        Me.cmdCzasZegarowy.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdCzasZegarowy.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.cmdCzasZegarowy.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.cmdCzasZegarowy.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdCzasZegarowy.Location = New System.Drawing.Point(634, 3)
        Me.cmdCzasZegarowy.Name = "cmdCzasZegarowy"
        Me.cmdCzasZegarowy.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdCzasZegarowy.Size = New System.Drawing.Size(181, 31)
        Me.cmdCzasZegarowy.TabIndex = 165
        Me.cmdCzasZegarowy.TabStop = False
        Me.cmdCzasZegarowy.Text = "Obecna lokalizacja"
        Me.cmdCzasZegarowy.UseVisualStyleBackColor = False
        '
        'panMiasta
        '
        Me.panMiasta.BackColor = System.Drawing.Color.Transparent
        Me.panMiasta.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.panMiasta.Controls.Add(Me.lblSepSzerMinuty)
        Me.panMiasta.Controls.Add(Me.lblSepSzerStopien)
        Me.panMiasta.Controls.Add(Me.lblSepDlugMinuty)
        Me.panMiasta.Controls.Add(Me.lblSepDlugStopien)
        Me.panMiasta.Controls.Add(Me.cmdCzasZegarowy)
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
        Me.panMiasta.Controls.Add(Me.cmdNoweMiasto)
        Me.panMiasta.Controls.Add(Me.txtDlugStopien)
        Me.panMiasta.Controls.Add(Me.txtWE)
        Me.panMiasta.Controls.Add(Me.cboTowns)
        Me.panMiasta.Controls.Add(Me.cboMiasta)
        Me.panMiasta.Controls.Add(Me.cboTown)
        Me.panMiasta.Location = New System.Drawing.Point(88, 345)
        Me.panMiasta.Name = "panMiasta"
        Me.panMiasta.Size = New System.Drawing.Size(815, 217)
        Me.panMiasta.TabIndex = 160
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
        Me.lblSepSzerMinuty.TabIndex = 169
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
        Me.lblSepSzerStopien.TabIndex = 168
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
        Me.lblSepDlugMinuty.TabIndex = 167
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
        Me.lblSepDlugStopien.TabIndex = 166
        Me.lblSepDlugStopien.TabStop = False
        Me.lblSepDlugStopien.Text = "°"
        Me.lblSepDlugStopien.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblEfemerydalny
        '
        Me.lblEfemerydalny.AutoSize = True
        Me.lblEfemerydalny.BackColor = System.Drawing.Color.Transparent
        Me.lblEfemerydalny.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblEfemerydalny.ForeColor = System.Drawing.Color.White
        Me.lblEfemerydalny.Location = New System.Drawing.Point(223, 617)
        Me.lblEfemerydalny.Name = "lblEfemerydalny"
        Me.lblEfemerydalny.Size = New System.Drawing.Size(549, 22)
        Me.lblEfemerydalny.TabIndex = 180
        Me.lblEfemerydalny.Text = "Uwaga!  w ustawieniach menu wybrany zosłał czas efemerydalny"
        Me.lblEfemerydalny.Visible = False
        '
        'Kalendarz
        '
        Me.Kalendarz.BackColor = System.Drawing.Color.White
        Me.Kalendarz.CalendarDimensions = New System.Drawing.Size(3, 1)
        Me.Kalendarz.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Kalendarz.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Kalendarz.Location = New System.Drawing.Point(88, 142)
        Me.Kalendarz.Name = "Kalendarz"
        Me.Kalendarz.TabIndex = 181
        '
        'frmMiastaMR
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.BackgroundImage = My.Resources.Resources.niebo2
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ClientSize = New System.Drawing.Size(990, 667)
        Me.ControlBox = False
        Me.Controls.Add(Me.lblEfemerydalny)
        Me.Controls.Add(Me.panMiasta)
        Me.Controls.Add(Me.cmdExit)
        Me.Controls.Add(Me.cmdOK)
        Me.Controls.Add(Me.Kalendarz)
        Me.Controls.Add(Me.panData)
        Me.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(77, 130)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmMiastaMR"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.panData.ResumeLayout(False)
        Me.panData.PerformLayout()
        CType(Me.txtDlugStopien, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtSzerStopien, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtDlugMinuty, System.ComponentModel.ISupportInitialize).EndInit()
        Me.fraMiasto.ResumeLayout(False)
        CType(Me.txtSzerMinuty, System.ComponentModel.ISupportInitialize).EndInit()
        Me.panMiasta.ResumeLayout(False)
        Me.panMiasta.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Public WithEvents cmdOK As System.Windows.Forms.Button
    Public WithEvents cmdExit As System.Windows.Forms.Button
    Friend WithEvents panData As System.Windows.Forms.Panel
    Public WithEvents lblData As System.Windows.Forms.Label
    Friend WithEvents Data As System.Windows.Forms.DateTimePicker
    Public WithEvents chkGMT As System.Windows.Forms.CheckBox
    Friend WithEvents chkKalendarz As System.Windows.Forms.CheckBox
    Public WithEvents cboTown As System.Windows.Forms.ComboBox
    Public WithEvents cboMiasta As System.Windows.Forms.ComboBox
    Public WithEvents cboTowns As System.Windows.Forms.ComboBox
    Public WithEvents txtWE As System.Windows.Forms.TextBox
    Friend WithEvents txtDlugStopien As System.Windows.Forms.NumericUpDown
    Public WithEvents cmdNoweMiasto As System.Windows.Forms.Button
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
    Public WithEvents cmdCzasZegarowy As System.Windows.Forms.Button
    Friend WithEvents panMiasta As System.Windows.Forms.Panel
    Public WithEvents lblSepDlugStopien As System.Windows.Forms.TextBox
    Public WithEvents lblSepDlugMinuty As System.Windows.Forms.TextBox
    Public WithEvents lblSepSzerMinuty As System.Windows.Forms.TextBox
    Public WithEvents lblSepSzerStopien As System.Windows.Forms.TextBox
    Public WithEvents lblDataGreg As System.Windows.Forms.Label
    Friend WithEvents lblEfemerydalny As System.Windows.Forms.Label
    Friend WithEvents Kalendarz As System.Windows.Forms.MonthCalendar
End Class
