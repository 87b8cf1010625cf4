Public Class frmSymbolPlanety
    Dim blokuj As Boolean = True
    Dim skalaFormy As Boolean
    Dim wejscie As Boolean = False
    ''' <summary>
    ''' Each array holds 38 entries (0 to 37), one per control in wektory. The index order must
    ''' match the wektory list in both wczytajPlanetyLocal and the Resize handler.
    ''' </summary>
    Dim kartaL(37), kartaW(37), kartaT(37), kartaH(37) As Integer
    Dim kartaF(37) As Single

    Private Sub wczytajPlanetyLocal()
        'wektory
        Dim wektory() As Control = New Control() {Me.picSłońce, Me.lbl1, Me.lbl1a,
                                                      Me.picKsięzyc, Me.lbl2, Me.lbl2a,
                                                      Me.picMerkury, Me.lbl3, Me.lbl3a,
                                                      Me.picWenus, Me.lbl4, Me.lbl4a,
                                                      Me.picMars, Me.lbl5, Me.lbl5a,
                                                      Me.picCeres, Me.lbl6, Me.lbl6a,
                                                      Me.picJowisz, Me.lbl7, Me.lbl7a,
                                                      Me.picSaturn, Me.lbl8, Me.lbl8a,
                                                      Me.picUran, Me.lbl9, Me.lbl9a,
                                                      Me.picNeptun, Me.lbl10, Me.lbl10a,
                                                      Me.picPluton, Me.lbl11, Me.lbl11a,
                                                      Me.picEris, Me.lbl12, Me.lbl12a,
                                                      Me.lblNasa, Me.cmdExit}
        'rozmieszczenie kontrolek przy starcie do zmiennych
        If blokuj Then
            ' 0 To 37 covers all 38 controls. Adding a control means enlarging the arrays and both
            ' loops.
            For wektNum As Short = 0 To 37 'do końca kontrolek wektorów
                'pobiera nazwę i ustawienia kontrolki
                kartaL(wektNum) = wektory(wektNum).Left
                kartaT(wektNum) = wektory(wektNum).Top
                kartaW(wektNum) = wektory(wektNum).Width
                kartaH(wektNum) = wektory(wektNum).Height
                kartaF(wektNum) = wektory(wektNum).Font.Size
            Next
            ' Capture only once, so later calls never overwrite the design positions with already
            ' scaled values.
            blokuj = False
        End If
    End Sub

    Private Sub Symbolika_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        Me.Left = 0
        Me.Top = 0
        forma = "SymbolP"
        'zabezpiecz przed powstaniem pustej formy - ustaw rozmiar na taki, jak forma główna
        If lupka = False Then
            frmAstrolog.Width = 1000
            frmAstrolog.Height = 700
        End If
        Me.Width = frmAstrolog.Width - 10
        Me.Height = frmAstrolog.Height - 33
        'głowna forma to standardowy wymiar - rozciąganie niepotrzebne
        skalaX = (Me.Width / 990)
        skalaY = (Me.Height / 700)
        ' skalaF is the smaller of the two scales. For example, 990x667 gives skalaX 1 and skalaY
        ' about 0.953, so skalaF is about 0.953.
        If skalaX > skalaY Then
            skalaF = skalaY
        Else
            skalaF = skalaX
        End If
    End Sub
    Private Sub Symbolika_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'nowe okienko wywodzi się z głownego okna
        Me.MdiParent = frmAstrolog
        forma = "SymbolP"
        'ustaw kolor tła
        If wybraneTlo = Color.FromArgb(64, 64, 64) Then
            Me.BackgroundImage = Nothing
        Else
            Me.BackColor = Color.Black
        End If
        wyrazOpa = "start"
        horoskop = "Pomoc"
        skalaFormy = lupka 'ustaw początkową wartość
        wczytajPlanetyLocal()
        'rozpocznij animację pojawiania się
        frmAstrolog.Opacity = 0
        frmAstrolog.Timer1.Start()
    End Sub


    Private Sub cmdExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdExit.Click
        frmAstrolog.Hide() 'chowania rodzica - zdarzenie: frmAstrolog_VisibleChanged, kod tylko w tym pliku
        Me.Close()
        wczytajMenu(1) 'A_wczytaj menu
    End Sub

    Private Sub frmSymbolPlanety_Resize(sender As Object, e As EventArgs) Handles Me.Resize
        'rozciąganie formy
        Dim wektory() As Control = New Control() {Me.picSłońce, Me.lbl1, Me.lbl1a,
                                              Me.picKsięzyc, Me.lbl2, Me.lbl2a,
                                              Me.picMerkury, Me.lbl3, Me.lbl3a,
                                              Me.picWenus, Me.lbl4, Me.lbl4a,
                                              Me.picMars, Me.lbl5, Me.lbl5a,
                                              Me.picCeres, Me.lbl6, Me.lbl6a,
                                              Me.picJowisz, Me.lbl7, Me.lbl7a,
                                              Me.picSaturn, Me.lbl8, Me.lbl8a,
                                              Me.picUran, Me.lbl9, Me.lbl9a,
                                              Me.picNeptun, Me.lbl10, Me.lbl10a,
                                              Me.picPluton, Me.lbl11, Me.lbl11a,
                                              Me.picEris, Me.lbl12, Me.lbl12a,
                                              Me.lblNasa, Me.cmdExit}

        forma = "SymbolP"
        'pierwotne ustawienia formy
        Me.Left = 0
        Me.Top = 0
        Me.Width = frmAstrolog.Width - 10
        Me.Height = frmAstrolog.Height - 33
        'ustal wielkość zmiany rozmiaru
        If lupka = True Then
            skalaX = Me.Width / 990
            skalaY = Me.Height / 700
            If skalaX > skalaY Then
                'zmiana szerokości jest większa - wybieraj skalę z Y
                skalaF = skalaY
            Else
                skalaF = skalaX
            End If
        Else
            skalaX = 1
            skalaY = 1
        End If
        'uruchamianie formy - wielkość ekranu dopiero uzyskana, ale ciągle równa 0
        'odczekaj do poprawnej wielkości obszaru roboczego
        If blokuj And lupka Then
            MdiParent = frmAstrolog
            wyrazOpa = "startResize"
            frmAstrolog.Opacity = 0 'zmniejsz do 0
            frmAstrolog.Timer1.Start()
            wczytajPlanetyLocal()
        End If

        'czy zachodzi potrzeba rozciągania
        If lupka = skalaFormy Then
            ' True when lupka has changed since the controls were last scaled.
            zmianaRozmiaru = False
        Else
            zmianaRozmiaru = True
        End If

        'zmiana rozmiaru nie jest potrzebna, gdy rozmiary wycentrowanej formy są równe rozmiarom formy głównej
        If skalaX = 1 And skalaY = 1 And lupka = True And zmianaRozmiaru = True Then Exit Sub
        If skalaX = 0 Or skalaY = 0 Or (skalaFormy = lupka And zmianaRozmiaru = False) Then Exit Sub 'gdy rozmiar nie zmieniony - wyjście
        'w pozostałych przypadkach rozmiar kart należy powiększyć lub zmniejszyć
        If blokuj = False Then
            For i As Short = 0 To 37 'do końca kontrolek wektorów
                'rozciąganie tylko gdy forma została przywrócona do pierwotnego rozmiaru lub została powiększona
                wektory(i).Left = kartaL(i) * skalaX
                ' Always scale from the stored originals, so repeated resizes do not compound.
                wektory(i).Top = kartaT(i) * skalaY
                wektory(i).Width = kartaW(i) * skalaY
                wektory(i).Height = kartaH(i) * skalaY
                wektory(i).Font = New Font(wektory(i).Font.Name, kartaF(i) * skalaY, wektory(i).Font.Style, wektory(i).Font.Unit)
            Next
        End If

        ' After shrinking (scale below 1), skalaFormy is left unchanged, so the next resize scales
        ' the controls again.
        If (skalaX = 1 And skalaY = 1) Or (skalaX > 1 And skalaY > 1) Then
            'gdy forma przywrócona do pierwotnego lub zwiększona
            zmianaRozmiaru = False
            skalaFormy = lupka
        End If
    End Sub
End Class
