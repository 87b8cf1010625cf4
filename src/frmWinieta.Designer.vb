<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmWinieta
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmWinieta))
        Me.lblWersja = New System.Windows.Forms.Label()
        Me.lblCopyrightka = New System.Windows.Forms.Label()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.lblAstrofoto = New System.Windows.Forms.Label()
        Me.lblKonsultant = New System.Windows.Forms.Label()
        Me.lblOpis1 = New System.Windows.Forms.Label()
        Me.lblOpis2 = New System.Windows.Forms.Label()
        Me.lblOpis3 = New System.Windows.Forms.Label()
        Me.lblTest = New System.Windows.Forms.Label()
        Me.lblCopyright = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Menu142 = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'lblWersja
        '
        Me.lblWersja.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.lblWersja.AutoSize = True
        Me.lblWersja.BackColor = System.Drawing.Color.Transparent
        Me.lblWersja.Font = New System.Drawing.Font("Times New Roman", 24.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblWersja.ForeColor = System.Drawing.Color.Gold
        Me.lblWersja.Location = New System.Drawing.Point(139, 383)
        Me.lblWersja.Name = "lblWersja"
        Me.lblWersja.Size = New System.Drawing.Size(247, 36)
        Me.lblWersja.TabIndex = 1
        Me.lblWersja.Text = "wersja 4.2 DEMO"
        '
        'lblCopyrightka
        '
        Me.lblCopyrightka.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.lblCopyrightka.AutoSize = True
        Me.lblCopyrightka.BackColor = System.Drawing.Color.Transparent
        Me.lblCopyrightka.Font = New System.Drawing.Font("Times New Roman", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblCopyrightka.ForeColor = System.Drawing.Color.Gold
        Me.lblCopyrightka.Location = New System.Drawing.Point(470, 549)
        Me.lblCopyrightka.Name = "lblCopyrightka"
        Me.lblCopyrightka.Size = New System.Drawing.Size(489, 21)
        Me.lblCopyrightka.TabIndex = 3
        Me.lblCopyrightka.Text = "Copyright © 1989 - 2011  Tomasz Wierzbicki  &&  Adam Kalinowski"
        '
        'Timer1
        '
        Me.Timer1.Interval = 5
        '
        'lblAstrofoto
        '
        Me.lblAstrofoto.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.lblAstrofoto.AutoSize = True
        Me.lblAstrofoto.BackColor = System.Drawing.Color.Transparent
        Me.lblAstrofoto.Font = New System.Drawing.Font("Times New Roman", 11.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblAstrofoto.ForeColor = System.Drawing.Color.Gold
        Me.lblAstrofoto.Location = New System.Drawing.Point(676, 549)
        Me.lblAstrofoto.Name = "lblAstrofoto"
        Me.lblAstrofoto.Size = New System.Drawing.Size(0, 17)
        Me.lblAstrofoto.TabIndex = 4
        '
        'lblKonsultant
        '
        Me.lblKonsultant.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.lblKonsultant.AutoSize = True
        Me.lblKonsultant.BackColor = System.Drawing.Color.Transparent
        Me.lblKonsultant.Font = New System.Drawing.Font("Times New Roman", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblKonsultant.ForeColor = System.Drawing.Color.Gold
        Me.lblKonsultant.Location = New System.Drawing.Point(620, 591)
        Me.lblKonsultant.Name = "lblKonsultant"
        Me.lblKonsultant.Size = New System.Drawing.Size(296, 21)
        Me.lblKonsultant.TabIndex = 5
        Me.lblKonsultant.Text = "Opisy interpretacyjne: Adam Kalinowski"
        '
        'lblOpis1
        '
        Me.lblOpis1.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.lblOpis1.AutoSize = True
        Me.lblOpis1.BackColor = System.Drawing.Color.Transparent
        Me.lblOpis1.Font = New System.Drawing.Font("Times New Roman", 15.75!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblOpis1.ForeColor = System.Drawing.Color.Gold
        Me.lblOpis1.Location = New System.Drawing.Point(907, 309)
        Me.lblOpis1.Name = "Eiokhps"
        Me.lblOpis1.Size = New System.Drawing.Size(0, 23)
        Me.lblOpis1.TabIndex = 7
        Me.lblOpis1.Visible = False
        '
        'lblOpis2
        '
        Me.lblOpis2.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.lblOpis2.AutoSize = True
        Me.lblOpis2.BackColor = System.Drawing.Color.Transparent
        Me.lblOpis2.Font = New System.Drawing.Font("Times New Roman", 15.75!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblOpis2.ForeColor = System.Drawing.Color.Gold
        Me.lblOpis2.Location = New System.Drawing.Point(907, 332)
        Me.lblOpis2.Name = "Qfrtzol"
        Me.lblOpis2.Size = New System.Drawing.Size(0, 23)
        Me.lblOpis2.TabIndex = 8
        Me.lblOpis2.Visible = False
        '
        'lblOpis3
        '
        Me.lblOpis3.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.lblOpis3.AutoSize = True
        Me.lblOpis3.BackColor = System.Drawing.Color.Transparent
        Me.lblOpis3.Font = New System.Drawing.Font("Times New Roman", 15.75!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblOpis3.ForeColor = System.Drawing.Color.Gold
        Me.lblOpis3.Location = New System.Drawing.Point(907, 355)
        Me.lblOpis3.Name = "Oxqhero"
        Me.lblOpis3.Size = New System.Drawing.Size(0, 23)
        Me.lblOpis3.TabIndex = 9
        Me.lblOpis3.Visible = False
        '
        'lblTest
        '
        Me.lblTest.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.lblTest.AutoSize = True
        Me.lblTest.BackColor = System.Drawing.Color.Transparent
        Me.lblTest.Font = New System.Drawing.Font("Times New Roman", 27.75!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblTest.ForeColor = System.Drawing.Color.Snow
        Me.lblTest.Location = New System.Drawing.Point(466, 213)
        Me.lblTest.Name = "lblTest"
        Me.lblTest.Size = New System.Drawing.Size(0, 43)
        Me.lblTest.TabIndex = 11
        '
        'lblCopyright
        '
        Me.lblCopyright.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.lblCopyright.AutoSize = True
        Me.lblCopyright.BackColor = System.Drawing.Color.Transparent
        Me.lblCopyright.Font = New System.Drawing.Font("Times New Roman", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblCopyright.ForeColor = System.Drawing.Color.Gold
        Me.lblCopyright.Location = New System.Drawing.Point(620, 570)
        Me.lblCopyright.Name = "lblCopyright"
        Me.lblCopyright.Size = New System.Drawing.Size(341, 21)
        Me.lblCopyright.TabIndex = 12
        Me.lblCopyright.Text = "Copyright © 2012 - 2022  Tomasz Wierzbicki "
        '
        'Label2
        '
        Me.Label2.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Font = New System.Drawing.Font("Times New Roman", 36.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Gold
        Me.Label2.Location = New System.Drawing.Point(394, 176)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(357, 55)
        Me.Label2.TabIndex = 0
        Me.Label2.Text = "A S T R O L O G"
        '
        'Label3
        '
        Me.Label3.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Font = New System.Drawing.Font("Times New Roman", 36.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.Red
        Me.Label3.Location = New System.Drawing.Point(394, 176)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(94, 55)
        Me.Label3.TabIndex = 10
        Me.Label3.Text = "A S"
        '
        'Label1
        '
        Me.Label1.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("Times New Roman", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Gold
        Me.Label1.Location = New System.Drawing.Point(773, 632)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(186, 17)
        Me.Label1.TabIndex = 13
        Me.Label1.Text = "Zdjęcie: Marek Lisowski"
        '
        'Menu142
        '
        Me.Menu142.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.Menu142.AutoSize = True
        Me.Menu142.BackColor = System.Drawing.Color.Transparent
        Me.Menu142.Font = New System.Drawing.Font("Times New Roman", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Menu142.ForeColor = System.Drawing.Color.Gold
        Me.Menu142.Location = New System.Drawing.Point(157, 429)
        Me.Menu142.Name = "Menu142"
        Me.Menu142.Size = New System.Drawing.Size(101, 23)
        Me.Menu142.TabIndex = 6
        Me.Menu142.Text = "!@#$%^&&"
        Me.Menu142.Visible = False
        '
        'frmWinieta
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackgroundImage = CType(resources.GetObject("$this.BackgroundImage"), System.Drawing.Image)
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ClientSize = New System.Drawing.Size(988, 658)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.lblCopyright)
        Me.Controls.Add(Me.lblTest)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.lblOpis3)
        Me.Controls.Add(Me.lblOpis2)
        Me.Controls.Add(Me.lblOpis1)
        Me.Controls.Add(Me.Menu142)
        Me.Controls.Add(Me.lblKonsultant)
        Me.Controls.Add(Me.lblAstrofoto)
        Me.Controls.Add(Me.lblCopyrightka)
        Me.Controls.Add(Me.lblWersja)
        Me.Controls.Add(Me.Label2)
        Me.Font = New System.Drawing.Font("Times New Roman", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmWinieta"
        Me.Opacity = 0R
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "ASTROLOG 4.2 DEMO"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblWersja As System.Windows.Forms.Label
    Friend WithEvents lblCopyrightka As System.Windows.Forms.Label
    Friend WithEvents lblAstrofoto As System.Windows.Forms.Label
    Friend WithEvents lblKonsultant As System.Windows.Forms.Label
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents lblOpis1 As System.Windows.Forms.Label
    Friend WithEvents lblOpis2 As System.Windows.Forms.Label
    Friend WithEvents lblOpis3 As System.Windows.Forms.Label
    Friend WithEvents lblTest As System.Windows.Forms.Label
    Friend WithEvents lblCopyright As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Menu142 As System.Windows.Forms.Label
End Class
