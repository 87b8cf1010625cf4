<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmZacmienia
    Inherits System.Windows.Forms.Form

    'Formularz przesłania metodę dispose, aby wyczyścić listę składników.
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

    'Wymagane przez Projektanta formularzy systemu Windows
    Private components As System.ComponentModel.IContainer

    'UWAGA: następująca procedura jest wymagana przez Projektanta formularzy systemu Windows
    'Możesz to modyfikować, używając Projektanta formularzy systemu Windows.  
    'Nie należy modyfikować za pomocą edytora kodu.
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmZacmienia))
        Me.dgvTabela = New System.Windows.Forms.DataGridView()
        Me.colId1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colData1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colCzas = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colZac1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colzac2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colZac3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colPozycja = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.lblCopy = New System.Windows.Forms.Label()
        Me.lblFazy1 = New System.Windows.Forms.Label()
        Me.picLogo = New System.Windows.Forms.PictureBox()
        Me.lblFazy2 = New System.Windows.Forms.Label()
        Me.lblAyanamsa = New System.Windows.Forms.Label()
        CType(Me.dgvTabela, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picLogo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'dgvTabela
        '
        Me.dgvTabela.AllowUserToAddRows = False
        Me.dgvTabela.AllowUserToDeleteRows = False
        Me.dgvTabela.AllowUserToOrderColumns = True
        Me.dgvTabela.BackgroundColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvTabela.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.dgvTabela.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvTabela.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colId1, Me.colData1, Me.colCzas, Me.colZac1, Me.colzac2, Me.colZac3, Me.colPozycja})
        Me.dgvTabela.Location = New System.Drawing.Point(12, 39)
        Me.dgvTabela.Name = "dgvTabela"
        Me.dgvTabela.ReadOnly = True
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvTabela.RowHeadersDefaultCellStyle = DataGridViewCellStyle2
        Me.dgvTabela.RowHeadersVisible = False
        Me.dgvTabela.RowHeadersWidth = 4
        Me.dgvTabela.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.dgvTabela.Size = New System.Drawing.Size(966, 580)
        Me.dgvTabela.TabIndex = 1
        '
        'colId1
        '
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.colId1.DefaultCellStyle = DataGridViewCellStyle3
        Me.colId1.HeaderText = "lp"
        Me.colId1.Name = "colId1"
        Me.colId1.ReadOnly = True
        Me.colId1.Width = 40
        '
        'colData1
        '
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle4.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.colData1.DefaultCellStyle = DataGridViewCellStyle4
        Me.colData1.HeaderText = "data zaćmienia"
        Me.colData1.MinimumWidth = 100
        Me.colData1.Name = "colData1"
        Me.colData1.ReadOnly = True
        Me.colData1.Width = 195
        '
        'colCzas
        '
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle5.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.colCzas.DefaultCellStyle = DataGridViewCellStyle5
        Me.colCzas.HeaderText = "maximum"
        Me.colCzas.Name = "colCzas"
        Me.colCzas.ReadOnly = True
        Me.colCzas.Width = 120
        '
        'colZac1
        '
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle6.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.colZac1.DefaultCellStyle = DataGridViewCellStyle6
        Me.colZac1.HeaderText = "półcieniowe"
        Me.colZac1.Name = "colZac1"
        Me.colZac1.ReadOnly = True
        Me.colZac1.Width = 140
        '
        'colzac2
        '
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle7.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.colzac2.DefaultCellStyle = DataGridViewCellStyle7
        Me.colzac2.HeaderText = "częściowe"
        Me.colzac2.Name = "colzac2"
        Me.colzac2.ReadOnly = True
        Me.colzac2.Width = 140
        '
        'colZac3
        '
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle8.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.colZac3.DefaultCellStyle = DataGridViewCellStyle8
        Me.colZac3.HeaderText = "całkowite"
        Me.colZac3.Name = "colZac3"
        Me.colZac3.ReadOnly = True
        Me.colZac3.Width = 140
        '
        'colPozycja
        '
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle9.Font = New System.Drawing.Font("Astrolog4", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.colPozycja.DefaultCellStyle = DataGridViewCellStyle9
        Me.colPozycja.HeaderText = "pozycja zodiakalna"
        Me.colPozycja.Name = "colPozycja"
        Me.colPozycja.ReadOnly = True
        Me.colPozycja.Width = 175
        '
        'lblCopy
        '
        Me.lblCopy.AutoSize = True
        Me.lblCopy.BackColor = System.Drawing.Color.Transparent
        Me.lblCopy.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblCopy.ForeColor = System.Drawing.Color.White
        Me.lblCopy.Location = New System.Drawing.Point(21, 622)
        Me.lblCopy.Name = "lblCopy"
        Me.lblCopy.Size = New System.Drawing.Size(447, 15)
        Me.lblCopy.TabIndex = 8
        Me.lblCopy.Text = "Copyright © 1989-2022 Piotr Kowalski && Adam Nowak, www.program.example"
        '
        'lblFazy1
        '
        Me.lblFazy1.AutoSize = True
        Me.lblFazy1.BackColor = System.Drawing.Color.Transparent
        Me.lblFazy1.Font = New System.Drawing.Font("Arial", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblFazy1.ForeColor = System.Drawing.Color.White
        Me.lblFazy1.Location = New System.Drawing.Point(75, 9)
        Me.lblFazy1.Name = "lblFazy1"
        Me.lblFazy1.Size = New System.Drawing.Size(336, 24)
        Me.lblFazy1.TabIndex = 9
        Me.lblFazy1.Text = "ZAĆMIENIA KSIĘŻYCA W LATACH"
        '
        'picLogo
        '
        Me.picLogo.BackColor = System.Drawing.Color.Transparent
        Me.picLogo.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.picLogo.Image = CType(resources.GetObject("picLogo.Image"), System.Drawing.Image)
        Me.picLogo.Location = New System.Drawing.Point(30, 6)
        Me.picLogo.Name = "picLogo"
        Me.picLogo.Size = New System.Drawing.Size(32, 32)
        Me.picLogo.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.picLogo.TabIndex = 10
        Me.picLogo.TabStop = False
        '
        'lblFazy2
        '
        Me.lblFazy2.AutoSize = True
        Me.lblFazy2.BackColor = System.Drawing.Color.Transparent
        Me.lblFazy2.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblFazy2.ForeColor = System.Drawing.Color.White
        Me.lblFazy2.Location = New System.Drawing.Point(552, 10)
        Me.lblFazy2.Name = "lblFazy2"
        Me.lblFazy2.Size = New System.Drawing.Size(0, 22)
        Me.lblFazy2.TabIndex = 11
        '
        'lblAyanamsa
        '
        Me.lblAyanamsa.AutoSize = True
        Me.lblAyanamsa.BackColor = System.Drawing.Color.Transparent
        Me.lblAyanamsa.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblAyanamsa.ForeColor = System.Drawing.Color.White
        Me.lblAyanamsa.Location = New System.Drawing.Point(659, 14)
        Me.lblAyanamsa.Name = "lblAyanamsa"
        Me.lblAyanamsa.Size = New System.Drawing.Size(0, 17)
        Me.lblAyanamsa.TabIndex = 22
        '
        'frmZacmienia
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.BackgroundImage = My.Resources.niebo5
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ClientSize = New System.Drawing.Size(990, 640)
        Me.ControlBox = False
        Me.Controls.Add(Me.lblAyanamsa)
        Me.Controls.Add(Me.lblFazy2)
        Me.Controls.Add(Me.picLogo)
        Me.Controls.Add(Me.lblFazy1)
        Me.Controls.Add(Me.lblCopy)
        Me.Controls.Add(Me.dgvTabela)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "frmZacmienia"
        CType(Me.dgvTabela, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picLogo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents dgvTabela As System.Windows.Forms.DataGridView
    Friend WithEvents lblCopy As System.Windows.Forms.Label
    Friend WithEvents lblFazy1 As System.Windows.Forms.Label
    Friend WithEvents picLogo As System.Windows.Forms.PictureBox
    Friend WithEvents lblFazy2 As System.Windows.Forms.Label
    Friend WithEvents lblAyanamsa As System.Windows.Forms.Label
    Friend WithEvents colId1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colData1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colCzas As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colZac1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colzac2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colZac3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colPozycja As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
