' Partial form class that holds the settings window's controls and a set of private flags, byte
' codes and arrays; the constructor creates the controls through InitializeComponent, and Dispose
' releases the components container before the base form cleans up.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmUstawienia
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Controls are declared WithEvents so that any method with a Handles clause on them is wired
    ''' up automatically whenever a control instance is assigned to the field.
    ''' </summary>
    Friend WithEvents fraDruk As System.Windows.Forms.GroupBox
    Friend WithEvents optDrukKolor As System.Windows.Forms.RadioButton
    Friend WithEvents optDrukMono As System.Windows.Forms.RadioButton
    Friend WithEvents lblSkala As System.Windows.Forms.Label
    Friend WithEvents lblZalecana As System.Windows.Forms.Label
    Friend WithEvents lblSortOkres As System.Windows.Forms.Label
    Friend WithEvents lblSortRad As System.Windows.Forms.Label
    Friend WithEvents picAspekty As System.Windows.Forms.PictureBox
    Friend WithEvents lblWybór As System.Windows.Forms.Label
    Friend WithEvents picZakres As System.Windows.Forms.PictureBox
    Friend WithEvents lblWzór As System.Windows.Forms.Label
    Friend WithEvents fraObliczeniaWedyjskie As System.Windows.Forms.GroupBox
    Friend WithEvents lblwSkali As System.Windows.Forms.Label
    Friend WithEvents lblSkalaTekstu As System.Windows.Forms.Label
    Friend WithEvents optAlcabitius As System.Windows.Forms.RadioButton
    Friend WithEvents optDasha As System.Windows.Forms.RadioButton
    Friend WithEvents optDevisional As System.Windows.Forms.RadioButton
    Friend WithEvents optStylS As System.Windows.Forms.RadioButton
    Friend WithEvents fraStylWed As System.Windows.Forms.GroupBox
    Friend WithEvents optN As System.Windows.Forms.RadioButton
    Friend WithEvents optS As System.Windows.Forms.RadioButton
    Friend WithEvents fraCzasObliczen As System.Windows.Forms.GroupBox
    Friend WithEvents optEfemeryd As System.Windows.Forms.RadioButton
    Friend WithEvents optRzeczywisty As System.Windows.Forms.RadioButton
    Friend WithEvents optDashas As System.Windows.Forms.RadioButton
    Friend WithEvents chkPDF As System.Windows.Forms.CheckBox
    Friend WithEvents chkSekundy As System.Windows.Forms.CheckBox
    Friend WithEvents chkOOB As System.Windows.Forms.CheckBox
    Friend WithEvents lblKolorystyka As System.Windows.Forms.Label

    ''' <summary>
    ''' This is the only flag here that starts True; every other Boolean field begins False, wejscie
    ''' through its explicit initializer and the rest by default.
    ''' </summary>
    Private blokuj As Boolean = True        'Brak refreshu
    Private zmianaZakresu As Boolean 'Kolorowanie tekstów
    Private zmianaWed As Boolean     'Uaktualnienie opcji skali wedyjskiej
    Private wejscie As Boolean = False       'Wymuszone wejscie do form
    Private skalaFormy As Boolean    'Skalowanie formularzy (z pliku muszki)
    Private zmianaFormy As Boolean   'Kolorowanie formularza
    Private zmianaKoloru As Boolean  'Kolorowanie strony horoskopu
    Private zmianaObiektów As Boolean  'Zmiana viewers
    ''' <summary>
    ''' An upper bound of 106 gives each of these five parallel arrays 107 slots, indices 0 to 106;
    ''' kartaF holds Single values while the other four hold Integer.
    ''' </summary>
    Private kartaL(106) As Integer   'Pozycje Obiektow
    Private kartaW(106) As Integer
    Private kartaT(106) As Integer
    Private kartaH(106) As Integer
    Private kartaF(106) As Single
    Private kolZywPam As Boolean     'Kolory linii żywiołów
    Private kolAspPam As Boolean     'Kolory linii aspektow
    Private terPam As Boolean        'Plik z termami
    ''' <summary>
    ''' Byte fields can only hold codes from 0 to 255; with default checked arithmetic, assigning a
    ''' value outside that range raises an OverflowException.
    ''' </summary>
    Private tloPam As Byte          'Tło ekranu
    Private kolFormPam As Byte       'Kolory formularza
    Private asmaPam As Boolean       'Zginanie trendów
    Private władPam As Short         'Władztwo
    Private wednum As Byte           'Numer wybranej Ayanamsy
    Private spiszakresPam As String  'Sprawa zakresów - przechowanie

    ''' <summary>
    ''' InitializeComponent must run first, because until it does every control field above is
    ''' Nothing.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' When disposing is False the call comes from finalization, so the managed container
            ' is left alone; the Nothing check covers a container that was never created.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Placed in Finally so that the base form still releases its own resources even if
            ' disposing the container throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
