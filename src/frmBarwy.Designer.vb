<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmBarwy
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmBarwy))
        Me.picSzary = New System.Windows.Forms.PictureBox()
        Me.PicPopiel = New System.Windows.Forms.PictureBox()
        Me.picGranat = New System.Windows.Forms.PictureBox()
        Me.picNiebieski = New System.Windows.Forms.PictureBox()
        Me.picKolor = New System.Windows.Forms.PictureBox()
        Me.picMono = New System.Windows.Forms.PictureBox()
        Me.lbl1 = New System.Windows.Forms.Label()
        Me.lbl2 = New System.Windows.Forms.Label()
        Me.lbl3 = New System.Windows.Forms.Label()
        Me.lbl4 = New System.Windows.Forms.Label()
        Me.lbl5 = New System.Windows.Forms.Label()
        Me.lbl6 = New System.Windows.Forms.Label()
        Me.chkŻywioły = New System.Windows.Forms.CheckBox()
        Me.chkAspekty = New System.Windows.Forms.CheckBox()
        Me.cmdOk = New System.Windows.Forms.Button()
        Me.cmdAnuluj = New System.Windows.Forms.Button()
        Me.picCzerń = New System.Windows.Forms.PictureBox()
        Me.picWybór = New System.Windows.Forms.PictureBox()
        Me.lblWybór = New System.Windows.Forms.Label()
        Me.lbl7 = New System.Windows.Forms.Label()
        Me.chkTermy = New System.Windows.Forms.CheckBox()
        Me.chkAsma = New System.Windows.Forms.CheckBox()
        Me.lblInfo = New System.Windows.Forms.Label()
        Me.picAspekty = New System.Windows.Forms.PictureBox()
        CType(Me.picSzary, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PicPopiel, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picGranat, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picNiebieski, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picKolor, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picMono, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picCzerń, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picWybór, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picAspekty, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'picSzary
        '
        Me.picSzary.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.picSzary.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.picSzary.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.picSzary.Image = CType(resources.GetObject("picSzary.Image"), System.Drawing.Image)
        Me.picSzary.Location = New System.Drawing.Point(497, 292)
        Me.picSzary.Name = "picSzary"
        Me.picSzary.Size = New System.Drawing.Size(240, 280)
        Me.picSzary.TabIndex = 5
        Me.picSzary.TabStop = False
        '
        'PicPopiel
        '
        Me.PicPopiel.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.PicPopiel.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PicPopiel.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PicPopiel.Image = CType(resources.GetObject("PicPopiel.Image"), System.Drawing.Image)
        Me.PicPopiel.Location = New System.Drawing.Point(497, 6)
        Me.PicPopiel.Name = "PicPopiel"
        Me.PicPopiel.Size = New System.Drawing.Size(240, 280)
        Me.PicPopiel.TabIndex = 4
        Me.PicPopiel.TabStop = False
        '
        'picGranat
        '
        Me.picGranat.BackColor = System.Drawing.Color.Navy
        Me.picGranat.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.picGranat.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.picGranat.Image = CType(resources.GetObject("picGranat.Image"), System.Drawing.Image)
        Me.picGranat.Location = New System.Drawing.Point(252, 292)
        Me.picGranat.Name = "picGranat"
        Me.picGranat.Size = New System.Drawing.Size(240, 280)
        Me.picGranat.TabIndex = 3
        Me.picGranat.TabStop = False
        '
        'picNiebieski
        '
        Me.picNiebieski.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.picNiebieski.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.picNiebieski.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.picNiebieski.Image = CType(resources.GetObject("picNiebieski.Image"), System.Drawing.Image)
        Me.picNiebieski.Location = New System.Drawing.Point(252, 6)
        Me.picNiebieski.Name = "picNiebieski"
        Me.picNiebieski.Size = New System.Drawing.Size(240, 280)
        Me.picNiebieski.TabIndex = 2
        Me.picNiebieski.TabStop = False
        '
        'picKolor
        '
        Me.picKolor.BackColor = System.Drawing.Color.White
        Me.picKolor.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.picKolor.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.picKolor.Image = CType(resources.GetObject("picKolor.Image"), System.Drawing.Image)
        Me.picKolor.Location = New System.Drawing.Point(6, 292)
        Me.picKolor.Name = "picKolor"
        Me.picKolor.Size = New System.Drawing.Size(240, 280)
        Me.picKolor.TabIndex = 1
        Me.picKolor.TabStop = False
        '
        'picMono
        '
        Me.picMono.BackColor = System.Drawing.Color.White
        Me.picMono.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.picMono.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.picMono.Image = CType(resources.GetObject("picMono.Image"), System.Drawing.Image)
        Me.picMono.Location = New System.Drawing.Point(6, 6)
        Me.picMono.Name = "picMono"
        Me.picMono.Size = New System.Drawing.Size(240, 280)
        Me.picMono.TabIndex = 0
        Me.picMono.TabStop = False
        '
        'lbl1
        '
        Me.lbl1.AutoSize = True
        Me.lbl1.BackColor = System.Drawing.Color.White
        Me.lbl1.Font = New System.Drawing.Font("Arial", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lbl1.Location = New System.Drawing.Point(24, 24)
        Me.lbl1.Name = "lbl1"
        Me.lbl1.Size = New System.Drawing.Size(22, 24)
        Me.lbl1.TabIndex = 7
        Me.lbl1.Text = "1"
        '
        'lbl2
        '
        Me.lbl2.AutoSize = True
        Me.lbl2.BackColor = System.Drawing.Color.White
        Me.lbl2.Font = New System.Drawing.Font("Arial", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lbl2.ForeColor = System.Drawing.Color.Navy
        Me.lbl2.Location = New System.Drawing.Point(24, 345)
        Me.lbl2.Name = "lbl2"
        Me.lbl2.Size = New System.Drawing.Size(22, 24)
        Me.lbl2.TabIndex = 8
        Me.lbl2.Text = "2"
        '
        'lbl3
        '
        Me.lbl3.AutoSize = True
        Me.lbl3.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl3.Font = New System.Drawing.Font("Arial", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lbl3.ForeColor = System.Drawing.Color.Navy
        Me.lbl3.Location = New System.Drawing.Point(277, 24)
        Me.lbl3.Name = "lbl3"
        Me.lbl3.Size = New System.Drawing.Size(22, 24)
        Me.lbl3.TabIndex = 9
        Me.lbl3.Text = "3"
        '
        'lbl4
        '
        Me.lbl4.AutoSize = True
        Me.lbl4.BackColor = System.Drawing.Color.Navy
        Me.lbl4.Font = New System.Drawing.Font("Arial", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lbl4.ForeColor = System.Drawing.Color.Cyan
        Me.lbl4.Location = New System.Drawing.Point(277, 335)
        Me.lbl4.Name = "lbl4"
        Me.lbl4.Size = New System.Drawing.Size(22, 24)
        Me.lbl4.TabIndex = 10
        Me.lbl4.Text = "4"
        '
        'lbl5
        '
        Me.lbl5.AutoSize = True
        Me.lbl5.BackColor = System.Drawing.Color.Silver
        Me.lbl5.Font = New System.Drawing.Font("Arial", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lbl5.ForeColor = System.Drawing.Color.Navy
        Me.lbl5.Location = New System.Drawing.Point(517, 24)
        Me.lbl5.Name = "lbl5"
        Me.lbl5.Size = New System.Drawing.Size(22, 24)
        Me.lbl5.TabIndex = 11
        Me.lbl5.Text = "5"
        '
        'lbl6
        '
        Me.lbl6.AutoSize = True
        Me.lbl6.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.lbl6.Font = New System.Drawing.Font("Arial", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lbl6.ForeColor = System.Drawing.Color.Cyan
        Me.lbl6.Location = New System.Drawing.Point(517, 335)
        Me.lbl6.Name = "lbl6"
        Me.lbl6.Size = New System.Drawing.Size(22, 24)
        Me.lbl6.TabIndex = 12
        Me.lbl6.Text = "6"
        '
        'chkŻywioły
        '
        Me.chkŻywioły.BackColor = System.Drawing.Color.Transparent
        Me.chkŻywioły.BackgroundImage = CType(resources.GetObject("chkŻywioły.BackgroundImage"), System.Drawing.Image)
        Me.chkŻywioły.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.chkŻywioły.FlatAppearance.BorderSize = 4
        Me.chkŻywioły.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.chkŻywioły.ForeColor = System.Drawing.Color.White
        Me.chkŻywioły.Location = New System.Drawing.Point(6, 580)
        Me.chkŻywioły.Name = "chkŻywioły"
        Me.chkŻywioły.Size = New System.Drawing.Size(280, 28)
        Me.chkŻywioły.TabIndex = 13
        Me.chkŻywioły.Text = "KOLORYSTYKA  PÓL  ŻYWIOŁÓW"
        Me.chkŻywioły.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.chkŻywioły.UseVisualStyleBackColor = False
        '
        'chkAspekty
        '
        Me.chkAspekty.BackColor = System.Drawing.Color.Transparent
        Me.chkAspekty.BackgroundImage = CType(resources.GetObject("chkAspekty.BackgroundImage"), System.Drawing.Image)
        Me.chkAspekty.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.chkAspekty.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.chkAspekty.ForeColor = System.Drawing.Color.White
        Me.chkAspekty.Location = New System.Drawing.Point(292, 580)
        Me.chkAspekty.Name = "chkAspekty"
        Me.chkAspekty.Size = New System.Drawing.Size(280, 28)
        Me.chkAspekty.TabIndex = 14
        Me.chkAspekty.Text = "KOLORYSTYKA  PÓL  ASPEKTÓW"
        Me.chkAspekty.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.chkAspekty.UseVisualStyleBackColor = False
        '
        'cmdOk
        '
        Me.cmdOk.BackColor = System.Drawing.Color.Transparent
        Me.cmdOk.BackgroundImage = CType(resources.GetObject("cmdOk.BackgroundImage"), System.Drawing.Image)
        Me.cmdOk.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.cmdOk.FlatAppearance.BorderColor = System.Drawing.Color.White
        Me.cmdOk.FlatAppearance.BorderSize = 2
        Me.cmdOk.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdOk.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.cmdOk.ForeColor = System.Drawing.Color.White
        Me.cmdOk.Location = New System.Drawing.Point(805, 625)
        Me.cmdOk.Name = "cmdOk"
        Me.cmdOk.Size = New System.Drawing.Size(177, 33)
        Me.cmdOk.TabIndex = 99
        Me.cmdOk.Text = "ZATWIERDŹ TŁO"
        Me.cmdOk.UseVisualStyleBackColor = False
        '
        'cmdAnuluj
        '
        Me.cmdAnuluj.BackColor = System.Drawing.Color.Transparent
        Me.cmdAnuluj.BackgroundImage = CType(resources.GetObject("cmdAnuluj.BackgroundImage"), System.Drawing.Image)
        Me.cmdAnuluj.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.cmdAnuluj.FlatAppearance.BorderSize = 2
        Me.cmdAnuluj.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdAnuluj.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.cmdAnuluj.ForeColor = System.Drawing.Color.White
        Me.cmdAnuluj.Location = New System.Drawing.Point(12, 625)
        Me.cmdAnuluj.Name = "cmdAnuluj"
        Me.cmdAnuluj.Size = New System.Drawing.Size(206, 33)
        Me.cmdAnuluj.TabIndex = 100
        Me.cmdAnuluj.Text = "WYJDŹ BEZ ZMIANY TŁA"
        Me.cmdAnuluj.UseVisualStyleBackColor = False
        '
        'picCzerń
        '
        Me.picCzerń.BackColor = System.Drawing.Color.Black
        Me.picCzerń.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.picCzerń.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.picCzerń.Image = CType(resources.GetObject("picCzerń.Image"), System.Drawing.Image)
        Me.picCzerń.Location = New System.Drawing.Point(742, 6)
        Me.picCzerń.Name = "picCzerń"
        Me.picCzerń.Size = New System.Drawing.Size(240, 280)
        Me.picCzerń.TabIndex = 101
        Me.picCzerń.TabStop = False
        '
        'picWybór
        '
        Me.picWybór.BackColor = System.Drawing.Color.Black
        Me.picWybór.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.picWybór.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.picWybór.Image = CType(resources.GetObject("picWybór.Image"), System.Drawing.Image)
        Me.picWybór.Location = New System.Drawing.Point(742, 290)
        Me.picWybór.Name = "picWybór"
        Me.picWybór.Size = New System.Drawing.Size(240, 248)
        Me.picWybór.TabIndex = 102
        Me.picWybór.TabStop = False
        '
        'lblWybór
        '
        Me.lblWybór.AutoSize = True
        Me.lblWybór.BackColor = System.Drawing.Color.Black
        Me.lblWybór.Font = New System.Drawing.Font("Arial", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblWybór.ForeColor = System.Drawing.Color.Cyan
        Me.lblWybór.Location = New System.Drawing.Point(752, 335)
        Me.lblWybór.Name = "lblWybór"
        Me.lblWybór.Size = New System.Drawing.Size(72, 24)
        Me.lblWybór.TabIndex = 103
        Me.lblWybór.Text = "Wybór"
        '
        'lbl7
        '
        Me.lbl7.AutoSize = True
        Me.lbl7.BackColor = System.Drawing.Color.Black
        Me.lbl7.Font = New System.Drawing.Font("Arial", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lbl7.ForeColor = System.Drawing.Color.Cyan
        Me.lbl7.Location = New System.Drawing.Point(772, 24)
        Me.lbl7.Name = "lbl7"
        Me.lbl7.Size = New System.Drawing.Size(22, 24)
        Me.lbl7.TabIndex = 104
        Me.lbl7.Text = "7"
        '
        'chkTermy
        '
        Me.chkTermy.BackColor = System.Drawing.Color.Transparent
        Me.chkTermy.BackgroundImage = CType(resources.GetObject("chkTermy.BackgroundImage"), System.Drawing.Image)
        Me.chkTermy.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.chkTermy.FlatAppearance.BorderSize = 4
        Me.chkTermy.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.chkTermy.ForeColor = System.Drawing.Color.White
        Me.chkTermy.Location = New System.Drawing.Point(578, 580)
        Me.chkTermy.Name = "chkTermy"
        Me.chkTermy.Size = New System.Drawing.Size(199, 28)
        Me.chkTermy.TabIndex = 105
        Me.chkTermy.Text = "T E R M Y"
        Me.chkTermy.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.chkTermy.UseVisualStyleBackColor = False
        '
        'chkAsma
        '
        Me.chkAsma.BackColor = System.Drawing.Color.Transparent
        Me.chkAsma.BackgroundImage = CType(resources.GetObject("chkAsma.BackgroundImage"), System.Drawing.Image)
        Me.chkAsma.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.chkAsma.FlatAppearance.BorderSize = 4
        Me.chkAsma.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.chkAsma.ForeColor = System.Drawing.Color.White
        Me.chkAsma.Location = New System.Drawing.Point(783, 580)
        Me.chkAsma.Name = "chkAsma"
        Me.chkAsma.Size = New System.Drawing.Size(199, 28)
        Me.chkAsma.TabIndex = 106
        Me.chkAsma.Text = "ASPEKTY MAŁE"
        Me.chkAsma.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.chkAsma.UseVisualStyleBackColor = False
        '
        'lblInfo
        '
        Me.lblInfo.BackColor = System.Drawing.Color.Navy
        Me.lblInfo.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblInfo.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblInfo.ForeColor = System.Drawing.Color.White
        Me.lblInfo.Image = CType(resources.GetObject("lblInfo.Image"), System.Drawing.Image)
        Me.lblInfo.Location = New System.Drawing.Point(257, 615)
        Me.lblInfo.Name = "lblInfo"
        Me.lblInfo.Size = New System.Drawing.Size(511, 43)
        Me.lblInfo.TabIndex = 170
        Me.lblInfo.Text = "Kolorystyka pól żywiołów i aspektów oraz termy egipskie i aspekty małe zostaną us" & _
    "tawione zgodnie z aktualnym  stanem odnośnych pól wyboru."
        '
        'picAspekty
        '
        Me.picAspekty.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.picAspekty.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.picAspekty.Location = New System.Drawing.Point(743, 544)
        Me.picAspekty.Name = "picAspekty"
        Me.picAspekty.Size = New System.Drawing.Size(238, 28)
        Me.picAspekty.TabIndex = 171
        Me.picAspekty.TabStop = False
        '
        'frmBarwy
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Silver
        Me.ClientSize = New System.Drawing.Size(990, 667)
        Me.Controls.Add(Me.picAspekty)
        Me.Controls.Add(Me.lblInfo)
        Me.Controls.Add(Me.chkAsma)
        Me.Controls.Add(Me.chkTermy)
        Me.Controls.Add(Me.lbl7)
        Me.Controls.Add(Me.lblWybór)
        Me.Controls.Add(Me.picWybór)
        Me.Controls.Add(Me.picCzerń)
        Me.Controls.Add(Me.cmdAnuluj)
        Me.Controls.Add(Me.cmdOk)
        Me.Controls.Add(Me.chkAspekty)
        Me.Controls.Add(Me.chkŻywioły)
        Me.Controls.Add(Me.lbl6)
        Me.Controls.Add(Me.lbl5)
        Me.Controls.Add(Me.lbl4)
        Me.Controls.Add(Me.lbl3)
        Me.Controls.Add(Me.lbl2)
        Me.Controls.Add(Me.lbl1)
        Me.Controls.Add(Me.picSzary)
        Me.Controls.Add(Me.PicPopiel)
        Me.Controls.Add(Me.picGranat)
        Me.Controls.Add(Me.picNiebieski)
        Me.Controls.Add(Me.picKolor)
        Me.Controls.Add(Me.picMono)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "frmBarwy"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Wybór koloru ekranu"
        CType(Me.picSzary, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PicPopiel, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picGranat, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picNiebieski, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picKolor, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picMono, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picCzerń, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picWybór, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picAspekty, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents picMono As System.Windows.Forms.PictureBox
    Friend WithEvents picKolor As System.Windows.Forms.PictureBox
    Friend WithEvents picNiebieski As System.Windows.Forms.PictureBox
    Friend WithEvents picGranat As System.Windows.Forms.PictureBox
    Friend WithEvents PicPopiel As System.Windows.Forms.PictureBox
    Friend WithEvents picSzary As System.Windows.Forms.PictureBox
    Friend WithEvents lbl1 As System.Windows.Forms.Label
    Friend WithEvents lbl2 As System.Windows.Forms.Label
    Friend WithEvents lbl3 As System.Windows.Forms.Label
    Friend WithEvents lbl4 As System.Windows.Forms.Label
    Friend WithEvents lbl5 As System.Windows.Forms.Label
    Friend WithEvents lbl6 As System.Windows.Forms.Label
    Friend WithEvents chkŻywioły As System.Windows.Forms.CheckBox
    Friend WithEvents chkAspekty As System.Windows.Forms.CheckBox
    Friend WithEvents cmdOk As System.Windows.Forms.Button
    Friend WithEvents cmdAnuluj As System.Windows.Forms.Button
    Friend WithEvents picCzerń As System.Windows.Forms.PictureBox
    Friend WithEvents picWybór As System.Windows.Forms.PictureBox
    Friend WithEvents lblWybór As System.Windows.Forms.Label
    Friend WithEvents lbl7 As System.Windows.Forms.Label
    Friend WithEvents chkTermy As System.Windows.Forms.CheckBox
    Friend WithEvents chkAsma As System.Windows.Forms.CheckBox
    Friend WithEvents lblInfo As System.Windows.Forms.Label
    Friend WithEvents picAspekty As System.Windows.Forms.PictureBox
End Class
