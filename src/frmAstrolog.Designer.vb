Partial Class frmAstrolog
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmAstrolog))
        Me.menuAstrolog1 = New System.Windows.Forms.MenuStrip()
        Me.mnuRadix = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSolariusz = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuPartner = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuKontakt = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuPoKrótszymŁuku = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuOdOsobyStarszej = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuOdOsobyMłodszej = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuTranzyty = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuZegarTranzytowy = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuTranGraf = New System.Windows.Forms.ToolStripMenuItem()
        Me.ColorDialog1 = New System.Windows.Forms.ColorDialog()
        Me.menuForm = New System.Windows.Forms.MenuStrip()
        Me.imgDruk = New System.Windows.Forms.ToolStripButton()
        Me.mnuDruk = New System.Windows.Forms.ToolStripMenuItem()
        Me.imgPDF = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuKopia = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuObraz = New System.Windows.Forms.ToolStripMenuItem()
        Me.imgLupa = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuAspekty = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuKontynuacja = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuHoroskop = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuDyspozytorzy = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuFigury = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSabianskie = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuPoprzedni = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuNastepny = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuDoradixu = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuPowrot = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuZegAsp = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuZmianaMiasta = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuInterpretuj = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuRektyfikacja = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuRelokacja = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuDerywacja = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuNowy = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuInfo = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuCzas = New System.Windows.Forms.ToolStripMenuItem()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.lblSprawdzSpisy = New System.Windows.Forms.Label()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.picPluton = New System.Windows.Forms.PictureBox()
        Me.picNeptun = New System.Windows.Forms.PictureBox()
        Me.picUran = New System.Windows.Forms.PictureBox()
        Me.picSaturn = New System.Windows.Forms.PictureBox()
        Me.picJowisz = New System.Windows.Forms.PictureBox()
        Me.picMars = New System.Windows.Forms.PictureBox()
        Me.picWenus = New System.Windows.Forms.PictureBox()
        Me.picMerkury = New System.Windows.Forms.PictureBox()
        Me.picZiemia = New System.Windows.Forms.PictureBox()
        Me.picKsiężyc = New System.Windows.Forms.PictureBox()
        Me.picSłońce = New System.Windows.Forms.PictureBox()
        Me.Timer2 = New System.Windows.Forms.Timer(Me.components)
        Me.FolderBrowserDialog1 = New System.Windows.Forms.FolderBrowserDialog()
        Me.Timer3 = New System.Windows.Forms.Timer(Me.components)
        Me.menuAstrolog2 = New System.Windows.Forms.MenuStrip()
        Me.mnuTranOkres = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuZegar = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuZacma = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuKalendarz = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuPomoc = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSymbolikaPlanet = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuZnakiZodiaku = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSymbolAspekty = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSymbolFigury = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuAbout = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuOdczytPixeli = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuKonfiguracja = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuNasze = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuUzytkownika = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuOpis = New System.Windows.Forms.ToolStripMenuItem()
        Me.Demo42ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AStrolog42ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuExit = New System.Windows.Forms.ToolStripMenuItem()
        Me.menuAstrolog1.SuspendLayout()
        Me.menuForm.SuspendLayout()
        Me.Panel1.SuspendLayout()
        CType(Me.picPluton, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picNeptun, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picUran, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picSaturn, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picJowisz, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picMars, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picWenus, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picMerkury, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picZiemia, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picKsiężyc, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picSłońce, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.menuAstrolog2.SuspendLayout()
        Me.SuspendLayout()
        '
        'menuAstrolog1
        '
        Me.menuAstrolog1.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.menuAstrolog1.BackgroundImage = CType(resources.GetObject("menuAstrolog1.BackgroundImage"), System.Drawing.Image)
        Me.menuAstrolog1.Enabled = False
        Me.menuAstrolog1.Font = New System.Drawing.Font("Segoe UI", 11.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.menuAstrolog1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuRadix, Me.mnuSolariusz, Me.mnuPartner, Me.mnuKontakt, Me.mnuTranzyty, Me.mnuZegarTranzytowy, Me.mnuTranGraf})
        Me.menuAstrolog1.Location = New System.Drawing.Point(0, 0)
        Me.menuAstrolog1.Name = "menuAstrolog1"
        Me.menuAstrolog1.Padding = New System.Windows.Forms.Padding(2)
        Me.menuAstrolog1.ShowItemToolTips = True
        Me.menuAstrolog1.Size = New System.Drawing.Size(994, 29)
        Me.menuAstrolog1.Stretch = False
        Me.menuAstrolog1.TabIndex = 1
        '
        'mnuRadix
        '
        Me.mnuRadix.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.mnuRadix.ForeColor = System.Drawing.Color.Gold
        Me.mnuRadix.Name = "mnuRadix"
        Me.mnuRadix.Padding = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.mnuRadix.Size = New System.Drawing.Size(124, 25)
        Me.mnuRadix.Text = "Horoskop radix"
        '
        'mnuSolariusz
        '
        Me.mnuSolariusz.Font = New System.Drawing.Font("Segoe UI", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.mnuSolariusz.ForeColor = System.Drawing.Color.Gold
        Me.mnuSolariusz.Name = "mnuSolariusz"
        Me.mnuSolariusz.Size = New System.Drawing.Size(80, 25)
        Me.mnuSolariusz.Text = "Solariusz"
        '
        'mnuPartner
        '
        Me.mnuPartner.Font = New System.Drawing.Font("Segoe UI", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.mnuPartner.ForeColor = System.Drawing.Color.Gold
        Me.mnuPartner.Name = "mnuPartner"
        Me.mnuPartner.Padding = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.mnuPartner.Size = New System.Drawing.Size(177, 25)
        Me.mnuPartner.Text = "Horoskop porównawczy"
        '
        'mnuKontakt
        '
        Me.mnuKontakt.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuPoKrótszymŁuku, Me.mnuOdOsobyStarszej, Me.mnuOdOsobyMłodszej})
        Me.mnuKontakt.Font = New System.Drawing.Font("Segoe UI", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.mnuKontakt.ForeColor = System.Drawing.Color.Gold
        Me.mnuKontakt.Name = "mnuKontakt"
        Me.mnuKontakt.Padding = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.mnuKontakt.Size = New System.Drawing.Size(162, 25)
        Me.mnuKontakt.Text = "Horoskop kontaktowy"
        '
        'mnuPoKrótszymŁuku
        '
        Me.mnuPoKrótszymŁuku.ForeColor = System.Drawing.SystemColors.ControlText
        Me.mnuPoKrótszymŁuku.Name = "mnuPoKrótszymŁuku"
        Me.mnuPoKrótszymŁuku.Size = New System.Drawing.Size(281, 24)
        Me.mnuPoKrótszymŁuku.Text = "Po krótszym łuku"
        '
        'mnuOdOsobyStarszej
        '
        Me.mnuOdOsobyStarszej.ForeColor = System.Drawing.SystemColors.ControlText
        Me.mnuOdOsobyStarszej.Name = "mnuOdOsobyStarszej"
        Me.mnuOdOsobyStarszej.Size = New System.Drawing.Size(281, 24)
        Me.mnuOdOsobyStarszej.Text = "Od osoby starszej do młodszej"
        '
        'mnuOdOsobyMłodszej
        '
        Me.mnuOdOsobyMłodszej.ForeColor = System.Drawing.SystemColors.ControlText
        Me.mnuOdOsobyMłodszej.Name = "mnuOdOsobyMłodszej"
        Me.mnuOdOsobyMłodszej.Size = New System.Drawing.Size(281, 24)
        Me.mnuOdOsobyMłodszej.Text = "Od osoby młodszej do starszej"
        '
        'mnuTranzyty
        '
        Me.mnuTranzyty.Font = New System.Drawing.Font("Segoe UI", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.mnuTranzyty.ForeColor = System.Drawing.Color.Gold
        Me.mnuTranzyty.Name = "mnuTranzyty"
        Me.mnuTranzyty.Padding = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.mnuTranzyty.Size = New System.Drawing.Size(158, 25)
        Me.mnuTranzyty.Text = "Horoskop tranzytowy"
        '
        'mnuZegarTranzytowy
        '
        Me.mnuZegarTranzytowy.Font = New System.Drawing.Font("Segoe UI", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.mnuZegarTranzytowy.ForeColor = System.Drawing.Color.Gold
        Me.mnuZegarTranzytowy.Name = "mnuZegarTranzytowy"
        Me.mnuZegarTranzytowy.Padding = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.mnuZegarTranzytowy.Size = New System.Drawing.Size(132, 25)
        Me.mnuZegarTranzytowy.Text = "Zegar tranzytowy"
        '
        'mnuTranGraf
        '
        Me.mnuTranGraf.Font = New System.Drawing.Font("Segoe UI", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.mnuTranGraf.ForeColor = System.Drawing.Color.Gold
        Me.mnuTranGraf.Name = "mnuTranGraf"
        Me.mnuTranGraf.Padding = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.mnuTranGraf.Size = New System.Drawing.Size(136, 25)
        Me.mnuTranGraf.Text = "Tranzyty graficzne"
        '
        'menuForm
        '
        Me.menuForm.BackColor = System.Drawing.Color.Transparent
        Me.menuForm.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.menuForm.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.imgDruk, Me.mnuDruk, Me.imgPDF, Me.mnuKopia, Me.mnuObraz, Me.imgLupa, Me.mnuAspekty, Me.mnuKontynuacja, Me.mnuHoroskop, Me.mnuDyspozytorzy, Me.mnuFigury, Me.mnuSabianskie, Me.mnuPoprzedni, Me.mnuNastepny, Me.mnuDoradixu, Me.mnuPowrot, Me.mnuZegAsp, Me.mnuZmianaMiasta, Me.mnuInterpretuj, Me.mnuRektyfikacja, Me.mnuRelokacja, Me.mnuDerywacja, Me.mnuNowy, Me.mnuMenu, Me.mnuInfo, Me.mnuCzas})
        Me.menuForm.Location = New System.Drawing.Point(0, 29)
        Me.menuForm.Name = "menuForm"
        Me.menuForm.RenderMode = System.Windows.Forms.ToolStripRenderMode.System
        Me.menuForm.Size = New System.Drawing.Size(994, 27)
        Me.menuForm.TabIndex = 7
        Me.menuForm.Visible = False
        '
        'imgDruk
        '
        Me.imgDruk.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.imgDruk.Image = CType(resources.GetObject("imgDruk.Image"), System.Drawing.Image)
        Me.imgDruk.ImageTransparentColor = System.Drawing.Color.Black
        Me.imgDruk.Name = "imgDruk"
        Me.imgDruk.Padding = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.imgDruk.Size = New System.Drawing.Size(24, 20)
        Me.imgDruk.Text = "Print"
        '
        'mnuDruk
        '
        Me.mnuDruk.Name = "mnuDruk"
        Me.mnuDruk.Padding = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.mnuDruk.Size = New System.Drawing.Size(40, 23)
        Me.mnuDruk.Text = "Druk"
        '
        'imgPDF
        '
        Me.imgPDF.AutoSize = False
        Me.imgPDF.Image = My.Resources.Resources.pdf
        Me.imgPDF.Name = "imgPDF"
        Me.imgPDF.Padding = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.imgPDF.Size = New System.Drawing.Size(19, 22)
        '
        'mnuKopia
        '
        Me.mnuKopia.Name = "mnuKopia"
        Me.mnuKopia.Padding = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.mnuKopia.Size = New System.Drawing.Size(45, 23)
        Me.mnuKopia.Text = "Kopia"
        '
        'mnuObraz
        '
        Me.mnuObraz.Name = "mnuObraz"
        Me.mnuObraz.Padding = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.mnuObraz.Size = New System.Drawing.Size(46, 23)
        Me.mnuObraz.Text = "Obraz"
        '
        'imgLupa
        '
        Me.imgLupa.Image = CType(resources.GetObject("imgLupa.Image"), System.Drawing.Image)
        Me.imgLupa.Name = "imgLupa"
        Me.imgLupa.Padding = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.imgLupa.Size = New System.Drawing.Size(24, 23)
        '
        'mnuAspekty
        '
        Me.mnuAspekty.Name = "mnuAspekty"
        Me.mnuAspekty.Padding = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.mnuAspekty.Size = New System.Drawing.Size(57, 23)
        Me.mnuAspekty.Text = "Aspekty"
        Me.mnuAspekty.Visible = False
        '
        'mnuKontynuacja
        '
        Me.mnuKontynuacja.Name = "mnuKontynuacja"
        Me.mnuKontynuacja.Padding = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.mnuKontynuacja.Size = New System.Drawing.Size(81, 23)
        Me.mnuKontynuacja.Text = "Kontynuacja"
        Me.mnuKontynuacja.Visible = False
        '
        'mnuHoroskop
        '
        Me.mnuHoroskop.Name = "mnuHoroskop"
        Me.mnuHoroskop.Padding = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.mnuHoroskop.Size = New System.Drawing.Size(67, 23)
        Me.mnuHoroskop.Text = "Horoskop"
        Me.mnuHoroskop.Visible = False
        '
        'mnuDyspozytorzy
        '
        Me.mnuDyspozytorzy.Name = "mnuDyspozytorzy"
        Me.mnuDyspozytorzy.Padding = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.mnuDyspozytorzy.Size = New System.Drawing.Size(85, 23)
        Me.mnuDyspozytorzy.Text = "Dyspozytorzy"
        Me.mnuDyspozytorzy.Visible = False
        '
        'mnuFigury
        '
        Me.mnuFigury.Name = "mnuFigury"
        Me.mnuFigury.Padding = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.mnuFigury.Size = New System.Drawing.Size(48, 23)
        Me.mnuFigury.Text = "Figury"
        Me.mnuFigury.Visible = False
        '
        'mnuSabianskie
        '
        Me.mnuSabianskie.Name = "mnuSabianskie"
        Me.mnuSabianskie.Padding = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.mnuSabianskie.Size = New System.Drawing.Size(70, 23)
        Me.mnuSabianskie.Text = "Sabiańskie"
        Me.mnuSabianskie.Visible = False
        '
        'mnuPoprzedni
        '
        Me.mnuPoprzedni.Name = "mnuPoprzedni"
        Me.mnuPoprzedni.Size = New System.Drawing.Size(72, 23)
        Me.mnuPoprzedni.Text = "Poprzedni"
        '
        'mnuNastepny
        '
        Me.mnuNastepny.Name = "mnuNastepny"
        Me.mnuNastepny.Size = New System.Drawing.Size(69, 23)
        Me.mnuNastepny.Text = "Następny"
        '
        'mnuDoradixu
        '
        Me.mnuDoradixu.Name = "mnuDoradixu"
        Me.mnuDoradixu.Size = New System.Drawing.Size(70, 23)
        Me.mnuDoradixu.Text = "Do radixu"
        '
        'mnuPowrot
        '
        Me.mnuPowrot.Name = "mnuPowrot"
        Me.mnuPowrot.Padding = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.mnuPowrot.Size = New System.Drawing.Size(53, 23)
        Me.mnuPowrot.Text = "Powrót"
        Me.mnuPowrot.Visible = False
        '
        'mnuZegAsp
        '
        Me.mnuZegAsp.Name = "mnuZegAsp"
        Me.mnuZegAsp.Padding = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.mnuZegAsp.Size = New System.Drawing.Size(93, 23)
        Me.mnuZegAsp.Text = "Pomiń aspekty"
        Me.mnuZegAsp.Visible = False
        '
        'mnuZmianaMiasta
        '
        Me.mnuZmianaMiasta.Name = "mnuZmianaMiasta"
        Me.mnuZmianaMiasta.Padding = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.mnuZmianaMiasta.Size = New System.Drawing.Size(120, 23)
        Me.mnuZmianaMiasta.Text = "Zmień Miejscowość"
        Me.mnuZmianaMiasta.Visible = False
        '
        'mnuInterpretuj
        '
        Me.mnuInterpretuj.Name = "mnuInterpretuj"
        Me.mnuInterpretuj.Padding = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.mnuInterpretuj.Size = New System.Drawing.Size(81, 23)
        Me.mnuInterpretuj.Text = "Interpretacje"
        '
        'mnuRektyfikacja
        '
        Me.mnuRektyfikacja.Enabled = False
        Me.mnuRektyfikacja.Name = "mnuRektyfikacja"
        Me.mnuRektyfikacja.Padding = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.mnuRektyfikacja.Size = New System.Drawing.Size(78, 23)
        Me.mnuRektyfikacja.Text = "Rektyfikacja"
        '
        'mnuRelokacja
        '
        Me.mnuRelokacja.Enabled = False
        Me.mnuRelokacja.Name = "mnuRelokacja"
        Me.mnuRelokacja.Padding = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.mnuRelokacja.Size = New System.Drawing.Size(65, 23)
        Me.mnuRelokacja.Text = "Relokacja"
        '
        'mnuDerywacja
        '
        Me.mnuDerywacja.Enabled = False
        Me.mnuDerywacja.Name = "mnuDerywacja"
        Me.mnuDerywacja.Padding = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.mnuDerywacja.Size = New System.Drawing.Size(69, 23)
        Me.mnuDerywacja.Text = "Derywacja"
        '
        'mnuNowy
        '
        Me.mnuNowy.Name = "mnuNowy"
        Me.mnuNowy.Padding = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.mnuNowy.Size = New System.Drawing.Size(46, 23)
        Me.mnuNowy.Text = "Nowy"
        Me.mnuNowy.Visible = False
        '
        'mnuMenu
        '
        Me.mnuMenu.Name = "mnuMenu"
        Me.mnuMenu.Padding = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.mnuMenu.Size = New System.Drawing.Size(46, 23)
        Me.mnuMenu.Text = "Menu"
        Me.mnuMenu.Visible = False
        '
        'mnuInfo
        '
        Me.mnuInfo.Name = "mnuInfo"
        Me.mnuInfo.Padding = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.mnuInfo.Size = New System.Drawing.Size(8, 23)
        Me.mnuInfo.Visible = False
        '
        'mnuCzas
        '
        Me.mnuCzas.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.mnuCzas.Name = "mnuCzas"
        Me.mnuCzas.Padding = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.mnuCzas.Size = New System.Drawing.Size(8, 23)
        Me.mnuCzas.Visible = False
        '
        'Timer1
        '
        Me.Timer1.Interval = 4
        '
        'lblSprawdzSpisy
        '
        Me.lblSprawdzSpisy.AutoSize = True
        Me.lblSprawdzSpisy.BackColor = System.Drawing.Color.Transparent
        Me.lblSprawdzSpisy.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblSprawdzSpisy.ForeColor = System.Drawing.Color.White
        Me.lblSprawdzSpisy.Location = New System.Drawing.Point(52, 110)
        Me.lblSprawdzSpisy.Name = "lblSprawdzSpisy"
        Me.lblSprawdzSpisy.Size = New System.Drawing.Size(0, 17)
        Me.lblSprawdzSpisy.TabIndex = 16
        Me.lblSprawdzSpisy.Visible = False
        '
        'ToolTip1
        '
        Me.ToolTip1.AutoPopDelay = 1000
        Me.ToolTip1.InitialDelay = 500
        Me.ToolTip1.ReshowDelay = 100
        '
        'Panel1
        '
        Me.Panel1.BackgroundImage = My.Resources.Resources.niebo0
        Me.Panel1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Panel1.Controls.Add(Me.picPluton)
        Me.Panel1.Controls.Add(Me.picNeptun)
        Me.Panel1.Controls.Add(Me.picUran)
        Me.Panel1.Controls.Add(Me.picSaturn)
        Me.Panel1.Controls.Add(Me.picJowisz)
        Me.Panel1.Controls.Add(Me.picMars)
        Me.Panel1.Controls.Add(Me.picWenus)
        Me.Panel1.Controls.Add(Me.picMerkury)
        Me.Panel1.Controls.Add(Me.picZiemia)
        Me.Panel1.Controls.Add(Me.picKsiężyc)
        Me.Panel1.Controls.Add(Me.picSłońce)
        Me.Panel1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Panel1.Location = New System.Drawing.Point(0, 60)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Panel1.Size = New System.Drawing.Size(995, 642)
        Me.Panel1.TabIndex = 41
        Me.Panel1.Visible = False
        '
        'picPluton
        '
        Me.picPluton.BackColor = System.Drawing.Color.Transparent
        Me.picPluton.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.picPluton.Image = CType(resources.GetObject("picPluton.Image"), System.Drawing.Image)
        Me.picPluton.Location = New System.Drawing.Point(875, 488)
        Me.picPluton.Name = "picPluton"
        Me.picPluton.Size = New System.Drawing.Size(16, 16)
        Me.picPluton.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picPluton.TabIndex = 10
        Me.picPluton.TabStop = False
        '
        'picNeptun
        '
        Me.picNeptun.BackColor = System.Drawing.Color.Transparent
        Me.picNeptun.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.picNeptun.Image = CType(resources.GetObject("picNeptun.Image"), System.Drawing.Image)
        Me.picNeptun.Location = New System.Drawing.Point(870, 180)
        Me.picNeptun.Name = "picNeptun"
        Me.picNeptun.Size = New System.Drawing.Size(24, 24)
        Me.picNeptun.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picNeptun.TabIndex = 9
        Me.picNeptun.TabStop = False
        '
        'picUran
        '
        Me.picUran.BackColor = System.Drawing.Color.Transparent
        Me.picUran.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.picUran.Image = CType(resources.GetObject("picUran.Image"), System.Drawing.Image)
        Me.picUran.Location = New System.Drawing.Point(614, 534)
        Me.picUran.Name = "picUran"
        Me.picUran.Size = New System.Drawing.Size(24, 24)
        Me.picUran.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picUran.TabIndex = 8
        Me.picUran.TabStop = False
        '
        'picSaturn
        '
        Me.picSaturn.BackColor = System.Drawing.Color.Transparent
        Me.picSaturn.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.picSaturn.Image = CType(resources.GetObject("picSaturn.Image"), System.Drawing.Image)
        Me.picSaturn.Location = New System.Drawing.Point(725, 159)
        Me.picSaturn.Name = "picSaturn"
        Me.picSaturn.Size = New System.Drawing.Size(48, 48)
        Me.picSaturn.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picSaturn.TabIndex = 7
        Me.picSaturn.TabStop = False
        '
        'picJowisz
        '
        Me.picJowisz.BackColor = System.Drawing.Color.Transparent
        Me.picJowisz.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.picJowisz.Image = CType(resources.GetObject("picJowisz.Image"), System.Drawing.Image)
        Me.picJowisz.Location = New System.Drawing.Point(421, 466)
        Me.picJowisz.Name = "picJowisz"
        Me.picJowisz.Size = New System.Drawing.Size(30, 30)
        Me.picJowisz.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picJowisz.TabIndex = 6
        Me.picJowisz.TabStop = False
        '
        'picMars
        '
        Me.picMars.BackColor = System.Drawing.Color.Transparent
        Me.picMars.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.picMars.Image = CType(resources.GetObject("picMars.Image"), System.Drawing.Image)
        Me.picMars.Location = New System.Drawing.Point(587, 210)
        Me.picMars.Name = "picMars"
        Me.picMars.Size = New System.Drawing.Size(16, 16)
        Me.picMars.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picMars.TabIndex = 5
        Me.picMars.TabStop = False
        '
        'picWenus
        '
        Me.picWenus.BackColor = System.Drawing.Color.Transparent
        Me.picWenus.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.picWenus.Image = CType(resources.GetObject("picWenus.Image"), System.Drawing.Image)
        Me.picWenus.Location = New System.Drawing.Point(425, 259)
        Me.picWenus.Name = "picWenus"
        Me.picWenus.Size = New System.Drawing.Size(16, 16)
        Me.picWenus.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picWenus.TabIndex = 4
        Me.picWenus.TabStop = False
        '
        'picMerkury
        '
        Me.picMerkury.BackColor = System.Drawing.Color.Transparent
        Me.picMerkury.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.picMerkury.Image = CType(resources.GetObject("picMerkury.Image"), System.Drawing.Image)
        Me.picMerkury.Location = New System.Drawing.Point(446, 281)
        Me.picMerkury.Name = "picMerkury"
        Me.picMerkury.Size = New System.Drawing.Size(16, 16)
        Me.picMerkury.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picMerkury.TabIndex = 3
        Me.picMerkury.TabStop = False
        '
        'picZiemia
        '
        Me.picZiemia.BackColor = System.Drawing.Color.Transparent
        Me.picZiemia.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.picZiemia.Image = CType(resources.GetObject("picZiemia.Image"), System.Drawing.Image)
        Me.picZiemia.Location = New System.Drawing.Point(397, 238)
        Me.picZiemia.Name = "picZiemia"
        Me.picZiemia.Size = New System.Drawing.Size(20, 20)
        Me.picZiemia.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picZiemia.TabIndex = 2
        Me.picZiemia.TabStop = False
        '
        'picKsiężyc
        '
        Me.picKsiężyc.BackColor = System.Drawing.Color.Transparent
        Me.picKsiężyc.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.picKsiężyc.Image = CType(resources.GetObject("picKsiężyc.Image"), System.Drawing.Image)
        Me.picKsiężyc.Location = New System.Drawing.Point(406, 233)
        Me.picKsiężyc.Name = "picKsiężyc"
        Me.picKsiężyc.Size = New System.Drawing.Size(12, 12)
        Me.picKsiężyc.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picKsiężyc.TabIndex = 1
        Me.picKsiężyc.TabStop = False
        Me.picKsiężyc.Visible = False
        '
        'picSłońce
        '
        Me.picSłońce.BackColor = System.Drawing.Color.Transparent
        Me.picSłońce.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.picSłońce.Image = CType(resources.GetObject("picSłońce.Image"), System.Drawing.Image)
        Me.picSłońce.Location = New System.Drawing.Point(474, 283)
        Me.picSłońce.Name = "picSłońce"
        Me.picSłońce.Size = New System.Drawing.Size(44, 44)
        Me.picSłońce.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picSłońce.TabIndex = 0
        Me.picSłońce.TabStop = False
        '
        'Timer2
        '
        Me.Timer2.Interval = 10
        '
        'Timer3
        '
        Me.Timer3.Interval = 1
        '
        'menuAstrolog2
        '
        Me.menuAstrolog2.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.menuAstrolog2.BackgroundImage = CType(resources.GetObject("menuAstrolog2.BackgroundImage"), System.Drawing.Image)
        Me.menuAstrolog2.Enabled = False
        Me.menuAstrolog2.Font = New System.Drawing.Font("Segoe UI", 11.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.menuAstrolog2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuTranOkres, Me.mnuZegar, Me.mnuZacma, Me.mnuKalendarz, Me.mnuPomoc, Me.mnuKonfiguracja, Me.mnuOpis, Me.mnuExit})
        Me.menuAstrolog2.Location = New System.Drawing.Point(0, 29)
        Me.menuAstrolog2.Name = "menuAstrolog2"
        Me.menuAstrolog2.Padding = New System.Windows.Forms.Padding(2)
        Me.menuAstrolog2.ShowItemToolTips = True
        Me.menuAstrolog2.Size = New System.Drawing.Size(994, 28)
        Me.menuAstrolog2.Stretch = False
        Me.menuAstrolog2.TabIndex = 43
        '
        'mnuTranOkres
        '
        Me.mnuTranOkres.Font = New System.Drawing.Font("Segoe UI", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.mnuTranOkres.ForeColor = System.Drawing.Color.Gold
        Me.mnuTranOkres.Name = "mnuTranOkres"
        Me.mnuTranOkres.Padding = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.mnuTranOkres.Size = New System.Drawing.Size(159, 24)
        Me.mnuTranOkres.Text = "Tranzyty tabelaryczne"
        '
        'mnuZegar
        '
        Me.mnuZegar.Font = New System.Drawing.Font("Segoe UI", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.mnuZegar.ForeColor = System.Drawing.Color.Gold
        Me.mnuZegar.Name = "mnuZegar"
        Me.mnuZegar.Padding = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.mnuZegar.Size = New System.Drawing.Size(148, 24)
        Me.mnuZegar.Text = "Zegar astrologiczny"
        '
        'mnuZacma
        '
        Me.mnuZacma.Font = New System.Drawing.Font("Segoe UI", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.mnuZacma.ForeColor = System.Drawing.Color.Gold
        Me.mnuZacma.Name = "mnuZacma"
        Me.mnuZacma.Padding = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.mnuZacma.Size = New System.Drawing.Size(134, 24)
        Me.mnuZacma.Text = "Zaćmienia Słońca"
        '
        'mnuKalendarz
        '
        Me.mnuKalendarz.Font = New System.Drawing.Font("Segoe UI", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.mnuKalendarz.ForeColor = System.Drawing.Color.Gold
        Me.mnuKalendarz.Name = "mnuKalendarz"
        Me.mnuKalendarz.Padding = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.mnuKalendarz.Size = New System.Drawing.Size(177, 24)
        Me.mnuKalendarz.Text = "Kalendarz efemerydalny"
        '
        'mnuPomoc
        '
        Me.mnuPomoc.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuSymbolikaPlanet, Me.mnuZnakiZodiaku, Me.mnuSymbolAspekty, Me.mnuSymbolFigury, Me.mnuAbout, Me.mnuOdczytPixeli})
        Me.mnuPomoc.Font = New System.Drawing.Font("Segoe UI", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.mnuPomoc.ForeColor = System.Drawing.Color.Gold
        Me.mnuPomoc.Name = "mnuPomoc"
        Me.mnuPomoc.Padding = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.mnuPomoc.Size = New System.Drawing.Size(62, 24)
        Me.mnuPomoc.Text = "Pomoc"
        '
        'mnuSymbolikaPlanet
        '
        Me.mnuSymbolikaPlanet.Name = "mnuSymbolikaPlanet"
        Me.mnuSymbolikaPlanet.Size = New System.Drawing.Size(257, 24)
        Me.mnuSymbolikaPlanet.Text = "Symbolika planet"
        '
        'mnuZnakiZodiaku
        '
        Me.mnuZnakiZodiaku.Name = "mnuZnakiZodiaku"
        Me.mnuZnakiZodiaku.Size = New System.Drawing.Size(257, 24)
        Me.mnuZnakiZodiaku.Text = "Symbolika znaków zodiaku"
        '
        'mnuSymbolAspekty
        '
        Me.mnuSymbolAspekty.Name = "mnuSymbolAspekty"
        Me.mnuSymbolAspekty.Size = New System.Drawing.Size(257, 24)
        Me.mnuSymbolAspekty.Text = "Symbolika aspektów"
        '
        'mnuSymbolFigury
        '
        Me.mnuSymbolFigury.Name = "mnuSymbolFigury"
        Me.mnuSymbolFigury.Size = New System.Drawing.Size(257, 24)
        Me.mnuSymbolFigury.Text = "Symbolika figur"
        '
        'mnuAbout
        '
        Me.mnuAbout.Name = "mnuAbout"
        Me.mnuAbout.Size = New System.Drawing.Size(257, 24)
        Me.mnuAbout.Text = "Informacja o programie"
        '
        'mnuOdczytPixeli
        '
        Me.mnuOdczytPixeli.Name = "mnuOdczytPixeli"
        Me.mnuOdczytPixeli.Size = New System.Drawing.Size(257, 24)
        Me.mnuOdczytPixeli.Text = "Odczyt rozdzielczości"
        '
        'mnuKonfiguracja
        '
        Me.mnuKonfiguracja.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuNasze, Me.mnuUzytkownika})
        Me.mnuKonfiguracja.Font = New System.Drawing.Font("Segoe UI", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.mnuKonfiguracja.ForeColor = System.Drawing.Color.Gold
        Me.mnuKonfiguracja.Name = "mnuKonfiguracja"
        Me.mnuKonfiguracja.Padding = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.mnuKonfiguracja.Size = New System.Drawing.Size(89, 24)
        Me.mnuKonfiguracja.Text = "Ustawienia"
        '
        'mnuNasze
        '
        Me.mnuNasze.Name = "mnuNasze"
        Me.mnuNasze.Size = New System.Drawing.Size(166, 24)
        Me.mnuNasze.Text = "Standardowe"
        '
        'mnuUzytkownika
        '
        Me.mnuUzytkownika.Name = "mnuUzytkownika"
        Me.mnuUzytkownika.Size = New System.Drawing.Size(166, 24)
        Me.mnuUzytkownika.Text = "Użytkownika"
        '
        'mnuOpis
        '
        Me.mnuOpis.BackgroundImage = CType(resources.GetObject("mnuOpis.BackgroundImage"), System.Drawing.Image)
        Me.mnuOpis.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Demo42ToolStripMenuItem, Me.AStrolog42ToolStripMenuItem})
        Me.mnuOpis.Font = New System.Drawing.Font("Segoe UI", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.mnuOpis.ForeColor = System.Drawing.Color.Gold
        Me.mnuOpis.Name = "mnuOpis"
        Me.mnuOpis.Padding = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.mnuOpis.Size = New System.Drawing.Size(117, 24)
        Me.mnuOpis.Text = "Opis programu"
        '
        'Demo42ToolStripMenuItem
        '
        Me.Demo42ToolStripMenuItem.Name = "Demo42ToolStripMenuItem"
        Me.Demo42ToolStripMenuItem.Size = New System.Drawing.Size(160, 24)
        Me.Demo42ToolStripMenuItem.Text = "Demo 4.2"
        '
        'AStrolog42ToolStripMenuItem
        '
        Me.AStrolog42ToolStripMenuItem.Name = "AStrolog42ToolStripMenuItem"
        Me.AStrolog42ToolStripMenuItem.Size = New System.Drawing.Size(160, 24)
        Me.AStrolog42ToolStripMenuItem.Text = "AStrolog 4.2"
        '
        'mnuExit
        '
        Me.mnuExit.Font = New System.Drawing.Font("Segoe UI", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.mnuExit.ForeColor = System.Drawing.Color.Gold
        Me.mnuExit.Name = "mnuExit"
        Me.mnuExit.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.mnuExit.Size = New System.Drawing.Size(66, 24)
        Me.mnuExit.Text = "Koniec"
        '
        'frmAstrolog
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.BackgroundImage = CType(resources.GetObject("$this.BackgroundImage"), System.Drawing.Image)
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ClientSize = New System.Drawing.Size(994, 671)
        Me.Controls.Add(Me.menuAstrolog2)
        Me.Controls.Add(Me.lblSprawdzSpisy)
        Me.Controls.Add(Me.menuForm)
        Me.Controls.Add(Me.menuAstrolog1)
        Me.Controls.Add(Me.Panel1)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.HelpButton = True
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.IsMdiContainer = True
        Me.MainMenuStrip = Me.menuAstrolog1
        Me.Name = "frmAstrolog"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "ASTROLOG 4.2   DEMO"
        Me.menuAstrolog1.ResumeLayout(False)
        Me.menuAstrolog1.PerformLayout()
        Me.menuForm.ResumeLayout(False)
        Me.menuForm.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        CType(Me.picPluton, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picNeptun, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picUran, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picSaturn, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picJowisz, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picMars, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picWenus, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picMerkury, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picZiemia, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picKsiężyc, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picSłońce, System.ComponentModel.ISupportInitialize).EndInit()
        Me.menuAstrolog2.ResumeLayout(False)
        Me.menuAstrolog2.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
