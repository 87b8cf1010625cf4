' Builds the main form's caption from shared module-level mode variables that other routines set
' before calling it. wpiszTytuł reads horoskop as the main selector. For some modes it then reads
' aw, odkryj, bw, zw, astrowyraz, astromapa or bior to pick one spaced-out Polish heading. The
' heading goes into the shared field tytuł, and tytuł is then appended to a fixed prefix on
' frmAstrolog.Text. The selectors are only read here, so they must already describe the new chart
' when this routine runs, or the caption will show the previous state.
Option Strict Off
Option Explicit On

Partial Module Proced

    ''' <summary>
    ''' Walks one long If/ElseIf chain, so only the first matching test counts and later tests are
    ''' never evaluated. No branch clears tytuł first. When horoskop, or a secondary switch inside a
    ''' branch, holds a value that is not listed, tytuł keeps the text from the previous call and
    ''' that text is shown again. Each test compares against a whole literal, so a selector value
    ''' must equal the literal exactly to be recognised.
    ''' </summary>
    Sub wpiszTytuł()
        ' Set window title based on current horoscope type and options.
        If horoskop = "radix" Then
            ' The plain radix heading needs both aw and odkryj empty. After that, odkryj values
            ' figury, dyspozytorzy and sabiany are tested before any aw value. For example, odkryj
            ' = "sabiany" with aw = "e" gives the Sabian heading, not the derivation one.
            If aw = "" And odkryj = "" Then
                tytuł = "H O R O S K O P   R A D I X"
            ElseIf odkryj = "figury" Then
                tytuł = "H O R O S K O P   R A D I X   -   F I G U R Y   P L A N E T A R N E"
            ElseIf odkryj = "dyspozytorzy" Then
                tytuł = "H O R O S K O P   R A D I X   -   D Y S P O Z Y T O R Z Y   P L A N E T A R N I"
            ElseIf odkryj = "sabiany" Then
                tytuł = "H O R O S K O P   R A D I X   -   S Y M B O L E   S A B I A Ń S K I E"
            ElseIf aw = "e" Then
                tytuł = "H O R O S K O P   R A D I X   -   D E R Y W A C J A   H O R O S K O P U"
            ElseIf aw = "l" Then
                tytuł = "H O R O S K O P   R A D I X   -   R E L O K A C J A   H O R O S K O P U"
            ElseIf aw = "r" Then
                tytuł = "H O R O S K O P   R A D I X   -   R E K T Y F I K A C J A   H O R O S K O P U"
            ElseIf odkryj = "gwiazdy126" Then
                tytuł = "H O R O S K O P   R A D I X   -   Z   W Y B R A N Y M I   G W I A Z D A M I"
            End If
        ElseIf horoskop = "partner" Then
            tytuł = "H O R O S K O P   P O R Ó W N A W C Z Y"
        ElseIf horoskop = "potrojny" Then
            tytuł = "H O R O S K O P   P O T R Ó J N Y"
        ElseIf horoskop = "kontaktKrot" Then
            tytuł = "H O R O S K O P   K O N T A K T O W Y   P O   K R Ó T S Z Y M   Ł U K U"
        ElseIf horoskop = "kontaktMlod" Then
            tytuł = " H O R O S K O P   K O N T A K T O W Y   O D   O S O B Y   M Ł O D S Z E J   D O   S T A R S Z E J"
        ElseIf horoskop = "kontaktStar" Then
            tytuł = "H O R O S K O P   K O N T A K T O W Y   O D   O S O B Y   S T A R S Z E J   D O   M Ł O D S Z E J"
        ElseIf horoskop = "wektor" Then
            tytuł = "W E K T O R   C H W I L I"
        ElseIf horoskop = "relacja" Then
            tytuł = "H O R O S K O P   R E L A C Y J N Y"
        ElseIf horoskop = "węzły księżycowe" Then
            tytuł = "H O R O S K O P   W Ę Z Ł Ó W   K S I Ę Ż Y C O W Y C H"
        ElseIf horoskop = "poczęcie" Then
            tytuł = "H O R O S K O P    P O C Z Ę C I O W Y    -    T E R M I N    P O R O D U"
        ElseIf horoskop = "horarna" Then
            ' odkryj = "aspektyHor" overrides aw. Otherwise aw "h" gives the plain horary heading
            ' and aw "e" gives the derivation heading. Any other aw leaves tytuł unchanged.
            If odkryj = "aspektyHor" Then
                tytuł = "A S P E K T Y   H O R A R N E"
            ElseIf aw = "h" Then
                tytuł = "H O R O S K O P   H O R A R N Y"
            ElseIf aw = "e" Then
                tytuł = "H O R O S K O P   H O R A R N Y   -   D E R Y W A C J A"
            End If
        ElseIf horoskop = "horefemer" Then
            tytuł = "H O R O S K O P   E F E M E R Y D A L N Y"
        ElseIf horoskop = "projekt" Then
            tytuł = "H O R O S K O P   P R O J E K T O W A N Y"
        ElseIf horoskop = "tranzyty" Then
            tytuł = "H O R O S K O P    T R A N Z Y T O W Y"
        ElseIf horoskop = "tranzegar" Then
            tytuł = "Z E G A R   T R A N Z Y T O W Y"
        ElseIf horoskop = "tranzOkres" Then
            tytuł = "T R A N Z Y T Y   O K R E S O W E"
        ElseIf horoskop = "szukAspPla" Then
            tytuł = "S Z U K A N I E   A S P E K T U   T R A N Z Y T O W E G O   D O   P L A N E T Y   R A D I X"
        ElseIf horoskop = "szukAspDom" Then
            tytuł = "S Z U K A N I E   A S P E K T U   T R A N Z Y T O W E G O   D O   W I E R Z C H O Ł K A   D O M U"
        ElseIf horoskop = "krysztalyPla" Then
            tytuł = "T A B E L A   A S P E K T Ó W   T R A N Z Y T O W Y C H   W Y B R A N E J   P L A N E T Y   D O   P L A N E T Y   R A D I X"
        ElseIf horoskop = "krysztalyDom" Then
            tytuł = "T A B E L A   A S P E K T Ó W   T R A N Z Y T O W Y C H   W Y B R A N E J   P L A N E T Y   D O   W I E R Z C H O Ł K A   D O M U"
        ElseIf horoskop = "figuryTranzyt" Then
            tytuł = "F I G U R Y   T R A N Z Y T O W E"
        ElseIf horoskop = "progrPryGou" Then
            tytuł = "H O R O S K O P    P R O G R E S Y W N Y   P R Y M A R N Y   w g   G O U C H O N A"
        ElseIf horoskop = "progrPryRze" Then
            tytuł = "H O R O S K O P    P R O G R E S Y W N Y   P R Y M A R N Y   R Z E C Z Y W I S T Y"
        ElseIf horoskop = "progrPryZod" Then
            tytuł = "H O R O S K O P    P R O G R E S Y W N Y   P R Y M A R N Y   Z O D I A K A L N Y"
        ElseIf horoskop = "progrSek" Then
            tytuł = "H O R O S K O P    P R O G R E S Y W N Y   S E K U N D A R N Y"
        ElseIf horoskop = "progrTer" Then
            tytuł = "H O R O S K O P    P R O G R E S Y W N Y   T E R C J A R N Y"
        ElseIf horoskop = "progrOkresPryGou" Then
            tytuł = "O K R E S O W E   P R O G R E S J E   P R Y M A R N E"
        ElseIf horoskop = "progrOkresPryRze" Then
            tytuł = "O K R E S O W E   P R O G R E S J E   R Z E C Z Y W I S T E"
        ElseIf horoskop = "progrOkresPryZod" Then
            tytuł = "O K R E S O W E   P R O G R E S J E   Z O D I A K A L N E"
        ElseIf horoskop = "progrOkresSek" Then
            tytuł = "O K R E S O W E   P R O G R E S J E   S E K U N D A R N E"
        ElseIf horoskop = "progrOkresTer" Then
            tytuł = "O K R E S O W E   P R O G R E S J E   T E R C J A R N E"
        ElseIf horoskop = "dyrekPry" Then
            tytuł = "H O R O S K O P    D Y R E K C Y J N Y   P R Y M A R N Y"
        ElseIf horoskop = "dyrekSol" Then
            tytuł = "H O R O S K O P    D Y R E K C Y J N Y   Ł U K U   S O L A R N E G O"
        ElseIf horoskop = "dyrekOkresPry" Then
            tytuł = "O K R E S O W E   D Y R E K C J E   P R Y M A R N E"
        ElseIf horoskop = "dyrekOkresSol" Then
            tytuł = "O K R E S O W E   D Y R E K C J E   Ł U K U   S O L A R N E G O"
        ElseIf horoskop = "tranzOkresDyr" Then
            tytuł = "O K R E S O W E   T R A N Z Y T Y   D O    D Y R E K C J I"
        ElseIf horoskop = "solariusz" Then
            tytuł = "S O L A R I U S Z"
        ElseIf horoskop = "lunariusz" Then
            tytuł = "L U N A R I U S Z"
        ElseIf horoskop = "planetariusz" Then
            ' bw carries the planet number as text, "3" through "12" in this branch. "1", "2" or
            ' any other value has no case here and keeps the previous tytuł. The horyzont branch
            ' below uses the same numbering and also handles "1" and "2".
            If bw = "3" Then
                tytuł = "P L A N E T A R I U S Z  -  M E R K U R Y"
            ElseIf bw = "4" Then
                tytuł = "P L A N E T A R I U S Z  -  W E N U S"
            ElseIf bw = "5" Then
                tytuł = "P L A N E T A R I U S Z  -  M A R S"
            ElseIf bw = "6" Then
                tytuł = "P L A N E T A R I U S Z  -  C E R E S"
            ElseIf bw = "7" Then
                tytuł = "P L A N E T A R I U S Z  -  J O W I S Z"
            ElseIf bw = "8" Then
                tytuł = "P L A N E T A R I U S Z  -  S A T U R N"
            ElseIf bw = "9" Then
                tytuł = "P L A N E T A R I U S Z  -  U R A N"
            ElseIf bw = "10" Then
                tytuł = "P L A N E T A R I U S Z  -  N E P T U N"
            ElseIf bw = "11" Then
                tytuł = "P L A N E T A R I U S Z  -  P L U T O N"
            ElseIf bw = "12" Then
                tytuł = "P L A N E T A R I U S Z  -  E R I S"
            End If
        ElseIf horoskop = "midpunktyRad" Then
            tytuł = "M I D P U N K T Y   R A D I X O W E"
        ElseIf horoskop = "midpunktyTra" Then
            tytuł = "T R A N Z Y T Y    D O   M I D P U N K T Ó W"
        ElseIf horoskop = "arabskieRad" Then
            tytuł = "P U N K T Y   A R A B S K I E"
        ElseIf horoskop = "arabskieOkres" Then
            tytuł = "T R A N Z Y T Y    D O    P U N K T Ó W    A R A B S K I C H"
        ElseIf horoskop = "gwiazdy38" Then
            tytuł = "38   N A J J A Ś N I E J S Z Y C H   G W I A Z D   S T A L Y CH   D O   1 m 9"
        ElseIf horoskop = "gwiazdy126" Then
            tytuł = "126   N A J W A Ż N I E J S Z Y C H   G W I A Z D   S T A L Y C H "
        ElseIf horoskop = "gwiazdyPrecesja" Then
            tytuł = "T R A N Z Y T Y   P R E C E S Y J N E   G W I A Z D"
        ElseIf horoskop = "gwiazdySfer" Then
            tytuł = "W S P Ó Ł R Z Ę D N E   S F E R Y C Z N E   G W I A Z D"
        ElseIf horoskop = "planetoidy" Then
            tytuł = " P L A N E T O I D Y    R A D I X"
        ElseIf horoskop = "planetoidyTran" Then
            tytuł = "T R A N Z Y T Y    P L A N E T O I D"
        ElseIf horoskop = "planetoidyOkres" Then
            tytuł = "T R A N Z Y T Y    D O   P L A N E T O I D"
        ElseIf horoskop = "planetyTab" Then
            tytuł = "T A B E L A R Y C Z N E   E F E M E R Y D Y   P L A N E T   I   P L A N E T O I D"
        ElseIf horoskop = "efemerGraficz" Then
            tytuł = "E F E M E R Y D Y   G R A F I C Z N E"
        ElseIf horoskop = "efemedyn" Then
            tytuł = "E F E M E R Y D Y    D Y N A M I C Z N E"
        ElseIf horoskop = "aspektyEfemTab" Then
            tytuł = "A S P E K T Y    E F E M E R Y D A L N E    T A B E L A R Y C Z N E"
        ElseIf horoskop = "aspektyEfemGraf" Then
            tytuł = "A S P E K T Y    E F E M E R Y D A L N E    G R A F I C Z N E"
        ElseIf horoskop = "aspefedyn" Then
            tytuł = "A S P E K T Y    E F E M E R Y D A L N E    D Y N A M I C Z N E"
        ElseIf horoskop = "sfera" Then
            tytuł = "W S P Ó Ł R Z E D N E   S F E R Y C Z N E   P L A N E T"
        ElseIf horoskop = "cykle" Then
            tytuł = "C Y K L E   D E K L I N A C Y J N E   P L A N E T"
        ElseIf horoskop = "aspekty" Then
            tytuł = "S Z U K A N I E   A S P E K T U   P L A N E T A R N E G O"
        ElseIf horoskop = "ingresy" Then
            tytuł = "S Z U K A N I E   I N G R E S U   P L A N E T A R N E G O"
        ElseIf horoskop = "krysztaly" Then
            tytuł = "T A B E L E   I   L I N I E   A S P E K T Ó W   E F E M E R Y D A L N Y C H"
        ElseIf horoskop = "zacma" Then
            ' odkryj = "zacma" selects the table wording, and any other odkryj selects the single
            ' eclipse chart. Within each, aw "6" gives the lunar wording and "7" the solar
            ' wording. Any other aw leaves tytuł unchanged.
            If odkryj = "zacma" Then
                If aw = "6" Then
                    tytuł = "T A B E L A   Z A Ć M I E Ń   K S I Ę Ż Y C A"
                ElseIf aw = "7" Then
                    tytuł = "T A B E L A   Z A Ć M I E Ń   S Ł O Ń C A"
                End If
            Else
                If aw = "6" Then
                    tytuł = "H O R O S K O P   Z A Ć M I E N I A   K S I Ę Ż Y C A"
                ElseIf aw = "7" Then
                    tytuł = "H O R O S K O P   Z A Ć M I E N I A   S Ł O Ń C A"
                End If
            End If
        ElseIf horoskop = "tranefem" And odkryj = "zacma" Then
            If zw = "6" Then
                tytuł = "H O R O S K O P   T R A N Z Y T O W Y    Z A Ć M I E N I A   K S I Ę Ż Y C A   D O   R A D I X U"
            ElseIf zw = "7" Then
                tytuł = "H O R O S K O P   T R A N Z Y T O W Y    Z A Ć M I E N I A   S Ł O Ń C A   D O   R A D I X U"
            End If
        ElseIf horoskop = "fazy" Then
            ' odkryj = "fazy" gives the table heading. Any other odkryj, including an empty one,
            ' gives the single phase-chart heading.
            If odkryj = "fazy" Then
                tytuł = "T A B E L A   F A Z   K S I Ę Ż Y C A"
            Else
                tytuł = "H O R O S K O P   F A Z Y   K S I Ę Ż Y C A"
            End If
        ElseIf horoskop = "kalendarz" Then
            tytuł = "K A L E N D A R Z   E F E M E R Y D A L N Y"
        ElseIf horoskop = "kalendarzTranzyt" Then
            tytuł = "K A L E N D A R Z   T R A N Z Y T O W Y"
        ElseIf horoskop = "kalendarzBio" Then
            tytuł = "K A L E N D A R Z   B I O D Y N A M I C Z N Y"
        ElseIf horoskop = "tranefem" And odkryj = "fazy" Then
            tytuł = "H O R O S K O P   T R A N Z Y T O W Y    F A Z Y   K S I Ę Ż Y C A   D O   R A D I X U"
        ElseIf bw = "jałowy" Then
            tytuł = "J A Ł O W Y   B I E G   K S I Ę Ż Y C A"
        ElseIf horoskop = "Leondoby" Then
            tytuł = "D O B Y   K S I Ę Ż Y C O W E"
        ElseIf horoskop = "Leondomy" Then
            tytuł = "P R O G R E S Y W N E   D O M Y   K S I Ę Ż Y C O W E"
        ElseIf horoskop = "Leonpasma" Then
            tytuł = "P A S M A   P O S A D O W I E N I A   K S I Ę Ż Y C A"
        ElseIf horoskop = "horyzont" Then
            ' bw "1" to "12" picks the body, using the same text numbering as the planetariusz
            ' branch. Values outside that set leave tytuł unchanged.
            If bw = "1" Then
                tytuł = "W S C H O D Y   I   Z A C H O D Y   S Ł O Ń C A"
            ElseIf bw = "2" Then
                tytuł = "W S C H O D Y   I   Z A C H O D Y   K S I Ę Ż Y C A"
            ElseIf bw = "3" Then
                tytuł = "W S C H O D Y   I   Z A C H O D Y   M E R K U R E G O"
            ElseIf bw = "4" Then
                tytuł = "W S C H O D Y   I   Z A C H O D Y   W E N U S"
            ElseIf bw = "5" Then
                tytuł = "W S C H O D Y   I   Z A C H O D Y   M A R S A"
            ElseIf bw = "6" Then
                tytuł = "W S C H O D Y   I   Z A C H O D Y   C E R E S"
            ElseIf bw = "7" Then
                tytuł = "W S C H O D Y   I   Z A C H O D Y   J O W I S Z A"
            ElseIf bw = "8" Then
                tytuł = "W S C H O D Y   I   Z A C H O D Y   S A T U R N A"
            ElseIf bw = "9" Then
                tytuł = "W S C H O D Y   I   Z A C H O D Y   U R A N A"
            ElseIf bw = "10" Then
                tytuł = "W S C H O D Y   I   Z A C H O D Y   N E P T U N A"
            ElseIf bw = "11" Then
                tytuł = "W S C H O D Y   I   Z A C H O D Y   P L U T O N A"
            ElseIf bw = "12" Then
                tytuł = "W S C H O D Y   I   Z A C H O D Y   E R I S"
            End If
        ElseIf horoskop = "agnihotra" Then
            tytuł = "C Z A S Y   P A L E N I A   A G N I H O T R Y"
        ElseIf horoskop = "tattwy" Then
            tytuł = "T A T T W Y"
        ElseIf horoskop = "astrokar" Then
            ' Tested in order. The intersection heading needs bw = "horoskop" and astrowyraz =
            ' "X". Failing that, odkryj "astropas" or "astrokan" chooses one of the two line
            ' headings.
            If bw = "horoskop" And astrowyraz = "X" Then
                tytuł = "A S T R O K A R T O G R A F I A  -  H O R O S K O P   P R Z E C I Ę C I A   L I N I I   P L A N E T"
            ElseIf bw = "horoskop" And odkryj = "astropas" Then
                tytuł = "A S T R O K A R T O G R A F I A  -  L I N I A   P L A N E T A R N A   M I A S T A"
            ElseIf bw = "horoskop" And odkryj = "astrokan" Then
                tytuł = "A S T R O K A R T O G R A F I A  -  L I N I A   P L A N E T A R N A  C Z A S U"
            ElseIf bw = "horoskop" Or bw = "astrokar" And odkryj = "" Then
                tytuł = "A S T R O K A R T O G R A F I A  -  H O R O S K O P   E F E M E R Y D A L N Y"
            Else
                ' The heading ends with astromapa exactly as that variable holds it. If astromapa
                ' is empty, the caption ends with the dash and its spaces.
                tytuł = "A S T R O K A R T O G R A F I A  -  " + astromapa
            End If
        ElseIf horoskop = "zegar" Then
            tytuł = "Z E G A R   A S T R O L O G I C Z N Y"
        ElseIf horoskop = "harmon" Then
            tytuł = "N A T A L N Y   H O R O S K O P   H A R M O N I C Z N Y"
        ElseIf horoskop = "harmondyrpry" Then
            tytuł = "D Y R E K C Y J N Y   H O R O S K O P   H A R M O N I C Z N Y   P R Y M A R N Y"
        ElseIf horoskop = "harmondyrsol" Then
            tytuł = "D Y R E K C Y J N Y   H O R O S K O P   H A R M O N I C Z N Y   Ł U K U   S O L A R N E G O"
        ElseIf horoskop = "harmontra" Then
            tytuł = "T R A N Z Y T O W Y   H O R O S K O P   H A R M O N I C Z N Y"
        ElseIf horoskop = "harmonpor" Then
            tytuł = "P O R Ó W N A W C Z Y   H O R O S K O P   H A R M O N I C Z N Y"
        ElseIf horoskop = "okresharmontra" Then
            tytuł = "O K R E S O W E    T R A N Z Y T Y    H A R M O N I C Z N E"
        ElseIf horoskop = "okresharmondyrpry" Then
            tytuł = "O K R E S O W E    D Y R E K C J E    H A R M O N I C Z N E    P R Y M A R N E"
        ElseIf horoskop = "okresharmondyrsol" Then
            tytuł = "O K R E S O W E    D Y R E K C J E    H A R M O N I C Z N E    Ł U K U    S O L A R N E G O"
        ElseIf horoskop = "przestrzen" Then
            tytuł = "P R Z E S T R Z E Ń   L O K A L N A"
        ElseIf horoskop = "jonas" Then
            tytuł = "C Y K L    J O N A S A"
        ElseIf horoskop = "biorytmy" Then
            ' bior below 3 selects the individual heading and 3 or more the partner heading. For
            ' example, bior = 2 gives the individual title and bior = 3 the partner one. With
            ' Option Strict Off the comparison is resolved at run time if bior is not numeric, and
            ' text that cannot be converted to a number would raise an exception here.
            If bior < 3 Then
                tytuł = "B I O R Y T M Y   I N D Y W I D U A L N E"
            Else
                tytuł = "B I O R Y T M Y   P A R T N E R S K I E"
            End If
        ElseIf horoskop = "biodynamika" Then
            tytuł = "K A L E N D A R Z   B I O D Y N A M I C Z N Y"
        End If
        ' Runs after the chain on every call, so the caption is rewritten even when no branch
        ' matched, and then it repeats the heading still held in tytuł. The prefix is a fixed
        ' literal with trailing spaces that separate it from the heading.
        frmAstrolog.Text = "ASTROLOG 4.2 DEMO     " + tytuł
    End Sub


End Module
