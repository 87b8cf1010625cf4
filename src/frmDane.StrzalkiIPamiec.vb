' Moves the date and time pickers across unit boundaries when a step passes the end of a month,
' day, hour or minute, copies the current chart state into one of three memory slots, and resets
' the city and person panels of the form. The stepping routines read and write the shared fields
' y, m, d, g and f. They act on the field named by dataznak and clear it, so each request is
' handled once. They rely on verdat() to put the length of month m into wd. They keep dates
' between January 1752 and 31 December 9999 and set blokwerdatjul on entering 1752, 9999 or the
' last day of 9998; OkreslStan decides which city lists need reloading and calls schowajMiasto for
' lists that are reset.
Partial Class frmDane
Inherits System.Windows.Forms.Form


#Region "Strzałki"
''' <summary>
''' Handles a forward step that overflows the active field: a month past December, a day at or past
''' the month's length, hour 23 or minute 59. That field restarts at its lowest value and the next
''' larger unit is incremented. Example: with dataznak "g", g = 23 and the date 31 March 2020, the
''' result is 1 April 2020 at hour 0 with the minute f unchanged.
''' </summary>
Private Sub następny()

' December wraps to January of the next year, keeping d, which always fits since January has 31
' days; in 9999 the month stays at December.
If (dataznak = "m") And m = 12 Then
   dataznak = ""
   y = Data.Value.Year
   If y < 9998 Then
      m = 1
      y = y + 1
   ElseIf y = 9998 Then
      m = 1
      y = y + 1
      blokwerdatjul = True
   Else: m = 12
   End If
   Data.Value = New Date(y, m, d)
ElseIf dataznak = "d" Then
   dataznak = ""
   y = Data.Value.Year
   m = Data.Value.Month
   verdat() 'm-ce 30/31 dni
   ' A day at or past the month's length wraps to day 1 of the next month; on 31 December 9999 the
   ' else branch keeps the last date a Date can hold.
   If d >= wd Then
      d = 1
      If m < 12 Then
         m = m + 1
      ElseIf y < 9998 Then
         m = 1
         y = y + 1
      ElseIf y = 9998 Then
         m = 1
         y = y + 1
         blokwerdatjul = True
      Else: d = 31
      End If
      Data.Value = New Date(y, m, d)
   ElseIf d = wd - 1 And m = 12 And y = 9998 Then
      d = 31 : m = 12 : blokwerdatjul = True
   End If

ElseIf (dataznak = "g") And g = 23 Then
   dataznak = ""

   d = Data.Value.Day
   m = Data.Value.Month
   y = Data.Value.Year
   verdat() 'm-ce 30/31 dni

   ' The hour wraps to 0 and the day advances by one, rolling over month and year as needed; at 31
   ' December 9999 g goes back to 23, so date and time stay as they were.
   g = 0

   If d < wd Then
      d = d + 1
      If d = 31 And m = 12 And y = 9998 Then blokwerdatjul = True
   ElseIf m < 12 Then
      d = 1
      m = m + 1
   ElseIf y < 9998 Then
      d = 1
      m = 1
      y = y + 1
   ElseIf y = 9998 Then
      d = 1
      m = 1
      y = y + 1
      blokwerdatjul = True
   Else
      g = 23
   End If

   Data.Value = New Date(y, m, d)
   ' Czas is rebuilt from the new date so both pickers agree; f keeps the current minute.
   Czas.Value = New Date(y, m, d, g, f, 0)

ElseIf (dataznak = "f") And f = 59 Then
   dataznak = ""
   g = Czas.Value.Hour
   d = Data.Value.Day
   m = Data.Value.Month
   y = Data.Value.Year

   ' The minute wraps to 0 and the hour advances; only from hour 23 does the day roll over,
   ' through the same cascade as the hour branch. At 23:59 on 31 December 9999 both values are
   ' restored, so the step has no effect.
   f = 0

   If g < 23 Then
      g = g + 1
   Else
      g = 0
      verdat() 'm-ce 30/31 dni
      If d < wd Then
         d = d + 1
         If d = 31 And m = 12 And y = 9998 Then blokwerdatjul = True
      ElseIf m < 12 Then
         d = 1
         m = m + 1
      ElseIf y < 9998 Then
         d = 1
         m = 1
         y = y + 1
      ElseIf y = 9998 Then
         d = 1
         m = 1
         y = y + 1
         blokwerdatjul = True
      Else
         g = 23 : f = 59
      End If
   End If
   Data.Value = New Date(y, m, d)
   Czas.Value = New Date(y, m, d, g, f, 0)

End If
End Sub

''' <summary>
''' cityWczyt(1) is read as a set of flags: 4 for cboMiasta, 1 for cboTown and 2 for cboTowns. For a
''' set flag, a combo still showing the " alfabet" placeholder has its flag cleared, otherwise its
''' Wczyt field becomes 1. For an unset flag, a combo showing anything else is emptied, gets its
''' placeholder back, and the place fields are cleared. Example: 5 with cboMiasta on its placeholder
''' and cboTown showing a city leaves cityWczyt(1) = 1 and townWczyt = 1.
''' </summary>
Private Sub OkreslStan()
   ojciec = "dane"
   miastaWczyt = 0
   townWczyt = 0
   townsWczyt = 0

   If cityWczyt(1) > 3 Then
      If Strings.Left(cboMiasta.Text, 8) = " alfabet" Then cityWczyt(1) = cityWczyt(1) - 4 Else miastaWczyt = 1
   Else
      If Strings.Left(cboMiasta.Text, 8) <> " alfabet" Then
         Call cboMiasta.Items.Clear()
         cboMiasta.Text = " alfabetyczny spis miejscowości polskich"
         Call schowajMiasto()
      End If
   End If

   ' Testing 4 first is safe either way, because the value lists for flags 1 and 2 include values
   ' with and without 4.
   If cityWczyt(1) = 1 Or cityWczyt(1) = 3 Or cityWczyt(1) = 5 Or cityWczyt(1) = 7 Then
      If Strings.Left(cboTown.Text, 8) = " alfabet" Then cityWczyt(1) = cityWczyt(1) - 1 Else townWczyt = 1
   Else
      If Strings.Left(cboTown.Text, 8) <> " alfabet" Then
         Call cboTown.Items.Clear()
         cboTown.Text = " alfabetyczny spis miast i państw zagranicznych"
         Call schowajMiasto()
      End If
   End If

   If cityWczyt(1) = 2 Or cityWczyt(1) = 3 Or cityWczyt(1) = 6 Or cityWczyt(1) = 7 Then
      If Strings.Left(cboTowns.Text, 8) = " alfabet" Then cityWczyt(1) = cityWczyt(1) - 2 Else townsWczyt = 1
   Else
      If Strings.Left(cboTowns.Text, 8) <> " alfabet" Then
         Call cboTowns.Items.Clear()
         cboTowns.Text = " alfabetyczny spis państw i miast zagranicznych"
         Call schowajMiasto()
      End If
   End If
End Sub


''' <summary>
''' Saves the current chart into slot A and marks it filled with kontA = 1. It copies 24 entries
''' each of s, w and ka and 12 of x, plus the date, time, place, name and person fields. Harmonic
''' copies of 18 s and 12 x entries are also taken when horoskop starts with "harmon" or
''' "okresharmon"; pamiecB and pamiecC test only "harmon".
''' </summary>
Sub pamiecA()

   kontA = 1
   Dim PA As Short

   For PA = 1 To 24
      sA(PA) = s(PA) : wA(PA) = w(PA)
      kaA(PA) = ka(PA)
   Next PA
   For PA = 1 To 12
      xA(PA) = x(PA)
   Next PA

   If Strings.Left(horoskop, 6) = "harmon" Or Strings.Left(horoskop, 11) = "okresharmon" Then

      For PA = 1 To 18
         sAhar(PA) = s(PA)
      Next PA
      For PA = 1 To 12
         xAhar(PA) = x(PA)
      Next PA
      bezdomAhar = bezdom
      imienazwAhar = imienazw
      nazwisAhar = nazwis
      osobaA1har = osoba1
      osobaA2har = osoba2
      osobaA3har = osoba3

   End If


   yyA = y
   mmA = m
   ddA = d
   ggA = g
   ffA = f
   scA = sc
   mtA = mt
   ptwA = ptw
   l1mA = l1m
   l2mA = l2m
   dgA = dg
   b1mA = b1m
   b2mA = b2m
   sgA = sg

   ' The sex is stored lowercased only while its box is shown; otherwise the slot gets an empty
   ' string.
   If txtPlec.Visible = True Then seksusA = LCase(txtPlec.Text) Else seksusA = ""

   bezdomA = bezdom
   imienazwA = imienazw
   nazwimieA = nazwimie
   imieA = imie
   nazwisA = nazwis
   sdA = sd
   jdA = jd
   eA = ekl
   nieradixA = nieradixc
   ' ir and ip are kept only for "Projekt" charts; any other kind stores zeros over whatever the
   ' slot held before.
   If nieradixA = "Projekt" Then irA = ir : ipA = ip Else irA = 0 : ipA = 0

   osobaA1 = osoba1
   osobaA2 = osoba2
   osobaA3 = osoba3

End Sub

''' <summary>
''' Same snapshot as pamiecA, into slot B, marked with kontB = 1.
''' </summary>
Private Sub pamiecB()
   kontB = 1
   Dim PB As Short, zodB As Integer

   For PB = 1 To 24
      sB(PB) = s(PB)
      wB(PB) = w(PB)
      kaB(PB) = ka(PB)
   Next PB
   For PB = 1 To 12
      xB(PB) = x(PB)
   Next PB

   zodB = aspdom

   If Strings.Left(horoskop, 6) = "harmon" Then

      For PB = 1 To 18
         sBhar(PB) = s(PB)
      Next PB
      For PB = 1 To 12
         xBhar(PB) = x(PB)
      Next PB
      bezdomBhar = bezdom
      imienazwBhar = imienazw
      nazwisBhar = nazwis
      osobaB1har = osoba1
      osobaB2har = osoba2
      osobaB3har = osoba3

   End If

   yyB = y
   mmB = m
   ddB = d
   ggB = g
   ffB = f
   scB = sc
   mtB = mt
   ptwB = ptw
   l1mB = l1m
   l2mB = l2m
   dgB = dg
   b1mB = b1m
   b2mB = b2m
   sgB = sg

   If txtPlec.Visible Then seksusB = LCase(txtPlec.Text) Else seksusB = ""

   bezdomB = bezdom
   imienazwB = imienazw
   nazwimieB = nazwimie
   imieB = imie
   nazwisB = nazwis
   sdB = sd
   jdB = jd
   eB = ekl

   nieradixB = nieradixc
   If nieradixB = "Projekt" Then irB = ir : ipB = ip Else irB = 0 : ipB = 0

   osobaB1 = osoba1
   osobaB2 = osoba2
   osobaB3 = osoba3

End Sub

''' <summary>
''' Same snapshot into slot C, whose arrays and fields mostly use the 3 suffix (s3, w3, kka3, xx3,
''' yy3 and so on) rather than the letter C.
''' </summary>
Private Sub pamiecC()
   kontC = 1

   Dim PC As Short

   Dim zodC As Integer

   For PC = 1 To 24
      s3(PC) = s(PC)
      w3(PC) = w(PC)
      kka3(PC) = ka(PC)
   Next PC
   For PC = 1 To 12
      xx3(PC) = x(PC)
   Next PC
    
   zodC = aspdom

   If Strings.Left(horoskop, 6) = "harmon" Then
      For PC = 1 To 18
         sChar(PC) = s(PC)
      Next PC
      For PC = 1 To 12
         xChar(PC) = x(PC)
      Next PC
      bezdomChar = bezdom
      imienazwChar = imienazw
      nazwisChar = nazwis
      osobaC1har = osoba1
      osobaC2har = osoba2
      osobaC3har = osoba3
   End If

   yy3 = y
   mm3 = m
   dd3 = d
   gg3 = g
   ff3 = f
   sc3 = sc
   mt3 = mt
   ptw3 = ptw
   l1m3 = l1m
   l2m3 = l2m
   dg3 = dg
   b1m3 = b1m
   b2m3 = b2m
   sg3 = sg

   If txtPlec.Visible Then seksusC = LCase(txtPlec.Text) Else seksusC = ""

   bezdom3 = bezdom
   imienazw3 = imienazw
   nazwimie3 = nazwimie
   imie3 = imie
   nazwis3 = nazwis
   sd3 = sd
   jd3 = jd
   e3 = ekl

   nieradix3 = nieradixc
   If nieradix3 = "Projekt" Then ir3 = ir : ip3 = ip Else ir3 = 0 : ip3 = 0

   osobaC1 = osoba1
   osobaC2 = osoba2
   osobaC3 = osoba3

End Sub
''' <summary>
''' Mirror of następny for backward steps: a month is always stepped back, while day, hour and
''' minute carry only when they are at 1, 0 and 0. The lower bound is January 1752, and stepping
''' from 1753 into 1752 sets blokwerdatjul.
''' </summary>
Private Sub poprzedni()

If dataznak = "m" Then
   dataznak = ""
   d = Data.Value.Day
   y = Data.Value.Year
   ' Moving to an earlier month clamps the day to that month's length, e.g. 31 March 2021 becomes
   ' 28 February 2021; from January the year drops and the day is kept, which fits December.
   If m > 1 Then 'm-ce 30/31 dni
      m = m - 1
      verdat()
      If d > wd Then d = wd
   ElseIf y > 1753 Then
      m = 12
      y = y - 1
   ElseIf y = 1753 Then
      m = 12
      y = y - 1
      blokwerdatjul = True
   Else
      m = 1
   End If

   Data.Value = New Date(y, m, d)
ElseIf (dataznak = "d") And d = 1 Then

   dataznak = ""
   m = Data.Value.Month
   y = Data.Value.Year

   ' Day 1 goes to the last day of the previous month, found through verdat, or to 31 December of
   ' the previous year.
   If m > 1 Then
      m = m - 1
      verdat()
      d = wd
   ElseIf y > 1753 Then
      d = 31 : m = 12
      y = y - 1
   ElseIf y = 1753 Then
      d = 31 : m = 12
      y = y - 1
      blokwerdatjul = True
   Else
      d = 1
   End If

   Data.Value = New Date(y, m, d)

ElseIf (dataznak = "g") And g = 0 Then
   dataznak = ""
   d = Data.Value.Day
   m = Data.Value.Month
   y = Data.Value.Year

   ' Hour 0 wraps to 23 of the previous day; at the lower bound g is set back to 0, so nothing
   ' changes.
   g = 23

   If d > 1 Then
      d = d - 1
   ElseIf m > 1 Then
      m = m - 1
      verdat()
      d = wd
   ElseIf y > 1753 Then
      d = 31 : m = 12 : y = y - 1
   ElseIf y = 1753 Then
      d = 31 : m = 12 : y = y - 1 : blokwerdatjul = True
   Else
      g = 0
   End If

   Data.Value = New Date(y, m, d)
   Czas.Value = New Date(y, m, d, g, f, 0)
ElseIf dataznak = "f" And f = 0 Then
   dataznak = ""
   d = Data.Value.Day
   m = Data.Value.Month
   y = Data.Value.Year
   g = Czas.Value.Hour

   ' Minute 0 becomes 59 of the previous hour, and from hour 0 the previous day at 23:59; at the
   ' lower bound both values return to 0.
   If g > 0 Then
      g = g - 1 : f = 59
   Else
      g = 23 : f = 59
      If d > 1 Then
         g = 23 : d = d - 1
      ElseIf m > 1 Then
         g = 23 : m = m - 1
         verdat()
         d = wd
      ElseIf y > 1753 Then
         g = 23 : d = 31 : m = 12 : y = y - 1
      ElseIf y = 1753 Then
         g = 23 : d = 31 : m = 12 : y = y - 1 : blokwerdatjul = True
      Else
         g = 0 : f = 0
      End If
   End If

   Data.Value = New Date(y, m, d)
   Czas.Value = New Date(y, m, d, g, f, 0)
End If
End Sub
#End Region

#Region "Miasta"
''' <summary>
''' Clears the coordinates, the zone fields and the five zone-choice boxes and buttons, then sets
''' mpol from the option buttons: "z" for foreign places, "p" for Polish ones. Polish places get
''' fixed E, N and Polska values, and those three boxes lose their tab stop and become read-only.
''' </summary>
Public Sub schowajMiasto()

   txtMiasto.Text = Nothing
   If mpol = "z" Then txtPanstwo.Text = Nothing
   txtDlugStopien.Text = Nothing
   txtDlugMinuty.Text = Nothing
   txtSzerStopien.Text = Nothing
   txtSzerMinuty.Text = Nothing
   txtStrefyTowns1.Text = Nothing : txtStrefyTowns2.Text = Nothing : txtStrefyTowns3.Text = Nothing : txtStrefyTowns4.Text = Nothing : txtStrefyTowns5.Text = Nothing
   txtStrefyTowns1.Visible = False : txtStrefyTowns2.Visible = False : txtStrefyTowns3.Visible = False : txtStrefyTowns4.Visible = False : txtStrefyTowns5.Visible = False
   cmdStrefyTowns1.Text = Nothing : cmdStrefyTowns2.Text = Nothing : cmdStrefyTowns3.Text = Nothing : cmdStrefyTowns4.Text = Nothing : cmdStrefyTowns5.Text = Nothing
   cmdStrefyTowns1.Visible = False : cmdStrefyTowns2.Visible = False : cmdStrefyTowns3.Visible = False : cmdStrefyTowns4.Visible = False : cmdStrefyTowns5.Visible = False

   If optZagraniczne.Checked Then

      mpol = "z"
      optZagraniczne.BackColor = wybraneMiasta
      optPolskie.BackColor = ColorTranslator.FromOle(&H8000000F)
      lblStrefy.Visible = True

      txtWE.Text = Nothing
      txtNS.Text = Nothing
      txtPanstwo.Text = Nothing
   Else
      mpol = "p"
      optPolskie.BackColor = wybraneMiasta
      optZagraniczne.BackColor = ColorTranslator.FromOle(&H8000000F)
      lblStrefy.Visible = False

      txtWE.Text = "E"
      txtNS.Text = "N"
      txtPanstwo.Text = "Polska"

   End If

   txtPanstwo.TabStop = mpol = "z"
   txtWE.TabStop = mpol = "z"
   txtNS.TabStop = mpol = "z"

   txtStrefa.Text = Nothing : txtCzasStrefowy.Text = Nothing
   tetkamiast = "0" : okinfo = 0

   ' With nom = 2 every place field is read-only; the frame and the three city lists are enabled
   ' again in any case.
   txtMiasto.ReadOnly = nom = 2
   txtPanstwo.ReadOnly = nom = 2 Or mpol = ("p")

   txtDlugStopien.ReadOnly = nom = 2
   txtDlugMinuty.ReadOnly = nom = 2
   txtWE.ReadOnly = nom = 2 Or mpol = ("p")
   txtSzerStopien.ReadOnly = nom = 2
   txtSzerMinuty.ReadOnly = nom = 2
   txtNS.ReadOnly = nom = 2 Or mpol = ("p")
   fraMiasto.Enabled = True
   cboMiasta.Enabled = True
   cboTown.Enabled = True
   cboTowns.Enabled = True
End Sub

#End Region

#Region "Osoba"

''' <summary>
''' Restores the person panel to its entry state: labels, visibility and enabled state of the date
''' and time controls, the house system from sysd, korekta 0 and the chart kind "Radix" in both
''' nieradix and nieradixc.
''' </summary>
Public Sub schowajOsobe()
   lblImie.Text = "imię"
   lblNazwisko.Text = "nazwisko"
   lblPlec.Visible = True

   txtPlec.Visible = True

   ' The clock-time and unknown-time buttons and the GMT box are shown only when spb is 0.
   cmdCzasZegarowy.Visible = spb = 0
   cmdCzasNieokreślony.Visible = spb = 0
   chkGMT.Visible = spb = 0

   ' Comment, names and sex are kept only when dw is "z" and chkZostaw is checked; in every other
   ' case they are emptied.
   If dw = "z" And chkZostaw.Checked Then
   Else
      txtKomentarz.Text = Nothing
      txtImie.Text = Nothing
      txtNazwisko.Text = Nothing
      txtPlec.Text = Nothing
   End If

   If uniw = 1 Then lblCzas.Text = "czas rzeczywiety" Else lblCzas.Text = "czas efemerydalny"

   lblPlec.Visible = True
   lblData.Visible = True
   lblCzas.Visible = True
   lblStrefa.Visible = True
   txtStrefa.Visible = True
   lblStrefy.Visible = optZagraniczne.Checked
   txtCzasStrefowy.Visible = True
   Data.Visible = True
   Czas.Visible = True
   DzienTygodnia.Visible = True

   Data.Enabled = True
   DzienTygodnia.Enabled = True
   Czas.Enabled = True
   ' Only with nom = 0 are the pickers set to the current date and time.
   If nom = 0 Then
      Data.Value = Now
      Czas.Value = Now
   End If
   cboDomy.Enabled = True
   cboDomy.Text = sysd
   korekta = 0
   nieradix = "Radix"
   nieradixc = nieradix
   txtMiasto.ReadOnly = nom = 2

   ' Under nom = 2 the country box stays editable while it is empty, because comparing a string
   ' with Nothing treats an empty text as equal to Nothing.
   txtPanstwo.ReadOnly = nom = 2 And txtPanstwo.Text <> Nothing

   txtDlugStopien.ReadOnly = nom = 2
   txtDlugMinuty.ReadOnly = nom = 2
   txtWE.ReadOnly = nom = 2
   txtSzerStopien.ReadOnly = nom = 2
   txtSzerMinuty.ReadOnly = nom = 2
   txtNS.ReadOnly = nom = 2
   txtStrefa.ReadOnly = nom = 2

   ' Only the first button's visibility is tested; all five are hidden together.
   If cmdStrefyTowns1.Visible Then
      cmdStrefyTowns1.Visible = False : cmdStrefyTowns2.Visible = False : cmdStrefyTowns3.Visible = False : cmdStrefyTowns4.Visible = False : cmdStrefyTowns5.Visible = False
   End If


End Sub
#End Region
End Class
