<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmAspektyK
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
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle12 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle13 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle14 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle15 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle16 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle17 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle18 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle19 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle20 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle21 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle22 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle23 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle24 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle25 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle26 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle27 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmAspektyK))
        Dim DataGridViewCellStyle28 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle29 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle30 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle31 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle32 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle33 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle34 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.dgvTabela = New System.Windows.Forms.DataGridView()
        Me.lblCopy = New System.Windows.Forms.Label()
        Me.lblAspekt1 = New System.Windows.Forms.Label()
        Me.lblData = New System.Windows.Forms.Label()
        Me.lblAspekt = New System.Windows.Forms.Label()
        Me.lblOsoba = New System.Windows.Forms.Label()
        Me.lblPlanety = New System.Windows.Forms.Label()
        Me.picLogo = New System.Windows.Forms.PictureBox()
        Me.lblAyanamsa = New System.Windows.Forms.Label()
        Me.colData = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colAspekt1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colAspekt2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colAspekt3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colAspekt4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colAspekt5 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colAspekt6 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colAspekt7 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colAspekt8 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colAspekt9 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colASpekt10 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colASpekt11 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colAspekt12 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colASpekt13 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colAspekt14 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colAspekt15 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colSep = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colAspekt16 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colASpekt17 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colASpekt18 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colASpekt19 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colASpekt20 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colASpekt21 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colASpekt22 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colASpekt23 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colASpekt24 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colASpekt25 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colASpekt26 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colASpekt27 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        CType(Me.dgvTabela, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picLogo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'dgvTabela
        '
        Me.dgvTabela.AllowUserToAddRows = False
        Me.dgvTabela.AllowUserToDeleteRows = False
        Me.dgvTabela.AllowUserToOrderColumns = True
        Me.dgvTabela.AllowUserToResizeRows = False
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.dgvTabela.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.dgvTabela.BackgroundColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvTabela.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle2
        Me.dgvTabela.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvTabela.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colData, Me.colAspekt1, Me.colAspekt2, Me.colAspekt3, Me.colAspekt4, Me.colAspekt5, Me.colAspekt6, Me.colAspekt7, Me.colAspekt8, Me.colAspekt9, Me.colASpekt10, Me.colASpekt11, Me.colAspekt12, Me.colASpekt13, Me.colAspekt14, Me.colAspekt15, Me.colSep, Me.colAspekt16, Me.colASpekt17, Me.colASpekt18, Me.colASpekt19, Me.colASpekt20, Me.colASpekt21, Me.colASpekt22, Me.colASpekt23, Me.colASpekt24, Me.colASpekt25, Me.colASpekt26, Me.colASpekt27})
        DataGridViewCellStyle29.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle29.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle29.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        DataGridViewCellStyle29.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle29.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle29.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle29.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvTabela.DefaultCellStyle = DataGridViewCellStyle29
        Me.dgvTabela.Location = New System.Drawing.Point(12, 60)
        Me.dgvTabela.Name = "dgvTabela"
        Me.dgvTabela.ReadOnly = True
        DataGridViewCellStyle30.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle30.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle30.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle30.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle30.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle30.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvTabela.RowHeadersDefaultCellStyle = DataGridViewCellStyle30
        Me.dgvTabela.RowHeadersVisible = False
        Me.dgvTabela.RowHeadersWidth = 4
        DataGridViewCellStyle31.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.dgvTabela.RowsDefaultCellStyle = DataGridViewCellStyle31
        Me.dgvTabela.RowTemplate.ReadOnly = True
        Me.dgvTabela.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.dgvTabela.Size = New System.Drawing.Size(966, 562)
        Me.dgvTabela.TabIndex = 3
        Me.dgvTabela.TabStop = False
        '
        'lblCopy
        '
        Me.lblCopy.AutoSize = True
        Me.lblCopy.BackColor = System.Drawing.Color.Transparent
        Me.lblCopy.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblCopy.ForeColor = System.Drawing.Color.White
        Me.lblCopy.Location = New System.Drawing.Point(21, 622)
        Me.lblCopy.Name = "lblCopy"
        Me.lblCopy.Size = New System.Drawing.Size(450, 15)
        Me.lblCopy.TabIndex = 13
        Me.lblCopy.Text = "Copyright © 1989-2022 Pelriza Obbelio  && Jan Zallevan, www.horoskopy.example"
        '
        'lblAspekt1
        '
        Me.lblAspekt1.AutoSize = True
        Me.lblAspekt1.BackColor = System.Drawing.Color.Transparent
        Me.lblAspekt1.Font = New System.Drawing.Font("Arial", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblAspekt1.ForeColor = System.Drawing.Color.White
        Me.lblAspekt1.Location = New System.Drawing.Point(458, 9)
        Me.lblAspekt1.Name = "lblAspekt1"
        Me.lblAspekt1.Size = New System.Drawing.Size(0, 24)
        Me.lblAspekt1.TabIndex = 18
        '
        'lblData
        '
        Me.lblData.AutoSize = True
        Me.lblData.BackColor = System.Drawing.Color.Transparent
        Me.lblData.Font = New System.Drawing.Font("Arial", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblData.ForeColor = System.Drawing.Color.White
        Me.lblData.Location = New System.Drawing.Point(670, 9)
        Me.lblData.Name = "lblData"
        Me.lblData.Size = New System.Drawing.Size(0, 24)
        Me.lblData.TabIndex = 17
        '
        'lblAspekt
        '
        Me.lblAspekt.AutoSize = True
        Me.lblAspekt.BackColor = System.Drawing.Color.Transparent
        Me.lblAspekt.Font = New System.Drawing.Font("Arial", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblAspekt.ForeColor = System.Drawing.Color.White
        Me.lblAspekt.Location = New System.Drawing.Point(53, 9)
        Me.lblAspekt.Name = "lblAspekt"
        Me.lblAspekt.Size = New System.Drawing.Size(117, 24)
        Me.lblAspekt.TabIndex = 16
        Me.lblAspekt.Text = "TRANZYTY"
        '
        'lblOsoba
        '
        Me.lblOsoba.AutoSize = True
        Me.lblOsoba.BackColor = System.Drawing.Color.Transparent
        Me.lblOsoba.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblOsoba.ForeColor = System.Drawing.Color.White
        Me.lblOsoba.Location = New System.Drawing.Point(14, 35)
        Me.lblOsoba.Name = "lblOsoba"
        Me.lblOsoba.Size = New System.Drawing.Size(0, 22)
        Me.lblOsoba.TabIndex = 19
        '
        'lblPlanety
        '
        Me.lblPlanety.AutoSize = True
        Me.lblPlanety.BackColor = System.Drawing.Color.Transparent
        Me.lblPlanety.Font = New System.Drawing.Font("Astrolog4", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPlanety.ForeColor = System.Drawing.Color.White
        Me.lblPlanety.Location = New System.Drawing.Point(322, 9)
        Me.lblPlanety.Name = "lblPlanety"
        Me.lblPlanety.Size = New System.Drawing.Size(0, 23)
        Me.lblPlanety.TabIndex = 20
        '
        'picLogo
        '
        Me.picLogo.BackColor = System.Drawing.Color.Transparent
        Me.picLogo.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.picLogo.Image = CType(resources.GetObject("picLogo.Image"), System.Drawing.Image)
        Me.picLogo.Location = New System.Drawing.Point(14, 6)
        Me.picLogo.Name = "picLogo"
        Me.picLogo.Size = New System.Drawing.Size(30, 30)
        Me.picLogo.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.picLogo.TabIndex = 21
        Me.picLogo.TabStop = False
        '
        'lblAyanamsa
        '
        Me.lblAyanamsa.AutoSize = True
        Me.lblAyanamsa.BackColor = System.Drawing.Color.Transparent
        Me.lblAyanamsa.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblAyanamsa.ForeColor = System.Drawing.Color.White
        Me.lblAyanamsa.Location = New System.Drawing.Point(776, 35)
        Me.lblAyanamsa.Name = "lblAyanamsa"
        Me.lblAyanamsa.Size = New System.Drawing.Size(77, 17)
        Me.lblAyanamsa.TabIndex = 207
        Me.lblAyanamsa.Text = "Ayanamsa"
        Me.lblAyanamsa.Visible = False
        '
        'colData
        '
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.colData.DefaultCellStyle = DataGridViewCellStyle3
        Me.colData.HeaderText = " data"
        Me.colData.Name = "colData"
        Me.colData.ReadOnly = True
        Me.colData.Width = 53
        '
        'colAspekt1
        '
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle4.Font = New System.Drawing.Font("Astrolog4", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.colAspekt1.DefaultCellStyle = DataGridViewCellStyle4
        Me.colAspekt1.HeaderText = "A"
        Me.colAspekt1.Name = "colAspekt1"
        Me.colAspekt1.ReadOnly = True
        Me.colAspekt1.Width = 33
        '
        'colAspekt2
        '
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle5.Font = New System.Drawing.Font("Astrolog4", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.colAspekt2.DefaultCellStyle = DataGridViewCellStyle5
        Me.colAspekt2.HeaderText = "B"
        Me.colAspekt2.Name = "colAspekt2"
        Me.colAspekt2.ReadOnly = True
        Me.colAspekt2.Width = 33
        '
        'colAspekt3
        '
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle6.Font = New System.Drawing.Font("Astrolog4", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.colAspekt3.DefaultCellStyle = DataGridViewCellStyle6
        Me.colAspekt3.HeaderText = "E"
        Me.colAspekt3.Name = "colAspekt3"
        Me.colAspekt3.ReadOnly = True
        Me.colAspekt3.Width = 33
        '
        'colAspekt4
        '
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle7.Font = New System.Drawing.Font("Astrolog4", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.colAspekt4.DefaultCellStyle = DataGridViewCellStyle7
        Me.colAspekt4.HeaderText = "F"
        Me.colAspekt4.Name = "colAspekt4"
        Me.colAspekt4.ReadOnly = True
        Me.colAspekt4.Width = 33
        '
        'colAspekt5
        '
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle8.Font = New System.Drawing.Font("Astrolog4", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.colAspekt5.DefaultCellStyle = DataGridViewCellStyle8
        Me.colAspekt5.HeaderText = "G"
        Me.colAspekt5.Name = "colAspekt5"
        Me.colAspekt5.ReadOnly = True
        Me.colAspekt5.Width = 33
        '
        'colAspekt6
        '
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle9.Font = New System.Drawing.Font("Astrolog4", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.colAspekt6.DefaultCellStyle = DataGridViewCellStyle9
        Me.colAspekt6.HeaderText = "}"
        Me.colAspekt6.Name = "colAspekt6"
        Me.colAspekt6.ReadOnly = True
        Me.colAspekt6.Width = 33
        '
        'colAspekt7
        '
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle10.Font = New System.Drawing.Font("Astrolog4", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.colAspekt7.DefaultCellStyle = DataGridViewCellStyle10
        Me.colAspekt7.HeaderText = "H"
        Me.colAspekt7.Name = "colAspekt7"
        Me.colAspekt7.ReadOnly = True
        Me.colAspekt7.Width = 33
        '
        'colAspekt8
        '
        DataGridViewCellStyle11.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle11.BackColor = System.Drawing.Color.White
        DataGridViewCellStyle11.Font = New System.Drawing.Font("Astrolog4", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.colAspekt8.DefaultCellStyle = DataGridViewCellStyle11
        Me.colAspekt8.HeaderText = "J"
        Me.colAspekt8.Name = "colAspekt8"
        Me.colAspekt8.ReadOnly = True
        Me.colAspekt8.Width = 33
        '
        'colAspekt9
        '
        DataGridViewCellStyle12.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle12.Font = New System.Drawing.Font("Astrolog4", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.colAspekt9.DefaultCellStyle = DataGridViewCellStyle12
        Me.colAspekt9.HeaderText = "K"
        Me.colAspekt9.Name = "colAspekt9"
        Me.colAspekt9.ReadOnly = True
        Me.colAspekt9.Width = 33
        '
        'colASpekt10
        '
        DataGridViewCellStyle13.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle13.Font = New System.Drawing.Font("Astrolog4", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.colASpekt10.DefaultCellStyle = DataGridViewCellStyle13
        Me.colASpekt10.HeaderText = "L"
        Me.colASpekt10.Name = "colASpekt10"
        Me.colASpekt10.ReadOnly = True
        Me.colASpekt10.Width = 33
        '
        'colASpekt11
        '
        DataGridViewCellStyle14.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle14.Font = New System.Drawing.Font("Astrolog4", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.colASpekt11.DefaultCellStyle = DataGridViewCellStyle14
        Me.colASpekt11.HeaderText = "M"
        Me.colASpekt11.Name = "colASpekt11"
        Me.colASpekt11.ReadOnly = True
        Me.colASpekt11.Width = 33
        '
        'colAspekt12
        '
        DataGridViewCellStyle15.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle15.Font = New System.Drawing.Font("Astrolog4", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.colAspekt12.DefaultCellStyle = DataGridViewCellStyle15
        Me.colAspekt12.HeaderText = "~"
        Me.colAspekt12.Name = "colAspekt12"
        Me.colAspekt12.ReadOnly = True
        Me.colAspekt12.Width = 33
        '
        'colASpekt13
        '
        DataGridViewCellStyle16.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle16.Font = New System.Drawing.Font("Astrolog4", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.colASpekt13.DefaultCellStyle = DataGridViewCellStyle16
        Me.colASpekt13.HeaderText = "="
        Me.colASpekt13.Name = "colASpekt13"
        Me.colASpekt13.ReadOnly = True
        Me.colASpekt13.Width = 33
        '
        'colAspekt14
        '
        DataGridViewCellStyle17.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle17.Font = New System.Drawing.Font("Astrolog4", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.colAspekt14.DefaultCellStyle = DataGridViewCellStyle17
        Me.colAspekt14.HeaderText = "`"
        Me.colAspekt14.Name = "colAspekt14"
        Me.colAspekt14.ReadOnly = True
        Me.colAspekt14.Width = 33
        '
        'colAspekt15
        '
        DataGridViewCellStyle18.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle18.Font = New System.Drawing.Font("Astrolog4", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.colAspekt15.DefaultCellStyle = DataGridViewCellStyle18
        Me.colAspekt15.HeaderText = "{"
        Me.colAspekt15.Name = "colAspekt15"
        Me.colAspekt15.ReadOnly = True
        Me.colAspekt15.Width = 33
        '
        'colSep
        '
        DataGridViewCellStyle19.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle19.Font = New System.Drawing.Font("Arial", 8.25!)
        Me.colSep.DefaultCellStyle = DataGridViewCellStyle19
        Me.colSep.HeaderText = ""
        Me.colSep.MinimumWidth = 2
        Me.colSep.Name = "colSep"
        Me.colSep.ReadOnly = True
        Me.colSep.Width = 2
        '
        'colAspekt16
        '
        DataGridViewCellStyle20.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle20.Font = New System.Drawing.Font("Astrolog4", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.colAspekt16.DefaultCellStyle = DataGridViewCellStyle20
        Me.colAspekt16.HeaderText = "x"
        Me.colAspekt16.Name = "colAspekt16"
        Me.colAspekt16.ReadOnly = True
        Me.colAspekt16.Width = 33
        '
        'colASpekt17
        '
        DataGridViewCellStyle21.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle21.Font = New System.Drawing.Font("Astrolog4", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.colASpekt17.DefaultCellStyle = DataGridViewCellStyle21
        Me.colASpekt17.HeaderText = "2"
        Me.colASpekt17.Name = "colASpekt17"
        Me.colASpekt17.ReadOnly = True
        Me.colASpekt17.Width = 33
        '
        'colASpekt18
        '
        DataGridViewCellStyle22.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle22.Font = New System.Drawing.Font("Astrolog4", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.colASpekt18.DefaultCellStyle = DataGridViewCellStyle22
        Me.colASpekt18.HeaderText = "3"
        Me.colASpekt18.Name = "colASpekt18"
        Me.colASpekt18.ReadOnly = True
        Me.colASpekt18.Width = 33
        '
        'colASpekt19
        '
        DataGridViewCellStyle23.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle23.Font = New System.Drawing.Font("Astrolog4", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.colASpekt19.DefaultCellStyle = DataGridViewCellStyle23
        Me.colASpekt19.HeaderText = "4"
        Me.colASpekt19.Name = "colASpekt19"
        Me.colASpekt19.ReadOnly = True
        Me.colASpekt19.Width = 33
        '
        'colASpekt20
        '
        DataGridViewCellStyle24.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle24.Font = New System.Drawing.Font("Astrolog4", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.colASpekt20.DefaultCellStyle = DataGridViewCellStyle24
        Me.colASpekt20.HeaderText = "5"
        Me.colASpekt20.Name = "colASpekt20"
        Me.colASpekt20.ReadOnly = True
        Me.colASpekt20.Width = 33
        '
        'colASpekt21
        '
        DataGridViewCellStyle25.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle25.Font = New System.Drawing.Font("Astrolog4", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.colASpekt21.DefaultCellStyle = DataGridViewCellStyle25
        Me.colASpekt21.HeaderText = "6"
        Me.colASpekt21.Name = "colASpekt21"
        Me.colASpekt21.ReadOnly = True
        Me.colASpekt21.Width = 33
        '
        'colASpekt22
        '
        DataGridViewCellStyle26.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle26.Font = New System.Drawing.Font("Astrolog4", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.colASpekt22.DefaultCellStyle = DataGridViewCellStyle26
        Me.colASpekt22.HeaderText = "7"
        Me.colASpekt22.Name = "colASpekt22"
        Me.colASpekt22.ReadOnly = True
        Me.colASpekt22.Width = 33
        '
        'colASpekt23
        '
        DataGridViewCellStyle27.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle27.Font = New System.Drawing.Font("Astrolog4", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.colASpekt23.DefaultCellStyle = DataGridViewCellStyle27
        Me.colASpekt23.HeaderText = "8"
        Me.colASpekt23.Name = "colASpekt23"
        Me.colASpekt23.ReadOnly = True
        Me.colASpekt23.Width = 33
        '
        'colASpekt24
        '
        DataGridViewCellStyle28.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle28.Font = New System.Drawing.Font("Astrolog4", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.colASpekt24.DefaultCellStyle = DataGridViewCellStyle28
        Me.colASpekt24.HeaderText = "9"
        Me.colASpekt24.Name = "colASpekt24"
        Me.colASpekt24.ReadOnly = True
        Me.colASpekt24.Width = 33
        '
        'colASpekt25
        '
        DataGridViewCellStyle32.Font = New System.Drawing.Font("Astrolog4", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.colASpekt25.DefaultCellStyle = DataGridViewCellStyle32
        Me.colASpekt25.HeaderText = "\"
        Me.colASpekt25.Name = "colASpekt25"
        Me.colASpekt25.ReadOnly = True
        Me.colASpekt25.Width = 33
        '
        'colASpekt26
        '
        DataGridViewCellStyle33.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle33.Font = New System.Drawing.Font("Astrolog4", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.colASpekt26.DefaultCellStyle = DataGridViewCellStyle33
        Me.colASpekt26.HeaderText = "11"
        Me.colASpekt26.Name = "colASpekt26"
        Me.colASpekt26.ReadOnly = True
        Me.colASpekt26.Width = 33
        '
        'colASpekt27
        '
        DataGridViewCellStyle34.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle34.Font = New System.Drawing.Font("Astrolog4", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.colASpekt27.DefaultCellStyle = DataGridViewCellStyle34
        Me.colASpekt27.HeaderText = "12"
        Me.colASpekt27.Name = "colASpekt27"
        Me.colASpekt27.ReadOnly = True
        Me.colASpekt27.Width = 33
        '
        'FrmAspektyK
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.BackgroundImage = My.Resources.Resources.niebo5
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ClientSize = New System.Drawing.Size(990, 640)
        Me.ControlBox = False
        Me.Controls.Add(Me.lblAyanamsa)
        Me.Controls.Add(Me.picLogo)
        Me.Controls.Add(Me.lblPlanety)
        Me.Controls.Add(Me.lblOsoba)
        Me.Controls.Add(Me.lblAspekt1)
        Me.Controls.Add(Me.lblData)
        Me.Controls.Add(Me.lblAspekt)
        Me.Controls.Add(Me.lblCopy)
        Me.Controls.Add(Me.dgvTabela)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "FrmAspektyK"
        CType(Me.dgvTabela, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picLogo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents dgvTabela As System.Windows.Forms.DataGridView
    Friend WithEvents lblCopy As System.Windows.Forms.Label
    Friend WithEvents lblAspekt1 As System.Windows.Forms.Label
    Friend WithEvents lblAspekt As System.Windows.Forms.Label
    Friend WithEvents lblOsoba As System.Windows.Forms.Label
    Friend WithEvents lblPlanety As System.Windows.Forms.Label
    Friend WithEvents picLogo As System.Windows.Forms.PictureBox
    Friend WithEvents lblData As System.Windows.Forms.Label
    Friend WithEvents lblAyanamsa As System.Windows.Forms.Label
    Friend WithEvents colData As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colAspekt1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colAspekt2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colAspekt3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colAspekt4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colAspekt5 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colAspekt6 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colAspekt7 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colAspekt8 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colAspekt9 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colASpekt10 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colASpekt11 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colAspekt12 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colASpekt13 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colAspekt14 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colAspekt15 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colSep As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colAspekt16 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colASpekt17 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colASpekt18 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colASpekt19 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colASpekt20 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colASpekt21 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colASpekt22 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colASpekt23 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colASpekt24 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colASpekt25 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colASpekt26 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colASpekt27 As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
