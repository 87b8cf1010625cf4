<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmKalendarz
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
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmKalendarz))
        Me.lblKalendarz = New System.Windows.Forms.Label
        Me.picLogo = New System.Windows.Forms.PictureBox
        Me.lblCopy = New System.Windows.Forms.Label
        Me.lblData = New System.Windows.Forms.Label
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.lblOsoba = New System.Windows.Forms.Label
        Me.lblAyanamsa = New System.Windows.Forms.Label
        Me.panKalendarz = New System.Windows.Forms.Panel
        CType(Me.picLogo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lblKalendarz
        '
        Me.lblKalendarz.AutoSize = True
        Me.lblKalendarz.BackColor = System.Drawing.Color.Transparent
        Me.lblKalendarz.Font = New System.Drawing.Font("Arial", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblKalendarz.ForeColor = System.Drawing.Color.White
        Me.lblKalendarz.Location = New System.Drawing.Point(52, 6)
        Me.lblKalendarz.Name = "lblKalendarz"
        Me.lblKalendarz.Size = New System.Drawing.Size(139, 24)
        Me.lblKalendarz.TabIndex = 18
        Me.lblKalendarz.Text = "KALENDARZ "
        '
        'picLogo
        '
        Me.picLogo.BackColor = System.Drawing.Color.Transparent
        Me.picLogo.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.picLogo.Image = CType(resources.GetObject("picLogo.Image"), System.Drawing.Image)
        Me.picLogo.Location = New System.Drawing.Point(12, 2)
        Me.picLogo.Name = "picLogo"
        Me.picLogo.Size = New System.Drawing.Size(30, 30)
        Me.picLogo.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.picLogo.TabIndex = 19
        Me.picLogo.TabStop = False
        '
        'lblCopy
        '
        Me.lblCopy.AutoSize = True
        Me.lblCopy.BackColor = System.Drawing.Color.Transparent
        Me.lblCopy.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblCopy.ForeColor = System.Drawing.Color.White
        Me.lblCopy.Location = New System.Drawing.Point(9, 620)
        Me.lblCopy.Name = "lblCopy"
        Me.lblCopy.Size = New System.Drawing.Size(447, 15)
        Me.lblCopy.TabIndex = 20
        Me.lblCopy.Text = "Copyright © 1989-2022 Adam Nowicki && Piotr Zielinski, www.kalendarz-demo.example"
        '
        'lblData
        '
        Me.lblData.AutoSize = True
        Me.lblData.BackColor = System.Drawing.Color.Transparent
        Me.lblData.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblData.ForeColor = System.Drawing.Color.White
        Me.lblData.Location = New System.Drawing.Point(565, 6)
        Me.lblData.Name = "lblData"
        Me.lblData.Size = New System.Drawing.Size(0, 22)
        Me.lblData.TabIndex = 21
        '
        'ImageList1
        '
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList1.Images.SetKeyName(0, "ASTROLOG.ICO")
        Me.ImageList1.Images.SetKeyName(1, "konik.bmp")
        '
        'lblOsoba
        '
        Me.lblOsoba.AutoSize = True
        Me.lblOsoba.BackColor = System.Drawing.Color.Transparent
        Me.lblOsoba.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblOsoba.ForeColor = System.Drawing.Color.White
        Me.lblOsoba.Location = New System.Drawing.Point(54, 26)
        Me.lblOsoba.Name = "lblOsoba"
        Me.lblOsoba.Size = New System.Drawing.Size(0, 22)
        Me.lblOsoba.TabIndex = 22
        '
        'lblAyanamsa
        '
        Me.lblAyanamsa.AutoSize = True
        Me.lblAyanamsa.BackColor = System.Drawing.Color.Transparent
        Me.lblAyanamsa.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblAyanamsa.ForeColor = System.Drawing.Color.White
        Me.lblAyanamsa.Location = New System.Drawing.Point(15, 26)
        Me.lblAyanamsa.Name = "lblAyanamsa"
        Me.lblAyanamsa.Size = New System.Drawing.Size(0, 22)
        Me.lblAyanamsa.TabIndex = 23
        '
        'panKalendarz
        '
        Me.panKalendarz.BackColor = System.Drawing.Color.White
        Me.panKalendarz.Location = New System.Drawing.Point(10, 49)
        Me.panKalendarz.Name = "panKalendarz"
        Me.panKalendarz.Size = New System.Drawing.Size(970, 570)
        Me.panKalendarz.TabIndex = 24
        '
        'frmKalendarz
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.BackgroundImage = My.Resources.Resources.niebo5
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ClientSize = New System.Drawing.Size(990, 640)
        Me.ControlBox = False
        Me.Controls.Add(Me.lblAyanamsa)
        Me.Controls.Add(Me.lblOsoba)
        Me.Controls.Add(Me.lblData)
        Me.Controls.Add(Me.lblCopy)
        Me.Controls.Add(Me.picLogo)
        Me.Controls.Add(Me.lblKalendarz)
        Me.Controls.Add(Me.panKalendarz)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "frmKalendarz"
        CType(Me.picLogo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblKalendarz As System.Windows.Forms.Label
    Friend WithEvents picLogo As System.Windows.Forms.PictureBox
    Friend WithEvents lblCopy As System.Windows.Forms.Label
    Friend WithEvents lblData As System.Windows.Forms.Label
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents lblOsoba As System.Windows.Forms.Label
    Friend WithEvents lblAyanamsa As System.Windows.Forms.Label
    Friend WithEvents panKalendarz As System.Windows.Forms.Panel
End Class
