Imports System.IO.File
Imports System.Runtime.InteropServices

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmLupa
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Fields declared with Dim at class level are Private, so only this class can reach them; stq
    ''' and stc start at 0 until code assigns them.
    ''' </summary>
    Dim stq As Double
    Dim stc As Double
    Dim hOld As Integer 'stara wartosc height
    Dim wOld As Integer 'stara wartosc szerokosci
    ''' <summary>
    ''' wp starts at 0, and so do hOld and wOld above.
    ''' </summary>
    Dim wp As Single
    ''' <summary>
    ''' Starts as False.
    ''' </summary>
    Dim blokujRef As Boolean

    ''' <summary>
    ''' Holds Color.Empty until it is assigned, and Color.Empty is not the same as any named color.
    ''' </summary>
    Dim kolorekTlaLupki As System.Drawing.Color
    ''' <summary>
    ''' Starts as Nothing, so string operations on it throw until it is assigned.
    ''' </summary>
    Dim sciezka As String

    ''' <summary>
    ''' Every control field stays Nothing until InitializeComponent runs, so nothing may use them
    ''' before this call.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' When disposing is False the call comes from the finalizer, where other managed objects
        ' must not be touched.
        Try
            ' Finally makes the base Form release its handle even if disposing the component
            ' container throws.
            If disposing AndAlso components IsNot Nothing Then
                ' Timer1 and ToolTip1 were created with Me.components, so disposing the container
                ' also stops and releases them.
                components.Dispose()
            End If
        Finally
            ' The base Form disposes the controls added to Controls (lblTermy, dgvTabela,
            ' menuForm) and destroys the window handle.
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmLupa))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.menuForm = New System.Windows.Forms.MenuStrip()
        Me.imgDruk = New System.Windows.Forms.ToolStripButton()
        Me.mnuDruk = New System.Windows.Forms.ToolStripMenuItem()
        Me.imgPDF = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuKopia = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuHoroskop = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuInfo = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuCzas = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuAspekty = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuTabelkaTak = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuTabelkaNie = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuLinie = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuLinieTak = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuLinieNie = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuLinieBrak = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuZamknij = New System.Windows.Forms.ToolStripMenuItem()
        Me.PrintDocument1 = New System.Drawing.Printing.PrintDocument()
        Me.PrintPreviewDialog1 = New System.Windows.Forms.PrintPreviewDialog()
        Me.PrintDialog1 = New System.Windows.Forms.PrintDialog()
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog()
        Me.dgvTabela = New System.Windows.Forms.DataGridView()
        Me.colLp = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colPlaneta1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colAspekt = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colPlaneta2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colOrb = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colApl = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.lblTermy = New System.Windows.Forms.Label()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.menuForm.SuspendLayout()
        CType(Me.dgvTabela, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'menuForm
        '
        Me.menuForm.BackColor = System.Drawing.Color.Transparent
        Me.menuForm.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.menuForm.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.imgDruk, Me.mnuDruk, Me.imgPDF, Me.mnuKopia, Me.mnuHoroskop, Me.mnuMenu, Me.mnuInfo, Me.mnuCzas, Me.mnuAspekty, Me.mnuLinie, Me.mnuZamknij})
        Me.menuForm.Location = New System.Drawing.Point(0, 0)
        Me.menuForm.Name = "menuForm"
        Me.menuForm.RenderMode = System.Windows.Forms.ToolStripRenderMode.System
        Me.menuForm.Size = New System.Drawing.Size(1169, 29)
        Me.menuForm.TabIndex = 8
        Me.menuForm.Visible = False
        '
        'imgDruk
        '
        Me.imgDruk.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.imgDruk.Image = CType(resources.GetObject("imgDruk.Image"), System.Drawing.Image)
        Me.imgDruk.ImageTransparentColor = System.Drawing.Color.Black
        Me.imgDruk.Name = "imgDruk"
        Me.imgDruk.Size = New System.Drawing.Size(23, 22)
        Me.imgDruk.Text = "Print"
        '
        'mnuDruk
        '
        Me.mnuDruk.Name = "mnuDruk"
        Me.mnuDruk.Size = New System.Drawing.Size(44, 25)
        Me.mnuDruk.Text = "Druk"
        '
        'imgPDF
        '
        Me.imgPDF.AutoSize = False
        Me.imgPDF.Image = CType(resources.GetObject("imgPDF.Image"), System.Drawing.Image)
        Me.imgPDF.Name = "imgPDF"
        Me.imgPDF.Size = New System.Drawing.Size(20, 25)
        '
        'mnuKopia
        '
        Me.mnuKopia.Name = "mnuKopia"
        Me.mnuKopia.Size = New System.Drawing.Size(49, 25)
        Me.mnuKopia.Text = "Kopia"
        Me.mnuKopia.Visible = False
        '
        'mnuHoroskop
        '
        Me.mnuHoroskop.Name = "mnuHoroskop"
        Me.mnuHoroskop.Size = New System.Drawing.Size(71, 25)
        Me.mnuHoroskop.Text = "Horoskop"
        Me.mnuHoroskop.Visible = False
        '
        'mnuMenu
        '
        Me.mnuMenu.Name = "mnuMenu"
        Me.mnuMenu.Size = New System.Drawing.Size(50, 25)
        Me.mnuMenu.Text = "Menu"
        Me.mnuMenu.Visible = False
        '
        'mnuInfo
        '
        Me.mnuInfo.Name = "mnuInfo"
        Me.mnuInfo.Size = New System.Drawing.Size(40, 25)
        Me.mnuInfo.Text = "Info"
        Me.mnuInfo.Visible = False
        '
        'mnuCzas
        '
        Me.mnuCzas.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.mnuCzas.Name = "mnuCzas"
        Me.mnuCzas.Size = New System.Drawing.Size(43, 25)
        Me.mnuCzas.Text = "Czas"
        Me.mnuCzas.Visible = False
        '
        'mnuAspekty
        '
        Me.mnuAspekty.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuTabelkaTak, Me.mnuTabelkaNie})
        Me.mnuAspekty.Name = "mnuAspekty"
        Me.mnuAspekty.Size = New System.Drawing.Size(105, 25)
        Me.mnuAspekty.Text = "Tabela aspektów"
        '
        'mnuTabelkaTak
        '
        Me.mnuTabelkaTak.Name = "mnuTabelkaTak"
        Me.mnuTabelkaTak.Size = New System.Drawing.Size(111, 22)
        Me.mnuTabelkaTak.Text = "Włącz"
        '
        'mnuTabelkaNie
        '
        Me.mnuTabelkaNie.Enabled = False
        Me.mnuTabelkaNie.Name = "mnuTabelkaNie"
        Me.mnuTabelkaNie.Size = New System.Drawing.Size(111, 22)
        Me.mnuTabelkaNie.Text = "Wyłącz"
        '
        'mnuLinie
        '
        Me.mnuLinie.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuLinieTak, Me.mnuLinieNie, Me.mnuLinieBrak})
        Me.mnuLinie.Name = "mnuLinie"
        Me.mnuLinie.Size = New System.Drawing.Size(85, 25)
        Me.mnuLinie.Text = "Wykreśl linie"
        Me.mnuLinie.Visible = False
        '
        'mnuLinieTak
        '
        Me.mnuLinieTak.Name = "mnuLinieTak"
        Me.mnuLinieTak.Size = New System.Drawing.Size(125, 22)
        Me.mnuLinieTak.Text = "Wszystkie"
        '
        'mnuLinieNie
        '
        Me.mnuLinieNie.Enabled = False
        Me.mnuLinieNie.Name = "mnuLinieNie"
        Me.mnuLinieNie.Size = New System.Drawing.Size(125, 22)
        Me.mnuLinieNie.Text = "Wybrane"
        '
        'mnuLinieBrak
        '
        Me.mnuLinieBrak.Name = "mnuLinieBrak"
        Me.mnuLinieBrak.Size = New System.Drawing.Size(125, 22)
        Me.mnuLinieBrak.Text = "Brak linii"
        '
        'mnuZamknij
        '
        Me.mnuZamknij.Name = "mnuZamknij"
        Me.mnuZamknij.Size = New System.Drawing.Size(62, 25)
        Me.mnuZamknij.Text = "Zamknij"
        '
        'PrintPreviewDialog1
        '
        Me.PrintPreviewDialog1.AutoScrollMargin = New System.Drawing.Size(0, 0)
        Me.PrintPreviewDialog1.AutoScrollMinSize = New System.Drawing.Size(0, 0)
        Me.PrintPreviewDialog1.ClientSize = New System.Drawing.Size(400, 300)
        Me.PrintPreviewDialog1.Document = Me.PrintDocument1
        Me.PrintPreviewDialog1.Enabled = True
        Me.PrintPreviewDialog1.Icon = CType(resources.GetObject("PrintPreviewDialog1.Icon"), System.Drawing.Icon)
        Me.PrintPreviewDialog1.Name = "PrintPreviewDialog1"
        Me.PrintPreviewDialog1.Visible = False
        '
        'PrintDialog1
        '
        Me.PrintDialog1.Document = Me.PrintDocument1
        Me.PrintDialog1.UseEXDialog = True
        '
        'dgvTabela
        '
        Me.dgvTabela.AllowUserToAddRows = False
        Me.dgvTabela.AllowUserToDeleteRows = False
        Me.dgvTabela.AllowUserToOrderColumns = True
        Me.dgvTabela.BackgroundColor = System.Drawing.Color.White
        Me.dgvTabela.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvTabela.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.dgvTabela.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvTabela.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colLp, Me.colPlaneta1, Me.colAspekt, Me.colPlaneta2, Me.colOrb, Me.colApl})
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle7.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        DataGridViewCellStyle7.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle7.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle7.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle7.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvTabela.DefaultCellStyle = DataGridViewCellStyle7
        Me.dgvTabela.Location = New System.Drawing.Point(995, 235)
        Me.dgvTabela.Name = "dgvTabela"
        Me.dgvTabela.ReadOnly = True
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle8.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        DataGridViewCellStyle8.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle8.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle8.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle8.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvTabela.RowHeadersDefaultCellStyle = DataGridViewCellStyle8
        Me.dgvTabela.RowHeadersWidth = 4
        Me.dgvTabela.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.dgvTabela.Size = New System.Drawing.Size(174, 576)
        Me.dgvTabela.TabIndex = 143
        Me.dgvTabela.Visible = False
        '
        'colLp
        '
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.colLp.DefaultCellStyle = DataGridViewCellStyle2
        Me.colLp.HeaderText = "lp"
        Me.colLp.Name = "colLp"
        Me.colLp.ReadOnly = True
        Me.colLp.Width = 25
        '
        'colPlaneta1
        '
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Astrolog4", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.colPlaneta1.DefaultCellStyle = DataGridViewCellStyle3
        Me.colPlaneta1.HeaderText = "pl1"
        Me.colPlaneta1.Name = "colPlaneta1"
        Me.colPlaneta1.ReadOnly = True
        Me.colPlaneta1.Width = 25
        '
        'colAspekt
        '
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle4.Font = New System.Drawing.Font("Astrolog4", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.colAspekt.DefaultCellStyle = DataGridViewCellStyle4
        Me.colAspekt.HeaderText = "asp"
        Me.colAspekt.Name = "colAspekt"
        Me.colAspekt.ReadOnly = True
        Me.colAspekt.Width = 25
        '
        'colPlaneta2
        '
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopCenter
        DataGridViewCellStyle5.Font = New System.Drawing.Font("Astrolog4", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.colPlaneta2.DefaultCellStyle = DataGridViewCellStyle5
        Me.colPlaneta2.HeaderText = "pl2"
        Me.colPlaneta2.Name = "colPlaneta2"
        Me.colPlaneta2.ReadOnly = True
        Me.colPlaneta2.Width = 25
        '
        'colOrb
        '
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle6.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.colOrb.DefaultCellStyle = DataGridViewCellStyle6
        Me.colOrb.HeaderText = "orb"
        Me.colOrb.Name = "colOrb"
        Me.colOrb.ReadOnly = True
        Me.colOrb.Width = 25
        '
        'colApl
        '
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle9.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.colApl.DefaultCellStyle = DataGridViewCellStyle9
        Me.colApl.HeaderText = "apl"
        Me.colApl.Name = "colApl"
        Me.colApl.ReadOnly = True
        Me.colApl.Width = 25
        '
        'lblTermy
        '
        Me.lblTermy.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblTermy.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblTermy.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblTermy.ForeColor = System.Drawing.Color.Black
        Me.lblTermy.Location = New System.Drawing.Point(583, 397)
        Me.lblTermy.Name = "lblTermy"
        Me.lblTermy.Size = New System.Drawing.Size(2, 16)
        Me.lblTermy.TabIndex = 144
        Me.lblTermy.Visible = False
        '
        'Timer1
        '
        Me.Timer1.Interval = 1000
        '
        'ToolTip1
        '
        Me.ToolTip1.AutoPopDelay = 1000
        Me.ToolTip1.InitialDelay = 500
        Me.ToolTip1.ReshowDelay = 100
        '
        'frmLupa
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(1169, 827)
        Me.Controls.Add(Me.lblTermy)
        Me.Controls.Add(Me.dgvTabela)
        Me.Controls.Add(Me.menuForm)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmLupa"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "ASTROLOG 4.2 DEMO     H O R O S K O P   R A D I X"
        Me.menuForm.ResumeLayout(False)
        Me.menuForm.PerformLayout()
        CType(Me.dgvTabela, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    ''' <summary>
    ''' WithEvents lets Handles clauses bind to these fields, and assigning a new object rebinds the
    ''' handlers.
    ''' </summary>
    Friend WithEvents menuForm As System.Windows.Forms.MenuStrip
    ''' <summary>
    ''' Shows only its image, with black drawn as transparent, and is a button rather than a menu
    ''' item like its neighbours.
    ''' </summary>
    Friend WithEvents imgDruk As System.Windows.Forms.ToolStripButton
    Friend WithEvents mnuDruk As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' Kopia, Horoskop, Menu, Info and Czas all start hidden, and Czas is aligned to the right edge
    ''' of the strip.
    ''' </summary>
    Friend WithEvents mnuKopia As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuHoroskop As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuLinie As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuInfo As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuCzas As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' Unlike the other controls these are Public; both dialogs share PrintDocument1.
    ''' </summary>
    Public WithEvents PrintDocument1 As System.Drawing.Printing.PrintDocument
    Public WithEvents PrintPreviewDialog1 As System.Windows.Forms.PrintPreviewDialog
    Public WithEvents PrintDialog1 As System.Windows.Forms.PrintDialog
    ''' <summary>
    ''' No properties are set here, so filter, title and default extension keep their default values
    ''' until code sets them.
    ''' </summary>
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
    Friend WithEvents mnuZamknij As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' The grid starts hidden, so only "Włącz" starts enabled and "Wyłącz" does not.
    ''' </summary>
    Friend WithEvents dgvTabela As System.Windows.Forms.DataGridView
    Friend WithEvents mnuAspekty As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuTabelkaTak As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuTabelkaNie As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' Only one of "Wszystkie"/"Wybrane" starts enabled, and the whole "Wykreśl linie" menu starts
    ''' hidden.
    ''' </summary>
    Friend WithEvents mnuLinieTak As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuLinieNie As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuLinieBrak As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' Starts hidden at 2×16 pixels, so it shows no readable text until code resizes it.
    ''' </summary>
    Friend WithEvents lblTermy As System.Windows.Forms.Label
    ''' <summary>
    ''' Enabled is not set at start, so the 1000 ms tick fires only after the timer is started.
    ''' </summary>
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    ''' <summary>
    ''' The six columns are 25 px each, so with the 4 px row header they fill 154 of the grid's 174
    ''' px and leave room for the vertical scroll bar.
    ''' </summary>
    Friend WithEvents colLp As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colPlaneta1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colAspekt As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colPlaneta2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colOrb As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colApl As System.Windows.Forms.DataGridViewTextBoxColumn
    ''' <summary>
    ''' A tip appears 500 ms after the pointer rests, hides after 1000 ms, and reappears after 100
    ''' ms when moving between controls.
    ''' </summary>
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    ''' <summary>
    ''' AutoSize is off, so the item stays 20×25 and shows only its image, with no text.
    ''' </summary>
    Friend WithEvents imgPDF As System.Windows.Forms.ToolStripMenuItem

End Class
