Partial Class frmUstawienia
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.cmdAkceptuj = New System.Windows.Forms.Button()
        Me.cmdAnuluj = New System.Windows.Forms.Button()
        Me.lblHoroskop = New System.Windows.Forms.Label()
        Me.panHoroskop = New System.Windows.Forms.Panel()
        Me.lblObliczenia = New System.Windows.Forms.Label()
        Me.panObliczenia = New System.Windows.Forms.Panel()
        Me.fraWładztwo = New System.Windows.Forms.GroupBox()
        Me.lblFormularze = New System.Windows.Forms.Label()
        Me.panForma = New System.Windows.Forms.Panel()
        Me.fraInterpretacje = New System.Windows.Forms.GroupBox()
        Me.fraDruk = New System.Windows.Forms.GroupBox()
        Me.fraDomy = New System.Windows.Forms.GroupBox()
        Me.lblKolorystyka = New System.Windows.Forms.Label()
        Me.lblWybór = New System.Windows.Forms.Label()
        Me.picWybór = New System.Windows.Forms.PictureBox()
        Me.cmdEkran = New System.Windows.Forms.Button()
        Me.picAspekty = New System.Windows.Forms.PictureBox()
        Me.chkAspektyDomy = New System.Windows.Forms.CheckBox()
        Me.chkDomyTran = New System.Windows.Forms.CheckBox()
        Me.chkLinieAsp = New System.Windows.Forms.CheckBox()
        Me.chkWycinanie = New System.Windows.Forms.CheckBox()
        Me.lblObiekty = New System.Windows.Forms.Label()
        Me.picObiekty = New System.Windows.Forms.PictureBox()
        Me.cmdObiekty = New System.Windows.Forms.Button()
        Me.lblZakres = New System.Windows.Forms.Label()
        Me.picZakres = New System.Windows.Forms.PictureBox()
        Me.cmdZakres = New System.Windows.Forms.Button()
        Me.fraStopnie = New System.Windows.Forms.GroupBox()
        Me.fraStylWed = New System.Windows.Forms.GroupBox()
        Me.optPlacidus = New System.Windows.Forms.RadioButton()
        Me.optKoch = New System.Windows.Forms.RadioButton()
        Me.optAlcabitius = New System.Windows.Forms.RadioButton()
        Me.optRegiomontanus = New System.Windows.Forms.RadioButton()
        Me.optPorfiriusz = New System.Windows.Forms.RadioButton()
        Me.optCampanus = New System.Windows.Forms.RadioButton()
        Me.optTopocentryczne = New System.Windows.Forms.RadioButton()
        Me.optOdAsc = New System.Windows.Forms.RadioButton()
        Me.optOdMC = New System.Windows.Forms.RadioButton()
        Me.optMyszLeon = New System.Windows.Forms.RadioButton()
        Me.optMyszSabian = New System.Windows.Forms.RadioButton()
        Me.optMyszNie = New System.Windows.Forms.RadioButton()
        Me.optN = New System.Windows.Forms.RadioButton()
        Me.optS = New System.Windows.Forms.RadioButton()
        Me.fraZodiak = New System.Windows.Forms.GroupBox()
        Me.fraWezel = New System.Windows.Forms.GroupBox()
        Me.fraTermy = New System.Windows.Forms.GroupBox()
        Me.fraCzasObliczen = New System.Windows.Forms.GroupBox()
        Me.fraCzasMiejscowy = New System.Windows.Forms.GroupBox()
        Me.chkGodzinaPlanetarna = New System.Windows.Forms.CheckBox()
        Me.chkSygnif = New System.Windows.Forms.CheckBox()
        Me.chkOOB = New System.Windows.Forms.CheckBox()
        Me.fraBiegJalowy = New System.Windows.Forms.GroupBox()
        Me.fraObliczeniaWedyjskie = New System.Windows.Forms.GroupBox()
        Me.optTropikalny = New System.Windows.Forms.RadioButton()
        Me.optSyderyczny = New System.Windows.Forms.RadioButton()
        Me.cboAyanamsa = New System.Windows.Forms.ComboBox()
        Me.optWezełSredni = New System.Windows.Forms.RadioButton()
        Me.optWezełPrawdziwy = New System.Windows.Forms.RadioButton()
        Me.optEgipskie = New System.Windows.Forms.RadioButton()
        Me.optPtolemejskie = New System.Windows.Forms.RadioButton()
        Me.optRzeczywisty = New System.Windows.Forms.RadioButton()
        Me.optEfemeryd = New System.Windows.Forms.RadioButton()
        Me.chkSekundy = New System.Windows.Forms.CheckBox()
        Me.optSredni = New System.Windows.Forms.RadioButton()
        Me.optPrawdziwy = New System.Windows.Forms.RadioButton()
        Me.optJalowyNie = New System.Windows.Forms.RadioButton()
        Me.optJalowyTak = New System.Windows.Forms.RadioButton()
        Me.cboJalowy = New System.Windows.Forms.ComboBox()
        Me.optDevisional = New System.Windows.Forms.RadioButton()
        Me.optDasha = New System.Windows.Forms.RadioButton()
        Me.optDashas = New System.Windows.Forms.RadioButton()
        Me.cboDashas = New System.Windows.Forms.ComboBox()
        Me.optPojedyncze = New System.Windows.Forms.RadioButton()
        Me.optPodwojne = New System.Windows.Forms.RadioButton()
        Me.optTradycyjne = New System.Windows.Forms.RadioButton()
        Me.optDefiniowane = New System.Windows.Forms.RadioButton()
        Me.fraKolorystyka = New System.Windows.Forms.GroupBox()
        Me.fraOrientacja = New System.Windows.Forms.GroupBox()
        Me.chkCentruj = New System.Windows.Forms.CheckBox()
        Me.chkStylXP = New System.Windows.Forms.CheckBox()
        Me.fraAnimacja = New System.Windows.Forms.GroupBox()
        Me.fraSkala = New System.Windows.Forms.GroupBox()
        Me.fraPixele = New System.Windows.Forms.GroupBox()
        Me.cmdOpcjeMenu = New System.Windows.Forms.Button()
        Me.lblWzorzec = New System.Windows.Forms.Button()
        Me.lblWzór = New System.Windows.Forms.Label()
        Me.cmdFormularz = New System.Windows.Forms.Button()
        Me.txtPamiec = New System.Windows.Forms.TextBox()
        Me.txtDane = New System.Windows.Forms.TextBox()
        Me.txtMiasta = New System.Windows.Forms.TextBox()
        Me.txtCzas = New System.Windows.Forms.TextBox()
        Me.optPion = New System.Windows.Forms.RadioButton()
        Me.optPoziom = New System.Windows.Forms.RadioButton()
        Me.optAnimacjaTak = New System.Windows.Forms.RadioButton()
        Me.optAnimacjaNie = New System.Windows.Forms.RadioButton()
        Me.lblSkala = New System.Windows.Forms.Label()
        Me.lblZalecana = New System.Windows.Forms.Label()
        Me.lblRozdzielczosc = New System.Windows.Forms.Label()
        Me.lblSkalaTekstu = New System.Windows.Forms.Label()
        Me.lblwSkali = New System.Windows.Forms.Label()
        Me.lblSortRad = New System.Windows.Forms.Label()
        Me.cboInterpretRad = New System.Windows.Forms.ComboBox()
        Me.lblSortOkres = New System.Windows.Forms.Label()
        Me.cboInterpretTra = New System.Windows.Forms.ComboBox()
        Me.optDrukKolor = New System.Windows.Forms.RadioButton()
        Me.optDrukMono = New System.Windows.Forms.RadioButton()
        Me.chkPDF = New System.Windows.Forms.CheckBox()
        Me.panHoroskop.SuspendLayout()
        Me.panObliczenia.SuspendLayout()
        Me.fraWładztwo.SuspendLayout()
        Me.panForma.SuspendLayout()
        Me.fraInterpretacje.SuspendLayout()
        Me.fraDruk.SuspendLayout()
        Me.fraDomy.SuspendLayout()
        Me.fraStopnie.SuspendLayout()
        Me.fraStylWed.SuspendLayout()
        Me.fraZodiak.SuspendLayout()
        Me.fraWezel.SuspendLayout()
        Me.fraTermy.SuspendLayout()
        Me.fraCzasObliczen.SuspendLayout()
        Me.fraCzasMiejscowy.SuspendLayout()
        Me.fraBiegJalowy.SuspendLayout()
        Me.fraObliczeniaWedyjskie.SuspendLayout()
        Me.fraKolorystyka.SuspendLayout()
        Me.fraOrientacja.SuspendLayout()
        Me.fraAnimacja.SuspendLayout()
        Me.fraSkala.SuspendLayout()
        Me.fraPixele.SuspendLayout()
        CType(Me.picWybór, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picAspekty, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picObiekty, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picZakres, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'cmdAkceptuj
        '
        Me.cmdAkceptuj.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.cmdAkceptuj.Location = New System.Drawing.Point(832, 642)
        Me.cmdAkceptuj.Name = "cmdAkceptuj"
        Me.cmdAkceptuj.Size = New System.Drawing.Size(150, 34)
        Me.cmdAkceptuj.TabIndex = 0
        Me.cmdAkceptuj.Text = "Akceptuj"
        '
        'cmdAnuluj
        '
        Me.cmdAnuluj.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.cmdAnuluj.Location = New System.Drawing.Point(8, 642)
        Me.cmdAnuluj.Name = "cmdAnuluj"
        Me.cmdAnuluj.Size = New System.Drawing.Size(150, 34)
        Me.cmdAnuluj.TabIndex = 1
        Me.cmdAnuluj.Text = "Anuluj"
        '
        'lblHoroskop
        '
        Me.lblHoroskop.BackColor = System.Drawing.Color.Transparent
        Me.lblHoroskop.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblHoroskop.Location = New System.Drawing.Point(8, 6)
        Me.lblHoroskop.Name = "lblHoroskop"
        Me.lblHoroskop.Size = New System.Drawing.Size(320, 22)
        Me.lblHoroskop.TabIndex = 2
        Me.lblHoroskop.Text = "HOROSKOP"
        Me.lblHoroskop.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'panHoroskop
        '
        Me.panHoroskop.BackColor = System.Drawing.Color.Transparent
        Me.panHoroskop.Controls.Add(Me.fraDomy)
        Me.panHoroskop.Controls.Add(Me.lblKolorystyka)
        Me.panHoroskop.Controls.Add(Me.lblWybór)
        Me.panHoroskop.Controls.Add(Me.picWybór)
        Me.panHoroskop.Controls.Add(Me.cmdEkran)
        Me.panHoroskop.Controls.Add(Me.picAspekty)
        Me.panHoroskop.Controls.Add(Me.chkAspektyDomy)
        Me.panHoroskop.Controls.Add(Me.chkDomyTran)
        Me.panHoroskop.Controls.Add(Me.chkLinieAsp)
        Me.panHoroskop.Controls.Add(Me.chkWycinanie)
        Me.panHoroskop.Controls.Add(Me.lblObiekty)
        Me.panHoroskop.Controls.Add(Me.picObiekty)
        Me.panHoroskop.Controls.Add(Me.cmdObiekty)
        Me.panHoroskop.Controls.Add(Me.lblZakres)
        Me.panHoroskop.Controls.Add(Me.picZakres)
        Me.panHoroskop.Controls.Add(Me.cmdZakres)
        Me.panHoroskop.Controls.Add(Me.fraStopnie)
        Me.panHoroskop.Controls.Add(Me.fraStylWed)
        Me.panHoroskop.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.panHoroskop.Location = New System.Drawing.Point(8, 30)
        Me.panHoroskop.Name = "panHoroskop"
        Me.panHoroskop.Size = New System.Drawing.Size(320, 600)
        Me.panHoroskop.TabIndex = 3
        '
        'lblObliczenia
        '
        Me.lblObliczenia.BackColor = System.Drawing.Color.Transparent
        Me.lblObliczenia.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblObliczenia.Location = New System.Drawing.Point(335, 6)
        Me.lblObliczenia.Name = "lblObliczenia"
        Me.lblObliczenia.Size = New System.Drawing.Size(320, 22)
        Me.lblObliczenia.TabIndex = 4
        Me.lblObliczenia.Text = "OBLICZENIA"
        Me.lblObliczenia.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'panObliczenia
        '
        Me.panObliczenia.BackColor = System.Drawing.Color.Transparent
        Me.panObliczenia.Controls.Add(Me.fraZodiak)
        Me.panObliczenia.Controls.Add(Me.fraWezel)
        Me.panObliczenia.Controls.Add(Me.fraTermy)
        Me.panObliczenia.Controls.Add(Me.fraCzasObliczen)
        Me.panObliczenia.Controls.Add(Me.fraCzasMiejscowy)
        Me.panObliczenia.Controls.Add(Me.chkGodzinaPlanetarna)
        Me.panObliczenia.Controls.Add(Me.chkSygnif)
        Me.panObliczenia.Controls.Add(Me.chkOOB)
        Me.panObliczenia.Controls.Add(Me.fraBiegJalowy)
        Me.panObliczenia.Controls.Add(Me.fraObliczeniaWedyjskie)
        Me.panObliczenia.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.panObliczenia.Location = New System.Drawing.Point(335, 30)
        Me.panObliczenia.Name = "panObliczenia"
        Me.panObliczenia.Size = New System.Drawing.Size(320, 520)
        Me.panObliczenia.TabIndex = 5
        '
        'fraWładztwo
        '
        Me.fraWładztwo.BackColor = System.Drawing.Color.Transparent
        Me.fraWładztwo.Controls.Add(Me.optPojedyncze)
        Me.fraWładztwo.Controls.Add(Me.optPodwojne)
        Me.fraWładztwo.Controls.Add(Me.optTradycyjne)
        Me.fraWładztwo.Controls.Add(Me.optDefiniowane)
        Me.fraWładztwo.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.fraWładztwo.Location = New System.Drawing.Point(335, 554)
        Me.fraWładztwo.Name = "fraWładztwo"
        Me.fraWładztwo.Size = New System.Drawing.Size(320, 76)
        Me.fraWładztwo.TabIndex = 6
        Me.fraWładztwo.Text = "Władztwo planet"
        '
        'lblFormularze
        '
        Me.lblFormularze.BackColor = System.Drawing.Color.Transparent
        Me.lblFormularze.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblFormularze.Location = New System.Drawing.Point(662, 6)
        Me.lblFormularze.Name = "lblFormularze"
        Me.lblFormularze.Size = New System.Drawing.Size(320, 22)
        Me.lblFormularze.TabIndex = 7
        Me.lblFormularze.Text = "FORMULARZE"
        Me.lblFormularze.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'panForma
        '
        Me.panForma.BackColor = System.Drawing.Color.Transparent
        Me.panForma.Controls.Add(Me.fraKolorystyka)
        Me.panForma.Controls.Add(Me.fraOrientacja)
        Me.panForma.Controls.Add(Me.chkCentruj)
        Me.panForma.Controls.Add(Me.chkStylXP)
        Me.panForma.Controls.Add(Me.fraAnimacja)
        Me.panForma.Controls.Add(Me.fraSkala)
        Me.panForma.Controls.Add(Me.fraPixele)
        Me.panForma.Controls.Add(Me.cmdOpcjeMenu)
        Me.panForma.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.panForma.Location = New System.Drawing.Point(662, 30)
        Me.panForma.Name = "panForma"
        Me.panForma.Size = New System.Drawing.Size(320, 386)
        Me.panForma.TabIndex = 8
        '
        'fraInterpretacje
        '
        Me.fraInterpretacje.BackColor = System.Drawing.Color.Transparent
        Me.fraInterpretacje.Controls.Add(Me.lblSortRad)
        Me.fraInterpretacje.Controls.Add(Me.cboInterpretRad)
        Me.fraInterpretacje.Controls.Add(Me.lblSortOkres)
        Me.fraInterpretacje.Controls.Add(Me.cboInterpretTra)
        Me.fraInterpretacje.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.fraInterpretacje.Location = New System.Drawing.Point(662, 420)
        Me.fraInterpretacje.Name = "fraInterpretacje"
        Me.fraInterpretacje.Size = New System.Drawing.Size(320, 124)
        Me.fraInterpretacje.TabIndex = 9
        Me.fraInterpretacje.Text = "Interpretacje"
        '
        'fraDruk
        '
        Me.fraDruk.BackColor = System.Drawing.Color.Transparent
        Me.fraDruk.Controls.Add(Me.optDrukKolor)
        Me.fraDruk.Controls.Add(Me.optDrukMono)
        Me.fraDruk.Controls.Add(Me.chkPDF)
        Me.fraDruk.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.fraDruk.Location = New System.Drawing.Point(662, 550)
        Me.fraDruk.Name = "fraDruk"
        Me.fraDruk.Size = New System.Drawing.Size(320, 80)
        Me.fraDruk.TabIndex = 10
        Me.fraDruk.Text = "Wydruk"
        '
        'fraDomy
        '
        Me.fraDomy.Controls.Add(Me.optPlacidus)
        Me.fraDomy.Controls.Add(Me.optKoch)
        Me.fraDomy.Controls.Add(Me.optAlcabitius)
        Me.fraDomy.Controls.Add(Me.optRegiomontanus)
        Me.fraDomy.Controls.Add(Me.optPorfiriusz)
        Me.fraDomy.Controls.Add(Me.optCampanus)
        Me.fraDomy.Controls.Add(Me.optTopocentryczne)
        Me.fraDomy.Controls.Add(Me.optOdAsc)
        Me.fraDomy.Controls.Add(Me.optOdMC)
        Me.fraDomy.Location = New System.Drawing.Point(0, 0)
        Me.fraDomy.Name = "fraDomy"
        Me.fraDomy.Size = New System.Drawing.Size(320, 124)
        Me.fraDomy.TabIndex = 0
        Me.fraDomy.Text = "Układ domów"
        '
        'lblKolorystyka
        '
        Me.lblKolorystyka.Location = New System.Drawing.Point(0, 130)
        Me.lblKolorystyka.Name = "lblKolorystyka"
        Me.lblKolorystyka.Size = New System.Drawing.Size(320, 20)
        Me.lblKolorystyka.TabIndex = 1
        Me.lblKolorystyka.Text = "Kolorystyka ekranu horoskopu"
        '
        'lblWybór
        '
        Me.lblWybór.Location = New System.Drawing.Point(4, 156)
        Me.lblWybór.Name = "lblWybór"
        Me.lblWybór.Size = New System.Drawing.Size(24, 22)
        Me.lblWybór.TabIndex = 2
        Me.lblWybór.Text = "1"
        Me.lblWybór.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'picWybór
        '
        Me.picWybór.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.picWybór.Location = New System.Drawing.Point(0, 152)
        Me.picWybór.Name = "picWybór"
        Me.picWybór.Size = New System.Drawing.Size(160, 186)
        Me.picWybór.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.picWybór.TabIndex = 3
        '
        'cmdEkran
        '
        Me.cmdEkran.Location = New System.Drawing.Point(168, 152)
        Me.cmdEkran.Name = "cmdEkran"
        Me.cmdEkran.Size = New System.Drawing.Size(152, 30)
        Me.cmdEkran.TabIndex = 4
        Me.cmdEkran.Text = "Kolor ekranu"
        '
        'picAspekty
        '
        Me.picAspekty.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.picAspekty.Location = New System.Drawing.Point(168, 188)
        Me.picAspekty.Name = "picAspekty"
        Me.picAspekty.Size = New System.Drawing.Size(152, 24)
        Me.picAspekty.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.picAspekty.TabIndex = 5
        '
        'chkAspektyDomy
        '
        Me.chkAspektyDomy.Location = New System.Drawing.Point(168, 220)
        Me.chkAspektyDomy.Name = "chkAspektyDomy"
        Me.chkAspektyDomy.Size = New System.Drawing.Size(152, 22)
        Me.chkAspektyDomy.TabIndex = 6
        Me.chkAspektyDomy.Text = "Aspekty do domów"
        '
        'chkDomyTran
        '
        Me.chkDomyTran.Location = New System.Drawing.Point(168, 244)
        Me.chkDomyTran.Name = "chkDomyTran"
        Me.chkDomyTran.Size = New System.Drawing.Size(152, 22)
        Me.chkDomyTran.TabIndex = 7
        Me.chkDomyTran.Text = "Domy tranzytowe"
        '
        'chkLinieAsp
        '
        Me.chkLinieAsp.Location = New System.Drawing.Point(168, 268)
        Me.chkLinieAsp.Name = "chkLinieAsp"
        Me.chkLinieAsp.Size = New System.Drawing.Size(152, 22)
        Me.chkLinieAsp.TabIndex = 8
        Me.chkLinieAsp.Text = "Linie aspektów"
        '
        'chkWycinanie
        '
        Me.chkWycinanie.Location = New System.Drawing.Point(168, 292)
        Me.chkWycinanie.Name = "chkWycinanie"
        Me.chkWycinanie.Size = New System.Drawing.Size(152, 22)
        Me.chkWycinanie.TabIndex = 9
        Me.chkWycinanie.Text = "Wycinanie portretów"
        '
        'lblObiekty
        '
        Me.lblObiekty.Location = New System.Drawing.Point(0, 346)
        Me.lblObiekty.Name = "lblObiekty"
        Me.lblObiekty.Size = New System.Drawing.Size(156, 20)
        Me.lblObiekty.TabIndex = 10
        Me.lblObiekty.Text = "Wyświetlane obiekty"
        '
        'picObiekty
        '
        Me.picObiekty.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.picObiekty.Location = New System.Drawing.Point(0, 368)
        Me.picObiekty.Name = "picObiekty"
        Me.picObiekty.Size = New System.Drawing.Size(156, 60)
        Me.picObiekty.TabIndex = 11
        '
        'cmdObiekty
        '
        Me.cmdObiekty.Location = New System.Drawing.Point(0, 432)
        Me.cmdObiekty.Name = "cmdObiekty"
        Me.cmdObiekty.Size = New System.Drawing.Size(156, 28)
        Me.cmdObiekty.TabIndex = 12
        Me.cmdObiekty.Text = "Obiekty"
        '
        'lblZakres
        '
        Me.lblZakres.Location = New System.Drawing.Point(164, 346)
        Me.lblZakres.Name = "lblZakres"
        Me.lblZakres.Size = New System.Drawing.Size(156, 20)
        Me.lblZakres.TabIndex = 13
        Me.lblZakres.Text = "Zakres aspektów"
        '
        'picZakres
        '
        Me.picZakres.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.picZakres.Location = New System.Drawing.Point(164, 368)
        Me.picZakres.Name = "picZakres"
        Me.picZakres.Size = New System.Drawing.Size(156, 60)
        Me.picZakres.TabIndex = 14
        '
        'cmdZakres
        '
        Me.cmdZakres.Location = New System.Drawing.Point(164, 432)
        Me.cmdZakres.Name = "cmdZakres"
        Me.cmdZakres.Size = New System.Drawing.Size(156, 28)
        Me.cmdZakres.TabIndex = 15
        Me.cmdZakres.Text = "Zakres"
        '
        'fraStopnie
        '
        Me.fraStopnie.Controls.Add(Me.optMyszLeon)
        Me.fraStopnie.Controls.Add(Me.optMyszSabian)
        Me.fraStopnie.Controls.Add(Me.optMyszNie)
        Me.fraStopnie.Location = New System.Drawing.Point(0, 468)
        Me.fraStopnie.Name = "fraStopnie"
        Me.fraStopnie.Size = New System.Drawing.Size(156, 100)
        Me.fraStopnie.TabIndex = 16
        Me.fraStopnie.Text = "Stopnie pod myszką"
        '
        'fraStylWed
        '
        Me.fraStylWed.Controls.Add(Me.optN)
        Me.fraStylWed.Controls.Add(Me.optS)
        Me.fraStylWed.Location = New System.Drawing.Point(164, 468)
        Me.fraStylWed.Name = "fraStylWed"
        Me.fraStylWed.Size = New System.Drawing.Size(156, 100)
        Me.fraStylWed.TabIndex = 17
        Me.fraStylWed.Text = "Styl wedyjski"
        '
        'optPlacidus
        '
        Me.optPlacidus.Checked = True
        Me.optPlacidus.Location = New System.Drawing.Point(10, 20)
        Me.optPlacidus.Name = "optPlacidus"
        Me.optPlacidus.Size = New System.Drawing.Size(150, 20)
        Me.optPlacidus.TabIndex = 0
        Me.optPlacidus.Text = "Placidus"
        '
        'optKoch
        '
        Me.optKoch.Location = New System.Drawing.Point(10, 40)
        Me.optKoch.Name = "optKoch"
        Me.optKoch.Size = New System.Drawing.Size(150, 20)
        Me.optKoch.TabIndex = 1
        Me.optKoch.Text = "Koch"
        '
        'optAlcabitius
        '
        Me.optAlcabitius.Location = New System.Drawing.Point(10, 60)
        Me.optAlcabitius.Name = "optAlcabitius"
        Me.optAlcabitius.Size = New System.Drawing.Size(150, 20)
        Me.optAlcabitius.TabIndex = 2
        Me.optAlcabitius.Text = "Alcabitius"
        '
        'optRegiomontanus
        '
        Me.optRegiomontanus.Location = New System.Drawing.Point(10, 80)
        Me.optRegiomontanus.Name = "optRegiomontanus"
        Me.optRegiomontanus.Size = New System.Drawing.Size(150, 20)
        Me.optRegiomontanus.TabIndex = 3
        Me.optRegiomontanus.Text = "Regiomontanus"
        '
        'optPorfiriusz
        '
        Me.optPorfiriusz.Location = New System.Drawing.Point(10, 100)
        Me.optPorfiriusz.Name = "optPorfiriusz"
        Me.optPorfiriusz.Size = New System.Drawing.Size(150, 20)
        Me.optPorfiriusz.TabIndex = 4
        Me.optPorfiriusz.Text = "Porfiriusz"
        '
        'optCampanus
        '
        Me.optCampanus.Location = New System.Drawing.Point(165, 20)
        Me.optCampanus.Name = "optCampanus"
        Me.optCampanus.Size = New System.Drawing.Size(150, 20)
        Me.optCampanus.TabIndex = 5
        Me.optCampanus.Text = "Campanus"
        '
        'optTopocentryczne
        '
        Me.optTopocentryczne.Location = New System.Drawing.Point(165, 40)
        Me.optTopocentryczne.Name = "optTopocentryczne"
        Me.optTopocentryczne.Size = New System.Drawing.Size(150, 20)
        Me.optTopocentryczne.TabIndex = 6
        Me.optTopocentryczne.Text = "Topocentryczne"
        '
        'optOdAsc
        '
        Me.optOdAsc.Location = New System.Drawing.Point(165, 60)
        Me.optOdAsc.Name = "optOdAsc"
        Me.optOdAsc.Size = New System.Drawing.Size(150, 20)
        Me.optOdAsc.TabIndex = 7
        Me.optOdAsc.Text = "Równe od Asc"
        '
        'optOdMC
        '
        Me.optOdMC.Location = New System.Drawing.Point(165, 80)
        Me.optOdMC.Name = "optOdMC"
        Me.optOdMC.Size = New System.Drawing.Size(150, 20)
        Me.optOdMC.TabIndex = 8
        Me.optOdMC.Text = "Równe od MC"
        '
        'optMyszLeon
        '
        Me.optMyszLeon.Checked = True
        Me.optMyszLeon.Location = New System.Drawing.Point(10, 20)
        Me.optMyszLeon.Name = "optMyszLeon"
        Me.optMyszLeon.Size = New System.Drawing.Size(140, 22)
        Me.optMyszLeon.TabIndex = 0
        Me.optMyszLeon.Text = "Leon"
        '
        'optMyszSabian
        '
        Me.optMyszSabian.Location = New System.Drawing.Point(10, 44)
        Me.optMyszSabian.Name = "optMyszSabian"
        Me.optMyszSabian.Size = New System.Drawing.Size(140, 22)
        Me.optMyszSabian.TabIndex = 1
        Me.optMyszSabian.Text = "Sabian"
        '
        'optMyszNie
        '
        Me.optMyszNie.Location = New System.Drawing.Point(10, 68)
        Me.optMyszNie.Name = "optMyszNie"
        Me.optMyszNie.Size = New System.Drawing.Size(140, 22)
        Me.optMyszNie.TabIndex = 2
        Me.optMyszNie.Text = "Brak"
        '
        'optN
        '
        Me.optN.Location = New System.Drawing.Point(10, 20)
        Me.optN.Name = "optN"
        Me.optN.Size = New System.Drawing.Size(140, 22)
        Me.optN.TabIndex = 0
        Me.optN.Text = "Północny"
        '
        'optS
        '
        Me.optS.Checked = True
        Me.optS.Location = New System.Drawing.Point(10, 44)
        Me.optS.Name = "optS"
        Me.optS.Size = New System.Drawing.Size(140, 22)
        Me.optS.TabIndex = 1
        Me.optS.Text = "Południowy"
        '
        'fraZodiak
        '
        Me.fraZodiak.Controls.Add(Me.optTropikalny)
        Me.fraZodiak.Controls.Add(Me.optSyderyczny)
        Me.fraZodiak.Controls.Add(Me.cboAyanamsa)
        Me.fraZodiak.Location = New System.Drawing.Point(0, 0)
        Me.fraZodiak.Name = "fraZodiak"
        Me.fraZodiak.Size = New System.Drawing.Size(320, 76)
        Me.fraZodiak.TabIndex = 0
        Me.fraZodiak.Text = "Zodiak"
        '
        'fraWezel
        '
        Me.fraWezel.Controls.Add(Me.optWezełSredni)
        Me.fraWezel.Controls.Add(Me.optWezełPrawdziwy)
        Me.fraWezel.Location = New System.Drawing.Point(0, 80)
        Me.fraWezel.Name = "fraWezel"
        Me.fraWezel.Size = New System.Drawing.Size(320, 50)
        Me.fraWezel.TabIndex = 1
        Me.fraWezel.Text = "Węzeł księżycowy"
        '
        'fraTermy
        '
        Me.fraTermy.Controls.Add(Me.optEgipskie)
        Me.fraTermy.Controls.Add(Me.optPtolemejskie)
        Me.fraTermy.Location = New System.Drawing.Point(0, 134)
        Me.fraTermy.Name = "fraTermy"
        Me.fraTermy.Size = New System.Drawing.Size(320, 50)
        Me.fraTermy.TabIndex = 2
        Me.fraTermy.Text = "Termy"
        '
        'fraCzasObliczen
        '
        Me.fraCzasObliczen.Controls.Add(Me.optRzeczywisty)
        Me.fraCzasObliczen.Controls.Add(Me.optEfemeryd)
        Me.fraCzasObliczen.Controls.Add(Me.chkSekundy)
        Me.fraCzasObliczen.Location = New System.Drawing.Point(0, 188)
        Me.fraCzasObliczen.Name = "fraCzasObliczen"
        Me.fraCzasObliczen.Size = New System.Drawing.Size(320, 74)
        Me.fraCzasObliczen.TabIndex = 3
        Me.fraCzasObliczen.Text = "Czas obliczeń"
        '
        'fraCzasMiejscowy
        '
        Me.fraCzasMiejscowy.Controls.Add(Me.optSredni)
        Me.fraCzasMiejscowy.Controls.Add(Me.optPrawdziwy)
        Me.fraCzasMiejscowy.Location = New System.Drawing.Point(0, 266)
        Me.fraCzasMiejscowy.Name = "fraCzasMiejscowy"
        Me.fraCzasMiejscowy.Size = New System.Drawing.Size(320, 50)
        Me.fraCzasMiejscowy.TabIndex = 4
        Me.fraCzasMiejscowy.Text = "Czas słoneczny miejscowy"
        '
        'chkGodzinaPlanetarna
        '
        Me.chkGodzinaPlanetarna.Location = New System.Drawing.Point(4, 320)
        Me.chkGodzinaPlanetarna.Name = "chkGodzinaPlanetarna"
        Me.chkGodzinaPlanetarna.Size = New System.Drawing.Size(156, 22)
        Me.chkGodzinaPlanetarna.TabIndex = 5
        Me.chkGodzinaPlanetarna.Text = "Godzina planetarna"
        '
        'chkSygnif
        '
        Me.chkSygnif.Location = New System.Drawing.Point(164, 320)
        Me.chkSygnif.Name = "chkSygnif"
        Me.chkSygnif.Size = New System.Drawing.Size(156, 22)
        Me.chkSygnif.TabIndex = 6
        Me.chkSygnif.Text = "Sygnifikatory"
        '
        'chkOOB
        '
        Me.chkOOB.Location = New System.Drawing.Point(4, 344)
        Me.chkOOB.Name = "chkOOB"
        Me.chkOOB.Size = New System.Drawing.Size(312, 22)
        Me.chkOOB.TabIndex = 7
        Me.chkOOB.Text = "Planety poza granicą deklinacji (OOB)"
        '
        'fraBiegJalowy
        '
        Me.fraBiegJalowy.Controls.Add(Me.optJalowyNie)
        Me.fraBiegJalowy.Controls.Add(Me.optJalowyTak)
        Me.fraBiegJalowy.Controls.Add(Me.cboJalowy)
        Me.fraBiegJalowy.Location = New System.Drawing.Point(0, 370)
        Me.fraBiegJalowy.Name = "fraBiegJalowy"
        Me.fraBiegJalowy.Size = New System.Drawing.Size(320, 76)
        Me.fraBiegJalowy.TabIndex = 8
        Me.fraBiegJalowy.Text = "Bieg jałowy Księżyca"
        '
        'fraObliczeniaWedyjskie
        '
        Me.fraObliczeniaWedyjskie.Controls.Add(Me.optDevisional)
        Me.fraObliczeniaWedyjskie.Controls.Add(Me.optDasha)
        Me.fraObliczeniaWedyjskie.Controls.Add(Me.optDashas)
        Me.fraObliczeniaWedyjskie.Controls.Add(Me.cboDashas)
        Me.fraObliczeniaWedyjskie.Location = New System.Drawing.Point(0, 450)
        Me.fraObliczeniaWedyjskie.Name = "fraObliczeniaWedyjskie"
        Me.fraObliczeniaWedyjskie.Size = New System.Drawing.Size(320, 70)
        Me.fraObliczeniaWedyjskie.TabIndex = 9
        Me.fraObliczeniaWedyjskie.Text = "Obliczenia wedyjskie"
        '
        'optTropikalny
        '
        Me.optTropikalny.Checked = True
        Me.optTropikalny.Location = New System.Drawing.Point(10, 20)
        Me.optTropikalny.Name = "optTropikalny"
        Me.optTropikalny.Size = New System.Drawing.Size(145, 22)
        Me.optTropikalny.TabIndex = 0
        Me.optTropikalny.Text = "Tropikalny"
        '
        'optSyderyczny
        '
        Me.optSyderyczny.Location = New System.Drawing.Point(165, 20)
        Me.optSyderyczny.Name = "optSyderyczny"
        Me.optSyderyczny.Size = New System.Drawing.Size(145, 22)
        Me.optSyderyczny.TabIndex = 1
        Me.optSyderyczny.Text = "Syderyczny"
        '
        'cboAyanamsa
        '
        Me.cboAyanamsa.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboAyanamsa.Items.AddRange(New Object() {"Lahiri", "Krishnamurti", "B.V.Raman", "Fagan-Bradley", "Galaktyczny Równik 5° Sag"})
        Me.cboAyanamsa.Location = New System.Drawing.Point(10, 46)
        Me.cboAyanamsa.Name = "cboAyanamsa"
        Me.cboAyanamsa.Size = New System.Drawing.Size(300, 24)
        Me.cboAyanamsa.TabIndex = 2
        '
        'optWezełSredni
        '
        Me.optWezełSredni.Checked = True
        Me.optWezełSredni.Location = New System.Drawing.Point(10, 20)
        Me.optWezełSredni.Name = "optWezełSredni"
        Me.optWezełSredni.Size = New System.Drawing.Size(145, 22)
        Me.optWezełSredni.TabIndex = 0
        Me.optWezełSredni.Text = "Średni"
        '
        'optWezełPrawdziwy
        '
        Me.optWezełPrawdziwy.Location = New System.Drawing.Point(165, 20)
        Me.optWezełPrawdziwy.Name = "optWezełPrawdziwy"
        Me.optWezełPrawdziwy.Size = New System.Drawing.Size(145, 22)
        Me.optWezełPrawdziwy.TabIndex = 1
        Me.optWezełPrawdziwy.Text = "Prawdziwy"
        '
        'optEgipskie
        '
        Me.optEgipskie.Checked = True
        Me.optEgipskie.Location = New System.Drawing.Point(10, 20)
        Me.optEgipskie.Name = "optEgipskie"
        Me.optEgipskie.Size = New System.Drawing.Size(145, 22)
        Me.optEgipskie.TabIndex = 0
        Me.optEgipskie.Text = "Egipskie"
        '
        'optPtolemejskie
        '
        Me.optPtolemejskie.Location = New System.Drawing.Point(165, 20)
        Me.optPtolemejskie.Name = "optPtolemejskie"
        Me.optPtolemejskie.Size = New System.Drawing.Size(145, 22)
        Me.optPtolemejskie.TabIndex = 1
        Me.optPtolemejskie.Text = "Ptolemejskie"
        '
        'optRzeczywisty
        '
        Me.optRzeczywisty.Checked = True
        Me.optRzeczywisty.Location = New System.Drawing.Point(10, 20)
        Me.optRzeczywisty.Name = "optRzeczywisty"
        Me.optRzeczywisty.Size = New System.Drawing.Size(145, 22)
        Me.optRzeczywisty.TabIndex = 0
        Me.optRzeczywisty.Text = "Rzeczywisty"
        '
        'optEfemeryd
        '
        Me.optEfemeryd.Location = New System.Drawing.Point(165, 20)
        Me.optEfemeryd.Name = "optEfemeryd"
        Me.optEfemeryd.Size = New System.Drawing.Size(145, 22)
        Me.optEfemeryd.TabIndex = 1
        Me.optEfemeryd.Text = "Efemerydalny"
        '
        'chkSekundy
        '
        Me.chkSekundy.Location = New System.Drawing.Point(10, 46)
        Me.chkSekundy.Name = "chkSekundy"
        Me.chkSekundy.Size = New System.Drawing.Size(300, 22)
        Me.chkSekundy.TabIndex = 2
        Me.chkSekundy.Text = "Liczenie sekund"
        '
        'optSredni
        '
        Me.optSredni.Checked = True
        Me.optSredni.Location = New System.Drawing.Point(10, 20)
        Me.optSredni.Name = "optSredni"
        Me.optSredni.Size = New System.Drawing.Size(145, 22)
        Me.optSredni.TabIndex = 0
        Me.optSredni.Text = "Średni"
        '
        'optPrawdziwy
        '
        Me.optPrawdziwy.Location = New System.Drawing.Point(165, 20)
        Me.optPrawdziwy.Name = "optPrawdziwy"
        Me.optPrawdziwy.Size = New System.Drawing.Size(145, 22)
        Me.optPrawdziwy.TabIndex = 1
        Me.optPrawdziwy.Text = "Prawdziwy"
        '
        'optJalowyNie
        '
        Me.optJalowyNie.Location = New System.Drawing.Point(10, 20)
        Me.optJalowyNie.Name = "optJalowyNie"
        Me.optJalowyNie.Size = New System.Drawing.Size(145, 22)
        Me.optJalowyNie.TabIndex = 0
        Me.optJalowyNie.Text = "Nie"
        '
        'optJalowyTak
        '
        Me.optJalowyTak.Checked = True
        Me.optJalowyTak.Location = New System.Drawing.Point(165, 20)
        Me.optJalowyTak.Name = "optJalowyTak"
        Me.optJalowyTak.Size = New System.Drawing.Size(145, 22)
        Me.optJalowyTak.TabIndex = 1
        Me.optJalowyTak.Text = "Tak"
        '
        'cboJalowy
        '
        Me.cboJalowy.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboJalowy.Items.AddRange(New Object() {"Półsekstyl i kwinkunks Nie", "Kwinkunks Tak", "Półsekstyl i kwinkunks Tak"})
        Me.cboJalowy.Location = New System.Drawing.Point(10, 46)
        Me.cboJalowy.Name = "cboJalowy"
        Me.cboJalowy.Size = New System.Drawing.Size(300, 24)
        Me.cboJalowy.TabIndex = 2
        '
        'optDevisional
        '
        Me.optDevisional.Checked = True
        Me.optDevisional.Location = New System.Drawing.Point(10, 20)
        Me.optDevisional.Name = "optDevisional"
        Me.optDevisional.Size = New System.Drawing.Size(180, 22)
        Me.optDevisional.TabIndex = 0
        Me.optDevisional.Text = "Diagramy podziałowe"
        '
        'optDasha
        '
        Me.optDasha.Location = New System.Drawing.Point(195, 20)
        Me.optDasha.Name = "optDasha"
        Me.optDasha.Size = New System.Drawing.Size(115, 22)
        Me.optDasha.TabIndex = 1
        Me.optDasha.Text = "Dasze"
        '
        'optDashas
        '
        Me.optDashas.Location = New System.Drawing.Point(10, 44)
        Me.optDashas.Name = "optDashas"
        Me.optDashas.Size = New System.Drawing.Size(180, 22)
        Me.optDashas.TabIndex = 2
        Me.optDashas.Text = "Dasze od planety:"
        '
        'cboDashas
        '
        Me.cboDashas.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboDashas.Items.AddRange(New Object() {"SU", "MO", "MA", "ME", "JU", "VE", "SA", "RA", "KE"})
        Me.cboDashas.Location = New System.Drawing.Point(195, 43)
        Me.cboDashas.Name = "cboDashas"
        Me.cboDashas.Size = New System.Drawing.Size(60, 24)
        Me.cboDashas.TabIndex = 3
        '
        'optPojedyncze
        '
        Me.optPojedyncze.Checked = True
        Me.optPojedyncze.Location = New System.Drawing.Point(10, 20)
        Me.optPojedyncze.Name = "optPojedyncze"
        Me.optPojedyncze.Size = New System.Drawing.Size(145, 22)
        Me.optPojedyncze.TabIndex = 0
        Me.optPojedyncze.Text = "Pojedyncze"
        '
        'optPodwojne
        '
        Me.optPodwojne.Location = New System.Drawing.Point(165, 20)
        Me.optPodwojne.Name = "optPodwojne"
        Me.optPodwojne.Size = New System.Drawing.Size(145, 22)
        Me.optPodwojne.TabIndex = 1
        Me.optPodwojne.Text = "Podwójne"
        '
        'optTradycyjne
        '
        Me.optTradycyjne.Location = New System.Drawing.Point(10, 46)
        Me.optTradycyjne.Name = "optTradycyjne"
        Me.optTradycyjne.Size = New System.Drawing.Size(145, 22)
        Me.optTradycyjne.TabIndex = 2
        Me.optTradycyjne.Text = "Tradycyjne"
        '
        'optDefiniowane
        '
        Me.optDefiniowane.Location = New System.Drawing.Point(165, 46)
        Me.optDefiniowane.Name = "optDefiniowane"
        Me.optDefiniowane.Size = New System.Drawing.Size(145, 22)
        Me.optDefiniowane.TabIndex = 3
        Me.optDefiniowane.Text = "Definiowane"
        '
        'fraKolorystyka
        '
        Me.fraKolorystyka.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.fraKolorystyka.Controls.Add(Me.lblWzorzec)
        Me.fraKolorystyka.Controls.Add(Me.lblWzór)
        Me.fraKolorystyka.Controls.Add(Me.cmdFormularz)
        Me.fraKolorystyka.Controls.Add(Me.txtPamiec)
        Me.fraKolorystyka.Controls.Add(Me.txtDane)
        Me.fraKolorystyka.Controls.Add(Me.txtMiasta)
        Me.fraKolorystyka.Controls.Add(Me.txtCzas)
        Me.fraKolorystyka.Location = New System.Drawing.Point(0, 0)
        Me.fraKolorystyka.Name = "fraKolorystyka"
        Me.fraKolorystyka.Size = New System.Drawing.Size(320, 112)
        Me.fraKolorystyka.TabIndex = 0
        Me.fraKolorystyka.Text = "Kolorystyka formularzy"
        '
        'fraOrientacja
        '
        Me.fraOrientacja.Controls.Add(Me.optPion)
        Me.fraOrientacja.Controls.Add(Me.optPoziom)
        Me.fraOrientacja.Location = New System.Drawing.Point(0, 116)
        Me.fraOrientacja.Name = "fraOrientacja"
        Me.fraOrientacja.Size = New System.Drawing.Size(320, 50)
        Me.fraOrientacja.TabIndex = 1
        Me.fraOrientacja.Text = "Orientacja koła horoskopu"
        '
        'chkCentruj
        '
        Me.chkCentruj.Location = New System.Drawing.Point(4, 170)
        Me.chkCentruj.Name = "chkCentruj"
        Me.chkCentruj.Size = New System.Drawing.Size(312, 22)
        Me.chkCentruj.TabIndex = 2
        Me.chkCentruj.Text = "Centrowanie koła horoskopu"
        '
        'chkStylXP
        '
        Me.chkStylXP.Location = New System.Drawing.Point(4, 194)
        Me.chkStylXP.Name = "chkStylXP"
        Me.chkStylXP.Size = New System.Drawing.Size(312, 22)
        Me.chkStylXP.TabIndex = 3
        Me.chkStylXP.Text = "Styl XP formularzy"
        '
        'fraAnimacja
        '
        Me.fraAnimacja.Controls.Add(Me.optAnimacjaTak)
        Me.fraAnimacja.Controls.Add(Me.optAnimacjaNie)
        Me.fraAnimacja.Location = New System.Drawing.Point(0, 220)
        Me.fraAnimacja.Name = "fraAnimacja"
        Me.fraAnimacja.Size = New System.Drawing.Size(320, 50)
        Me.fraAnimacja.TabIndex = 4
        Me.fraAnimacja.Text = "Animacja"
        '
        'fraSkala
        '
        Me.fraSkala.Controls.Add(Me.lblSkala)
        Me.fraSkala.Controls.Add(Me.lblZalecana)
        Me.fraSkala.Location = New System.Drawing.Point(0, 274)
        Me.fraSkala.Name = "fraSkala"
        Me.fraSkala.Size = New System.Drawing.Size(156, 72)
        Me.fraSkala.TabIndex = 5
        Me.fraSkala.Text = "Skala tekstu"
        '
        'fraPixele
        '
        Me.fraPixele.Controls.Add(Me.lblRozdzielczosc)
        Me.fraPixele.Controls.Add(Me.lblSkalaTekstu)
        Me.fraPixele.Controls.Add(Me.lblwSkali)
        Me.fraPixele.Location = New System.Drawing.Point(164, 274)
        Me.fraPixele.Name = "fraPixele"
        Me.fraPixele.Size = New System.Drawing.Size(156, 72)
        Me.fraPixele.TabIndex = 6
        Me.fraPixele.Text = "Rozdzielczość ekranu"
        '
        'cmdOpcjeMenu
        '
        Me.cmdOpcjeMenu.Location = New System.Drawing.Point(0, 352)
        Me.cmdOpcjeMenu.Name = "cmdOpcjeMenu"
        Me.cmdOpcjeMenu.Size = New System.Drawing.Size(320, 30)
        Me.cmdOpcjeMenu.TabIndex = 7
        Me.cmdOpcjeMenu.Text = "Ustawienia zapisywane w menu"
        '
        'lblWzorzec
        '
        Me.lblWzorzec.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lblWzorzec.Location = New System.Drawing.Point(10, 20)
        Me.lblWzorzec.Name = "lblWzorzec"
        Me.lblWzorzec.Size = New System.Drawing.Size(100, 26)
        Me.lblWzorzec.TabIndex = 0
        Me.lblWzorzec.Text = "Wzorzec"
        '
        'lblWzór
        '
        Me.lblWzór.Location = New System.Drawing.Point(116, 20)
        Me.lblWzór.Name = "lblWzór"
        Me.lblWzór.Size = New System.Drawing.Size(30, 26)
        Me.lblWzór.TabIndex = 1
        Me.lblWzór.Text = "1"
        Me.lblWzór.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'cmdFormularz
        '
        Me.cmdFormularz.Location = New System.Drawing.Point(152, 20)
        Me.cmdFormularz.Name = "cmdFormularz"
        Me.cmdFormularz.Size = New System.Drawing.Size(158, 26)
        Me.cmdFormularz.TabIndex = 2
        Me.cmdFormularz.Text = "Zmień kolorystykę"
        '
        'txtPamiec
        '
        Me.txtPamiec.Location = New System.Drawing.Point(10, 52)
        Me.txtPamiec.Name = "txtPamiec"
        Me.txtPamiec.ReadOnly = True
        Me.txtPamiec.Size = New System.Drawing.Size(145, 22)
        Me.txtPamiec.TabIndex = 3
        Me.txtPamiec.Text = "Pamięć"
        '
        'txtDane
        '
        Me.txtDane.Location = New System.Drawing.Point(165, 52)
        Me.txtDane.Name = "txtDane"
        Me.txtDane.ReadOnly = True
        Me.txtDane.Size = New System.Drawing.Size(145, 22)
        Me.txtDane.TabIndex = 4
        Me.txtDane.Text = "Dane"
        '
        'txtMiasta
        '
        Me.txtMiasta.Location = New System.Drawing.Point(10, 80)
        Me.txtMiasta.Name = "txtMiasta"
        Me.txtMiasta.ReadOnly = True
        Me.txtMiasta.Size = New System.Drawing.Size(145, 22)
        Me.txtMiasta.TabIndex = 5
        Me.txtMiasta.Text = "Miasta"
        '
        'txtCzas
        '
        Me.txtCzas.Location = New System.Drawing.Point(165, 80)
        Me.txtCzas.Name = "txtCzas"
        Me.txtCzas.ReadOnly = True
        Me.txtCzas.Size = New System.Drawing.Size(145, 22)
        Me.txtCzas.TabIndex = 6
        Me.txtCzas.Text = "Czas"
        '
        'optPion
        '
        Me.optPion.Checked = True
        Me.optPion.Location = New System.Drawing.Point(10, 20)
        Me.optPion.Name = "optPion"
        Me.optPion.Size = New System.Drawing.Size(145, 22)
        Me.optPion.TabIndex = 0
        Me.optPion.Text = "Pionowa"
        '
        'optPoziom
        '
        Me.optPoziom.Location = New System.Drawing.Point(165, 20)
        Me.optPoziom.Name = "optPoziom"
        Me.optPoziom.Size = New System.Drawing.Size(145, 22)
        Me.optPoziom.TabIndex = 1
        Me.optPoziom.Text = "Pozioma"
        '
        'optAnimacjaTak
        '
        Me.optAnimacjaTak.Checked = True
        Me.optAnimacjaTak.Location = New System.Drawing.Point(10, 20)
        Me.optAnimacjaTak.Name = "optAnimacjaTak"
        Me.optAnimacjaTak.Size = New System.Drawing.Size(145, 22)
        Me.optAnimacjaTak.TabIndex = 0
        Me.optAnimacjaTak.Text = "Tak"
        '
        'optAnimacjaNie
        '
        Me.optAnimacjaNie.Location = New System.Drawing.Point(165, 20)
        Me.optAnimacjaNie.Name = "optAnimacjaNie"
        Me.optAnimacjaNie.Size = New System.Drawing.Size(145, 22)
        Me.optAnimacjaNie.TabIndex = 1
        Me.optAnimacjaNie.Text = "Nie"
        '
        'lblSkala
        '
        Me.lblSkala.Location = New System.Drawing.Point(8, 20)
        Me.lblSkala.Name = "lblSkala"
        Me.lblSkala.Size = New System.Drawing.Size(140, 22)
        Me.lblSkala.TabIndex = 0
        Me.lblSkala.Text = "100 %"
        '
        'lblZalecana
        '
        Me.lblZalecana.Location = New System.Drawing.Point(8, 44)
        Me.lblZalecana.Name = "lblZalecana"
        Me.lblZalecana.Size = New System.Drawing.Size(140, 22)
        Me.lblZalecana.TabIndex = 1
        Me.lblZalecana.Text = "zalecana 100 %"
        '
        'lblRozdzielczosc
        '
        Me.lblRozdzielczosc.Location = New System.Drawing.Point(8, 18)
        Me.lblRozdzielczosc.Name = "lblRozdzielczosc"
        Me.lblRozdzielczosc.Size = New System.Drawing.Size(140, 17)
        Me.lblRozdzielczosc.TabIndex = 0
        '
        'lblSkalaTekstu
        '
        Me.lblSkalaTekstu.Location = New System.Drawing.Point(8, 35)
        Me.lblSkalaTekstu.Name = "lblSkalaTekstu"
        Me.lblSkalaTekstu.Size = New System.Drawing.Size(140, 17)
        Me.lblSkalaTekstu.TabIndex = 1
        Me.lblSkalaTekstu.Text = "w skali tekstu:"
        '
        'lblwSkali
        '
        Me.lblwSkali.Location = New System.Drawing.Point(8, 52)
        Me.lblwSkali.Name = "lblwSkali"
        Me.lblwSkali.Size = New System.Drawing.Size(140, 17)
        Me.lblwSkali.TabIndex = 2
        '
        'lblSortRad
        '
        Me.lblSortRad.Location = New System.Drawing.Point(10, 20)
        Me.lblSortRad.Name = "lblSortRad"
        Me.lblSortRad.Size = New System.Drawing.Size(300, 20)
        Me.lblSortRad.TabIndex = 0
        Me.lblSortRad.Text = "Horoskop radix:"
        '
        'cboInterpretRad
        '
        Me.cboInterpretRad.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboInterpretRad.Items.AddRange(New Object() {"Sortowanie tematyczne", "Sortowanie planetarne"})
        Me.cboInterpretRad.Location = New System.Drawing.Point(10, 40)
        Me.cboInterpretRad.Name = "cboInterpretRad"
        Me.cboInterpretRad.Size = New System.Drawing.Size(300, 24)
        Me.cboInterpretRad.TabIndex = 1
        '
        'lblSortOkres
        '
        Me.lblSortOkres.Location = New System.Drawing.Point(10, 68)
        Me.lblSortOkres.Name = "lblSortOkres"
        Me.lblSortOkres.Size = New System.Drawing.Size(300, 20)
        Me.lblSortOkres.TabIndex = 2
        Me.lblSortOkres.Text = "Horoskopy okresowe:"
        '
        'cboInterpretTra
        '
        Me.cboInterpretTra.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboInterpretTra.Items.AddRange(New Object() {"Sortowanie chronologiczne", "Sortowanie planetarne", "Sortowanie planetarno-chronologiczne"})
        Me.cboInterpretTra.Location = New System.Drawing.Point(10, 88)
        Me.cboInterpretTra.Name = "cboInterpretTra"
        Me.cboInterpretTra.Size = New System.Drawing.Size(300, 24)
        Me.cboInterpretTra.TabIndex = 3
        '
        'optDrukKolor
        '
        Me.optDrukKolor.Checked = True
        Me.optDrukKolor.Location = New System.Drawing.Point(10, 20)
        Me.optDrukKolor.Name = "optDrukKolor"
        Me.optDrukKolor.Size = New System.Drawing.Size(145, 22)
        Me.optDrukKolor.TabIndex = 0
        Me.optDrukKolor.Text = "Kolorowy"
        '
        'optDrukMono
        '
        Me.optDrukMono.Location = New System.Drawing.Point(165, 20)
        Me.optDrukMono.Name = "optDrukMono"
        Me.optDrukMono.Size = New System.Drawing.Size(145, 22)
        Me.optDrukMono.TabIndex = 1
        Me.optDrukMono.Text = "Monochromatyczny"
        '
        'chkPDF
        '
        Me.chkPDF.Location = New System.Drawing.Point(10, 48)
        Me.chkPDF.Name = "chkPDF"
        Me.chkPDF.Size = New System.Drawing.Size(300, 22)
        Me.chkPDF.TabIndex = 2
        Me.chkPDF.Text = "Zapis wydruku do PDF"
        '
        'frmUstawienia
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ClientSize = New System.Drawing.Size(990, 687)
        Me.ControlBox = False
        Me.Controls.Add(Me.cmdAkceptuj)
        Me.Controls.Add(Me.cmdAnuluj)
        Me.Controls.Add(Me.lblHoroskop)
        Me.Controls.Add(Me.panHoroskop)
        Me.Controls.Add(Me.lblObliczenia)
        Me.Controls.Add(Me.panObliczenia)
        Me.Controls.Add(Me.fraWładztwo)
        Me.Controls.Add(Me.lblFormularze)
        Me.Controls.Add(Me.panForma)
        Me.Controls.Add(Me.fraInterpretacje)
        Me.Controls.Add(Me.fraDruk)
        Me.ForeColor = System.Drawing.Color.White
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "frmUstawienia"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Ustawienia"
        Me.panHoroskop.ResumeLayout(False)
        Me.panObliczenia.ResumeLayout(False)
        Me.fraWładztwo.ResumeLayout(False)
        Me.panForma.ResumeLayout(False)
        Me.fraInterpretacje.ResumeLayout(False)
        Me.fraDruk.ResumeLayout(False)
        Me.fraDomy.ResumeLayout(False)
        Me.fraStopnie.ResumeLayout(False)
        Me.fraStylWed.ResumeLayout(False)
        Me.fraZodiak.ResumeLayout(False)
        Me.fraWezel.ResumeLayout(False)
        Me.fraTermy.ResumeLayout(False)
        Me.fraCzasObliczen.ResumeLayout(False)
        Me.fraCzasMiejscowy.ResumeLayout(False)
        Me.fraBiegJalowy.ResumeLayout(False)
        Me.fraObliczeniaWedyjskie.ResumeLayout(False)
        Me.fraKolorystyka.ResumeLayout(False)
        Me.fraOrientacja.ResumeLayout(False)
        Me.fraAnimacja.ResumeLayout(False)
        Me.fraSkala.ResumeLayout(False)
        Me.fraPixele.ResumeLayout(False)
        CType(Me.picWybór, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picAspekty, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picObiekty, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picZakres, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lblFormularze As System.Windows.Forms.Label
    Public WithEvents cmdAkceptuj As System.Windows.Forms.Button
    Public WithEvents cmdAnuluj As System.Windows.Forms.Button
    Friend WithEvents chkStylXP As System.Windows.Forms.CheckBox
    Friend WithEvents chkCentruj As System.Windows.Forms.CheckBox
    Friend WithEvents fraCzasMiejscowy As System.Windows.Forms.GroupBox
    Friend WithEvents optSredni As System.Windows.Forms.RadioButton
    Friend WithEvents optPrawdziwy As System.Windows.Forms.RadioButton
    Friend WithEvents panForma As System.Windows.Forms.Panel
    Friend WithEvents fraOrientacja As System.Windows.Forms.GroupBox
    Friend WithEvents optPion As System.Windows.Forms.RadioButton
    Friend WithEvents optPoziom As System.Windows.Forms.RadioButton
    Friend WithEvents lblHoroskop As System.Windows.Forms.Label
    Friend WithEvents fraDomy As System.Windows.Forms.GroupBox
    Friend WithEvents optOdAsc As System.Windows.Forms.RadioButton
    Friend WithEvents optTopocentryczne As System.Windows.Forms.RadioButton
    Friend WithEvents optCampanus As System.Windows.Forms.RadioButton
    Friend WithEvents optPorfiriusz As System.Windows.Forms.RadioButton
    Friend WithEvents optKoch As System.Windows.Forms.RadioButton
    Friend WithEvents optPlacidus As System.Windows.Forms.RadioButton
    Friend WithEvents optRegiomontanus As System.Windows.Forms.RadioButton
    Friend WithEvents fraZodiak As System.Windows.Forms.GroupBox
    Friend WithEvents optTropikalny As System.Windows.Forms.RadioButton
    Friend WithEvents optSyderyczny As System.Windows.Forms.RadioButton
    Friend WithEvents lblObliczenia As System.Windows.Forms.Label
    Friend WithEvents fraStopnie As System.Windows.Forms.GroupBox
    Friend WithEvents optMyszNie As System.Windows.Forms.RadioButton
    Friend WithEvents optMyszLeon As System.Windows.Forms.RadioButton
    Friend WithEvents optMyszSabian As System.Windows.Forms.RadioButton
    Friend WithEvents fraTermy As System.Windows.Forms.GroupBox
    Friend WithEvents optEgipskie As System.Windows.Forms.RadioButton
    Friend WithEvents optPtolemejskie As System.Windows.Forms.RadioButton
    Friend WithEvents fraWezel As System.Windows.Forms.GroupBox
    Friend WithEvents optWezełSredni As System.Windows.Forms.RadioButton
    Friend WithEvents optWezełPrawdziwy As System.Windows.Forms.RadioButton
    Friend WithEvents picWybór As System.Windows.Forms.PictureBox
    Public WithEvents txtCzas As System.Windows.Forms.TextBox
    Friend WithEvents cmdFormularz As System.Windows.Forms.Button
    Public WithEvents txtPamiec As System.Windows.Forms.TextBox
    Public WithEvents txtDane As System.Windows.Forms.TextBox
    Friend WithEvents lblWzorzec As System.Windows.Forms.Button
    Public WithEvents txtMiasta As System.Windows.Forms.TextBox
    Friend WithEvents optOdMC As System.Windows.Forms.RadioButton
    Public WithEvents cboAyanamsa As System.Windows.Forms.ComboBox
    Friend WithEvents fraBiegJalowy As System.Windows.Forms.GroupBox
    Friend WithEvents optJalowyTak As System.Windows.Forms.RadioButton
    Friend WithEvents optJalowyNie As System.Windows.Forms.RadioButton
    Friend WithEvents fraKolorystyka As System.Windows.Forms.GroupBox
    Public WithEvents cboJalowy As System.Windows.Forms.ComboBox
    Friend WithEvents fraAnimacja As System.Windows.Forms.GroupBox
    Friend WithEvents optAnimacjaTak As System.Windows.Forms.RadioButton
    Friend WithEvents optAnimacjaNie As System.Windows.Forms.RadioButton
    Friend WithEvents fraSkala As System.Windows.Forms.GroupBox
    Friend WithEvents lblRozdzielczosc As System.Windows.Forms.Label
    Friend WithEvents panObliczenia As System.Windows.Forms.Panel
    Friend WithEvents chkSygnif As System.Windows.Forms.CheckBox
    Friend WithEvents chkGodzinaPlanetarna As System.Windows.Forms.CheckBox
    Friend WithEvents chkAspektyDomy As System.Windows.Forms.CheckBox
    Friend WithEvents chkLinieAsp As System.Windows.Forms.CheckBox
    Friend WithEvents chkDomyTran As System.Windows.Forms.CheckBox
    Friend WithEvents chkWycinanie As System.Windows.Forms.CheckBox
    Friend WithEvents picObiekty As System.Windows.Forms.PictureBox
    Friend WithEvents cmdZakres As System.Windows.Forms.Button
    Friend WithEvents cmdObiekty As System.Windows.Forms.Button
    Friend WithEvents cmdEkran As System.Windows.Forms.Button
    Friend WithEvents lblObiekty As System.Windows.Forms.Label
    Friend WithEvents lblZakres As System.Windows.Forms.Label
    Friend WithEvents panHoroskop As System.Windows.Forms.Panel
    Friend WithEvents fraPixele As System.Windows.Forms.GroupBox
    Friend WithEvents fraInterpretacje As System.Windows.Forms.GroupBox
    Public WithEvents cboInterpretRad As System.Windows.Forms.ComboBox
    Friend WithEvents fraWładztwo As System.Windows.Forms.GroupBox
    Friend WithEvents optDefiniowane As System.Windows.Forms.RadioButton
    Friend WithEvents optPodwojne As System.Windows.Forms.RadioButton
    Friend WithEvents optTradycyjne As System.Windows.Forms.RadioButton
    Friend WithEvents optPojedyncze As System.Windows.Forms.RadioButton
End Class
