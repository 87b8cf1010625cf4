''' <summary>
''' Holds the program's shared state and declares no methods. It starts with fixed-width string
''' record structures whose VBFixedString widths give each record a constant size in the VB
''' random-access file functions. Hundreds of module-level scalars and arrays follow, grouped by
''' first letter between dashed separators. Because this is a Module, every Public member is shared
''' and can be read or changed unqualified from any code in the project, so one value is seen by all
''' callers. Last come one instance of each structure, each followed by a ValueType field that holds
''' a boxed copy of it, plus three arrays of small file-code structures.
''' </summary>
Module Deklar

    ''' <summary>
    ''' Six fixed-width strings totalling 24+2+2+2+2+3 = 35 characters. The widths limit a field
    ''' only when the record passes through the VB file functions, where each value is padded or cut
    ''' to its declared width. In memory a field can hold a string of any length.
    ''' </summary>
    Public Structure MiastaInfo
        ''' <summary>
        ''' Has the same 24-character width as miasto in TownsInfo, BiezacyInfo and OsobyInfo and
        ''' miejscowosc in ProjektInfo, so a name copied between these records keeps the same length
        ''' when written.
        ''' </summary>
        <VBFixedString(24)> Public miasto As String                 'Wyraz für Länder/Städte
        ''' <summary>
        ''' Longitude degrees here are two characters wide, where TownsInfo, BiezacyInfo and
        ''' OsobyInfo give them three. A value such as 120 would be cut to two characters when
        ''' written.
        ''' </summary>
        <VBFixedString(2)> Public stopnieDlug As String             'Wyraz für Längengrad in Grad
        <VBFixedString(2)> Public minutyDlug As String              'Wyraz für Längengrad in Minuten
        <VBFixedString(2)> Public stopnieSzer As String             'Wyraz für Breitengrad in Grad
        <VBFixedString(2)> Public minutySzer As String              'Wyraz für Breitengrad in Minuten
        ''' <summary>
        ''' Three characters wide, while the time-zone fields of the other location records are
        ''' five.
        ''' </summary>
        <VBFixedString(3)> Public strefa As String                  'Wyraz für Zeitzone
    End Structure

    ''' <summary>
    ''' Six fixed-width text fields of 12, 11, 12, 13, 13 and 13 characters, 74 in all. Every field
    ''' is a String, so any number kept here exists as text and has to be converted by whoever reads
    ''' it.
    ''' </summary>
    Public Structure PlanetkiInfo
        ''' <summary>
        ''' Twelve characters are kept in a file record; a longer value assigned in memory is cut to
        ''' this width only on write.
        ''' </summary>
        <VBFixedString(12)> Public ass As String
        <VBFixedString(11)> Public es As String
        <VBFixedString(12)> Public iis As String
        <VBFixedString(13)> Public omds As String
        <VBFixedString(13)> Public omms As String
        <VBFixedString(13)> Public ems As String
    End Structure

    ''' <summary>
    ''' Record of 84 characters: 24+24 for the two names, 3+2+1 for longitude, 2+2+1 for latitude,
    ''' then five 5-character zone fields making 25.
    ''' </summary>
    Public Structure TownsInfo
        <VBFixedString(24)> Public panstwo As String                'Name des Landes (Es gibt auch Astrostädte)
        <VBFixedString(24)> Public miasto As String                 'Startortname
        ''' <summary>
        ''' Three characters fit longitude degrees up to 180. The sign is not part of this field; it
        ''' is stored separately in the one-character dlugGeog.
        ''' </summary>
        <VBFixedString(3)> Public stopnieDlug As String             'Startort Längengrad in Grad
        <VBFixedString(2)> Public minutyDlug As String              'Startort Längengrad in Minuten
        ''' <summary>
        ''' A single character, so only the sign symbol fits; any longer text assigned here is cut
        ''' to its first character on write.
        ''' </summary>
        <VBFixedString(1)> Public dlugGeog As String                'Startort östlich (+) oder westlich (-)
        <VBFixedString(2)> Public stopnieSzer As String             'Startort Breitengrad in Grad
        <VBFixedString(2)> Public minutySzer As String              'Startort Breitengrad in Minuten
        <VBFixedString(1)> Public szerGeog As String                'Startort nördlich (+) oder südlich (-)
        ''' <summary>
        ''' strefa1 through strefa5 are five parallel 5-character fields, laid out one after another
        ''' in the record from offset 59 to offset 84.
        ''' </summary>
        <VBFixedString(5)> Public strefa1 As String                 'Zeitzone standard
        <VBFixedString(5)> Public strefa2 As String                 'Zeitzone extra
        <VBFixedString(5)> Public strefa3 As String                 'Zeitzone extra 2
        <VBFixedString(5)> Public strefa4 As String                 'Zeitzone extra 3
        <VBFixedString(5)> Public strefa5 As String                 'Alternative Zeitzone
    End Structure

    ''' <summary>
    ''' A single 53-character field, so the record length equals 53.
    ''' </summary>
    Public Structure StrefyInfo
        <VBFixedString(53)> Public strefa As String                  'Name Zeitzone
    End Structure

    ''' <summary>
    ''' One 2-character field, so a value written to file is at most two characters, for example
    ''' "12"; a value of 100 or more does not fit.
    ''' </summary>
    Public Structure ZakresTabInfo
        <VBFixedString(2)> Public zakresAspektu As String            'Bereich (Orbis) Aspekte im Programm
    End Structure

    ''' <summary>
    ''' Record of 180 characters: 69 for name, date and place, twelve 6-character planeta fields
    ''' (72), six 6-character dom fields (36), then ir (1) and ip (2).
    ''' </summary>
    Public Structure ProjektInfo
        ''' <summary>
        ''' At 32 characters this name field is wider than nazwisko (24) or imie (25) alone, but
        ''' narrower than the two together (49).
        ''' </summary>
        <VBFixedString(32)> Public imienazwisko As String           'Namen und Nachnamen
        <VBFixedString(5)> Public rok As String                     'Jahr
        <VBFixedString(2)> Public miesiac As String                 'Monat
        <VBFixedString(2)> Public dzien As String                   'Tag
        <VBFixedString(2)> Public godzina As String                 'Stunde
        <VBFixedString(2)> Public minuty As String                  'Minuten
        ''' <summary>
        ''' Uses the same 24-character width as the miasto fields of the other records.
        ''' </summary>
        <VBFixedString(24)> Public miejscowosc As String            'Name der Startstadt
        '***************************
        <VBFixedString(6)> Public planeta1 As String                'Planeten in Grad
        ''' <summary>
        ''' With planeta1 above, planeta1 through planeta12 form twelve fields of six characters
        ''' each, 72 characters in all.
        ''' </summary>
        <VBFixedString(6)> Public planeta2 As String
        <VBFixedString(6)> Public planeta3 As String
        <VBFixedString(6)> Public planeta4 As String
        <VBFixedString(6)> Public planeta5 As String
        <VBFixedString(6)> Public planeta6 As String
        <VBFixedString(6)> Public planeta7 As String
        <VBFixedString(6)> Public planeta8 As String
        <VBFixedString(6)> Public planeta9 As String
        <VBFixedString(6)> Public planeta10 As String
        <VBFixedString(6)> Public planeta11 As String
        <VBFixedString(6)> Public planeta12 As String
        '***************************
        <VBFixedString(6)> Public dom1 As String                    'Häuser in Grad
        ''' <summary>
        ''' With dom1 above, dom1 through dom6 give six 6-character fields, 36 characters, starting
        ''' at offset 141 of the record.
        ''' </summary>
        <VBFixedString(6)> Public dom2 As String
        <VBFixedString(6)> Public dom3 As String
        <VBFixedString(6)> Public dom4 As String
        <VBFixedString(6)> Public dom5 As String
        <VBFixedString(6)> Public dom6 As String
        ''' <summary>
        ''' ir and ip share names with module-level Byte variables declared further down. Inside
        ''' other code the bare names reach those Bytes, so these string fields must be reached
        ''' through a ProjektInfo instance.
        ''' </summary>
        <VBFixedString(1)> Public ir As String                      'Sternzeichen
        <VBFixedString(2)> Public ip As String                      'Planeten
    End Structure

    ''' <summary>
    ''' The largest record, 1542 characters. By section: 40 for the cross-reference and file-date
    ''' fields, 122 for name, sex and comment, 15 for date and time, 64 for place, 4 for tetka, 324
    ''' each for the planeta and wczoraj sets, 15 for retrograde flags, 13 for sysdom, 216 for dom,
    ''' 1 for uni, 32 for the Julian-date and obliquity fields, and 372 for the person fields.
    ''' </summary>
    Public Structure BiezacyInfo
        '------------------------------------------------------------------
        <VBFixedString(23)> Public nieradix As String               'Nichtradix-Querverweis
        <VBFixedString(17)> Public dataplik As String               'Symbol für Datum im Dateinamen
        '------------------------------------------------------------------
        <VBFixedString(24)> Public nazwisko As String               'Name
        <VBFixedString(25)> Public imie As String                   'Vorname
        <VBFixedString(1)> Public plec As String                    'Geschlecht
        <VBFixedString(72)> Public komentarz As String              'Kommentar
        '------------------------------------------------------------------
        <VBFixedString(5)> Public rok As String                     'Jahr
        <VBFixedString(2)> Public miesiac As String                 'Monat
        <VBFixedString(2)> Public dzien As String                   'Tag
        <VBFixedString(2)> Public godzina As String                 'Stunde
        <VBFixedString(2)> Public minuty As String                  'Minuten
        ''' <summary>
        ''' Seconds occupy two characters, so the range written to file is limited to two digits.
        ''' </summary>
        <VBFixedString(2)> Public sekundy As String                 'Sekunden
        '------------------------------------------------------------------
        <VBFixedString(24)> Public miasto As String                 'Stadt
        <VBFixedString(24)> Public panstwo As String                'Land
        ''' <summary>
        ''' The place block, 24+24+3+2+1+2+2+1+5 = 64 characters, has the same order and widths as
        ''' the one in OsobyInfo. Values can therefore move field for field between the two records
        ''' without being cut.
        ''' </summary>
        <VBFixedString(3)> Public stopnieDlug As String             'Längengrad in Grad
        <VBFixedString(2)> Public minutyDlug As String              'Längengrad in Minuten
        <VBFixedString(1)> Public dlugGeog As String                'East (+) West (-)
        <VBFixedString(2)> Public stopnieSzer As String             'Breitengrad in Grad
        <VBFixedString(2)> Public minutySzer As String              'Breitengrad in Minuten
        <VBFixedString(1)> Public szerGeog As String                'Nord (+) Süd (-)
        <VBFixedString(5)> Public strefa As String                  'Zeitzone
        '------------------------------------------------------------------
        <VBFixedString(4)> Public tetka As String                   'Name der Tetka
        '***************************
        <VBFixedString(18)> Public planeta0 As String
        ''' <summary>
        ''' With planeta0 above, planeta0 through planeta17 make eighteen 18-character fields, 324
        ''' characters.
        ''' </summary>
        <VBFixedString(18)> Public planeta1 As String
        <VBFixedString(18)> Public planeta2 As String
        <VBFixedString(18)> Public planeta3 As String
        <VBFixedString(18)> Public planeta4 As String
        <VBFixedString(18)> Public planeta5 As String
        <VBFixedString(18)> Public planeta6 As String
        <VBFixedString(18)> Public planeta7 As String
        <VBFixedString(18)> Public planeta8 As String
        <VBFixedString(18)> Public planeta9 As String
        <VBFixedString(18)> Public planeta10 As String
        <VBFixedString(18)> Public planeta11 As String
        <VBFixedString(18)> Public planeta12 As String
        <VBFixedString(18)> Public planeta13 As String
        <VBFixedString(18)> Public planeta14 As String
        <VBFixedString(18)> Public planeta15 As String
        <VBFixedString(18)> Public planeta16 As String
        <VBFixedString(18)> Public planeta17 As String
        '***************************
        <VBFixedString(18)> Public wczoraj0 As String
        ''' <summary>
        ''' wczoraj0 through wczoraj17 mirror the planeta set exactly in count and width, so field n
        ''' of one set pairs with field n of the other.
        ''' </summary>
        <VBFixedString(18)> Public wczoraj1 As String
        <VBFixedString(18)> Public wczoraj2 As String
        <VBFixedString(18)> Public wczoraj3 As String
        <VBFixedString(18)> Public wczoraj4 As String
        <VBFixedString(18)> Public wczoraj5 As String
        <VBFixedString(18)> Public wczoraj6 As String
        <VBFixedString(18)> Public wczoraj7 As String
        <VBFixedString(18)> Public wczoraj8 As String
        <VBFixedString(18)> Public wczoraj9 As String
        <VBFixedString(18)> Public wczoraj10 As String
        <VBFixedString(18)> Public wczoraj11 As String
        <VBFixedString(18)> Public wczoraj12 As String
        <VBFixedString(18)> Public wczoraj13 As String
        <VBFixedString(18)> Public wczoraj14 As String
        <VBFixedString(18)> Public wczoraj15 As String
        <VBFixedString(18)> Public wczoraj16 As String
        <VBFixedString(18)> Public wczoraj17 As String
        '***************************
        <VBFixedString(1)> Public retrogradacja0 As String
        ''' <summary>
        ''' With retrogradacja0 above, there are fifteen one-character flags numbered 0 to 14. That
        ''' is three fewer than the planeta and wczoraj sets, so entries 15 to 17 of those sets have
        ''' no flag here.
        ''' </summary>
        <VBFixedString(1)> Public retrogradacja1 As String
        <VBFixedString(1)> Public retrogradacja2 As String
        <VBFixedString(1)> Public retrogradacja3 As String
        <VBFixedString(1)> Public retrogradacja4 As String
        <VBFixedString(1)> Public retrogradacja5 As String
        <VBFixedString(1)> Public retrogradacja6 As String
        <VBFixedString(1)> Public retrogradacja7 As String
        <VBFixedString(1)> Public retrogradacja8 As String
        <VBFixedString(1)> Public retrogradacja9 As String
        <VBFixedString(1)> Public retrogradacja10 As String
        <VBFixedString(1)> Public retrogradacja11 As String
        <VBFixedString(1)> Public retrogradacja12 As String
        <VBFixedString(1)> Public retrogradacja13 As String
        <VBFixedString(1)> Public retrogradacja14 As String
        '***************************
        <VBFixedString(13)> Public sysdom As String                 'Name des Häusersystems
        '***************************
        <VBFixedString(18)> Public dom0 As String                   'Sternzeichen Planeten Häuser
        ''' <summary>
        ''' With dom0 above, dom0 through dom11 are twelve 18-character fields, 216 characters,
        ''' where OsobyInfo holds only six dom fields of 6 characters.
        ''' </summary>
        <VBFixedString(18)> Public dom1 As String                   'Sternzeichen Planeten Häuser
        <VBFixedString(18)> Public dom2 As String                   'Sternzeichen Planeten Häuser
        <VBFixedString(18)> Public dom3 As String                   'Sternzeichen Planeten Häuser
        <VBFixedString(18)> Public dom4 As String                   'Sternzeichen Planeten Häuser
        <VBFixedString(18)> Public dom5 As String                   'Sternzeichen Planeten Häuser
        <VBFixedString(18)> Public dom6 As String                   'Sternzeichen Planeten Häuser
        <VBFixedString(18)> Public dom7 As String                   'Sternzeichen Planeten Häuser
        <VBFixedString(18)> Public dom8 As String                   'Sternzeichen Planeten Häuser
        <VBFixedString(18)> Public dom9 As String                   'Sternzeichen Planeten Häuser
        <VBFixedString(18)> Public dom10 As String                  'Sternzeichen Planeten Häuser
        <VBFixedString(18)> Public dom11 As String                  'Sternzeichen Planeten Häuser
        ''' <summary>
        ''' One character, the same width as uni in OsobyInfo and OsobyOldInfo, so the value copies
        ''' across unchanged.
        ''' </summary>
        <VBFixedString(1)> Public uni As String                     'Topozentrisches - geozentrisches System
        '------------------------------------------------------------------
        <VBFixedString(16)> Public datajulianska As String          'Julianisches Datum
        <VBFixedString(16)> Public nachylenieEkl As String          'Neigung der Ekliptik
        '------------------------------------------------------------------
        <VBFixedString(72)> Public osobaSpis As String      'Person aus der Liste
        ''' <summary>
        ''' osobaA1 through osobaB3 give six 50-character fields, 300 in all. The module also has
        ''' osobaC1 to osobaC3 string variables, for which this record has no matching fields.
        ''' </summary>
        <VBFixedString(50)> Public osobaA1 As String        'Person in Harmonischen Tabellen
        <VBFixedString(50)> Public osobaA2 As String        'Person in Harmonischen Tabellen
        <VBFixedString(50)> Public osobaA3 As String        'Person in Harmonischen Tabellen
        <VBFixedString(50)> Public osobaB1 As String        'Person in Harmonischen Tabellen
        <VBFixedString(50)> Public osobaB2 As String        'Person in Harmonischen Tabellen
        <VBFixedString(50)> Public osobaB3 As String        'Person in Harmonischen Tabellen
    End Structure

    ''' <summary>
    ''' Record of 269 characters: 64 for name, date and time, 64 for place, 1 for sex, 101 for the
    ''' fifteen point fields, 36 for six houses, and 3 one-character fields at the end.
    ''' </summary>
    Public Structure OsobyInfo
        <VBFixedString(24)> Public nazwisko As String               'Name
        <VBFixedString(25)> Public imie As String                   'Vorname
        ''' <summary>
        ''' Five characters, matching rok in ProjektInfo and BiezacyInfo.
        ''' </summary>
        <VBFixedString(5)> Public rokur As String                   'Jahr
        <VBFixedString(2)> Public miesiacur As String               'Monat
        <VBFixedString(2)> Public dzienur As String                 'Tag
        <VBFixedString(2)> Public godzinaur As String               'Stunde
        <VBFixedString(2)> Public minutyur As String                'Minuten
        ''' <summary>
        ''' The only field OsobyOldInfo lacks. Because of it, every field after minutyur sits two
        ''' characters later in this layout than in the other one.
        ''' </summary>
        <VBFixedString(2)> Public sekundyur As String               'Sekunden

        ''' <summary>
        ''' Starts the 64-character place block that matches BiezacyInfo in order and width.
        ''' </summary>
        <VBFixedString(24)> Public miasto As String                 'Stadt
        <VBFixedString(24)> Public panstwo As String                'Land
        <VBFixedString(3)> Public stopnieDlug As String             'Längengrad in Grad
        <VBFixedString(2)> Public minutyDlug As String              'Längengrad in Minuten
        <VBFixedString(1)> Public dlugGeog As String                'East (+) West (-)
        <VBFixedString(2)> Public stopnieSzer As String             'Breitengrad in Grad
        <VBFixedString(2)> Public minutySzer As String              'Breitengrad in Minuten
        <VBFixedString(1)> Public szerGeog As String                'Nord (+) Sud (-)
        <VBFixedString(5)> Public strefa As String                  'Zeitzone
        '------------------------------------------------------------------
        <VBFixedString(1)> Public plec As String                    'Geschlecht
        '------------------------------------------------------------------
        <VBFixedString(6)> Public slonce As String                  'Sonne
        ''' <summary>
        ''' The point widths mix 6 and 7 characters. slonce, ksiezyc, wezel and lilith are 6, and
        ''' the other eleven are 7, giving 4×6 + 11×7 = 101.
        ''' </summary>
        <VBFixedString(6)> Public ksiezyc As String                 'Mond
        <VBFixedString(7)> Public merkury As String                 'Merkur
        <VBFixedString(7)> Public wenus As String                   'Venus
        <VBFixedString(7)> Public mars As String                    'Mars
        <VBFixedString(7)> Public ceres As String                   'Ceres
        <VBFixedString(7)> Public jowisz As String                  'Jupiter
        <VBFixedString(7)> Public saturn As String                  'Saturn
        <VBFixedString(7)> Public uran As String                    'Uranus
        <VBFixedString(7)> Public neptun As String                  'Neptun
        <VBFixedString(7)> Public pluton As String                  'Pluto
        <VBFixedString(7)> Public eris As String                    'Eris
        <VBFixedString(6)> Public wezel As String                   'Knoten
        <VBFixedString(6)> Public lilith As String                  'Lilith
        <VBFixedString(7)> Public chiron As String                  'Chiron
        '------------------------------------------------------------------
        <VBFixedString(6)> Public dom1 As String                    'First house
        ''' <summary>
        ''' With dom1 above, there are six 6-character house fields, 36 characters.
        ''' </summary>
        <VBFixedString(6)> Public dom2 As String                    'Second
        <VBFixedString(6)> Public dom3 As String                    'Third
        <VBFixedString(6)> Public dom4 As String                    'Fourth
        <VBFixedString(6)> Public dom5 As String                    'Fifth
        <VBFixedString(6)> Public dom6 As String                    'Sixth
        '------------------------------------------------------------------
        <VBFixedString(1)> Public sysdom As String                  'House system name
        ''' <summary>
        ''' At one character each, koment and sysdom here can keep only a single symbol, unlike
        ''' komentarz (72) and sysdom (13) in BiezacyInfo.
        ''' </summary>
        <VBFixedString(1)> Public koment As String                  'Comment
        <VBFixedString(1)> Public uni As String                     'Topozentrisches - geozentrisches System
    End Structure

    ''' <summary>
    ''' Field for field the same as OsobyInfo except for sekundyur, so it is 267 characters instead
    ''' of 269. Reading records with one type that were written with the other shifts every field
    ''' after the minutes by two characters and misaligns every record that follows.
    ''' </summary>
    Public Structure OsobyOldInfo
        <VBFixedString(24)> Public nazwisko As String               'Namen
        <VBFixedString(25)> Public imie As String                   'Vornamen
        ''' <summary>
        ''' The date fields stop at minutyur; no seconds field follows here.
        ''' </summary>
        <VBFixedString(5)> Public rokur As String                   'Jahr
        <VBFixedString(2)> Public miesiacur As String               'Monat
        <VBFixedString(2)> Public dzienur As String                 'Tage
        <VBFixedString(2)> Public godzinaur As String               'Stunden
        <VBFixedString(2)> Public minutyur As String                'Minuten

        <VBFixedString(24)> Public miasto As String                 'Länderstädte
        <VBFixedString(24)> Public panstwo As String                'Ländernamen
        <VBFixedString(3)> Public stopnieDlug As String             'Längengrad in Grad
        <VBFixedString(2)> Public minutyDlug As String              'Längengrad in Minuten
        <VBFixedString(1)> Public dlugGeog As String                'Ost(+) West (-)
        <VBFixedString(2)> Public stopnieSzer As String             'Breitengrad in Grad
        <VBFixedString(2)> Public minutySzer As String              'Breitengrad in Minuten
        <VBFixedString(1)> Public szerGeog As String                'Norden (+) Süden (-)
        <VBFixedString(5)> Public strefa As String                  'Die Zeitzone

        <VBFixedString(1)> Public plec As String                    'Geschlecht

        ''' <summary>
        ''' The point fields repeat OsobyInfo's widths exactly, 101 characters in all.
        ''' </summary>
        <VBFixedString(6)> Public slonce As String                  'Sonne
        <VBFixedString(6)> Public ksiezyc As String                 'Mond
        <VBFixedString(7)> Public merkury As String                 'Merkur
        <VBFixedString(7)> Public wenus As String                   'Venus
        <VBFixedString(7)> Public mars As String                    'Mars
        <VBFixedString(7)> Public ceres As String                   'Ceres
        <VBFixedString(7)> Public jowisz As String                  'Jupiter
        <VBFixedString(7)> Public saturn As String                  'Saturn
        <VBFixedString(7)> Public uran As String                    'Uran
        <VBFixedString(7)> Public neptun As String                  'Neptun
        <VBFixedString(7)> Public pluton As String                  'Pluto
        <VBFixedString(7)> Public eris As String                    'Eris
        <VBFixedString(6)> Public wezel As String                   'Knoten
        <VBFixedString(6)> Public lilith As String                  'Lilith
        <VBFixedString(7)> Public chiron As String                  'Chiron
        ''' <summary>
        ''' Six house fields of 6 characters, the same as in OsobyInfo.
        ''' </summary>
        <VBFixedString(6)> Public dom1 As String                    'House 1
        <VBFixedString(6)> Public dom2 As String                    'House 2
        <VBFixedString(6)> Public dom3 As String                    'House 3
        <VBFixedString(6)> Public dom4 As String                    'House 4
        <VBFixedString(6)> Public dom5 As String                    'House 5
        <VBFixedString(6)> Public dom6 As String                    'House 6
        ''' <summary>
        ''' These last three one-character fields end the record at offset 267.
        ''' </summary>
        <VBFixedString(1)> Public sysdom As String                  'Houses system name
        <VBFixedString(1)> Public koment As String                  'Comment
        <VBFixedString(1)> Public uni As String                     'Topo - geocentric system
    End Structure

    '================================================================================================

    Public Structure plikDos
        ''' <summary>
        ''' A single one-character field; plik below is an array of 501 of these.
        ''' </summary>
        <VBFixedString(1)> Public kod As String
    End Structure

    Public Structure plik1
        ''' <summary>
        ''' Inside a Structure, Dim declares a Public member, so kodWin is accessible like the
        ''' Public fields elsewhere. Short is 16-bit.
        ''' </summary>
        Dim kodWin As Short
    End Structure

    Public Structure plikLong
        ''' <summary>
        ''' Declared with Dim, so Public as well; Integer is 32-bit, twice the width of plik1's
        ''' field.
        ''' </summary>
        Dim kodLong As Integer
    End Structure
    '================================================================================================

    Public kartka, AktForm, amax, amaxDor, amaxOld As Byte
    ''' <summary>
    ''' Short covers -32768 to 32767; going one step past either end raises OverflowException under
    ''' default checking.
    ''' </summary>
    Public ai, aj, ak, al As Short
    ''' <summary>
    ''' Integer fields start at 0 like every numeric field here, since module fields without an
    ''' initializer take their type's default.
    ''' </summary>
    Public AktHeight, Aktwidth As Integer
    Public ascendent, aya As Double
    ''' <summary>
    ''' Module-level Strings without an initializer start as Nothing. Calling a member such as
    ''' Length before the first assignment throws NullReferenceException.
    ''' </summary>
    Public ad, adres, ae, astrokan, astromapa, astrotyp, astrowyraz, aw, ayan As String
    Public Akcept, animek, asma, aspefem, aspdom As Boolean
    ''' <summary>
    ''' Color is a structure, so this starts as Color.Empty rather than Nothing until assigned.
    ''' </summary>
    Public atrament As Color
    '----------------------------------------------------------------
    Public b1m, b2m, b1mA, b2mA, b1mB, b2mB, b1m3, b2m3, b1mpo, b2mpo, b1r, b2r, bar, barwnik, BazaNum, BazaANum, BazaBNum, bazka, BiezNum, bior, blokHarmon, byl As Byte
    ''' <summary>
    ''' All five are Short, including BiezacyRecord, so a record number stored here cannot exceed
    ''' 32767.
    ''' </summary>
    Public b3, b4, BiezacyRecord, bioZod, bkod As Short
    Public bmtx, bmty, bmtz As Integer
    Public beta, bm, bm1, bm2, bmpo, bpl, br, bzet As Double
    ''' <summary>
    ''' Twenty String variables, all starting as Nothing.
    ''' </summary>
    Public bazadat, bd, be, bewu, bezdom, bezdom1, bezdom2, bezdom3, bezdomA, bezdomB, bezdomAhar, bezdomBhar, bezdomChar, bezdomh, bladMain, blokujMysze, bw, bwold, bwpam, bwzap As String
    Public blokpas, blokResize, blokspis, blokTab, bu As Boolean
    ''' <summary>
    ''' Starts as Color.Empty, like atrament.
    ''' </summary>
    Public barwa As Color
    '----------------------------------------------------------------
    Public colorNum, csol, ctr, cykl As Byte
    ''' <summary>
    ''' CurrentRecord is Short, like BiezacyRecord, with the same upper limit of 32767.
    ''' </summary>
    Public CurrentRecord, czas As Short
    Public ckod As Integer
    Public ck As Double
    ''' <summary>
    ''' copy is a module-level variable, so inside this project the bare name refers to this String.
    ''' </summary>
    Public CurrentFileName, copy, cw, cww, cz, czs As String
    Public centruj, cmp As Boolean
    '----------------------------------------------------------------
    Public dd1, dd2, ddA, ddB, derel, dn, dni, dom, domyNum As Byte
    Public dpro As Short
    Public druknum, druknum1, druknum2, dyn As Byte
    Public dasp, dbior, d1bior, d2bior, dde, des, dlugTyt, domprof, dpam, dpo, dt, dzien As Short
    Public d, der, det, dk, dp, dtab1, dtab2, dtd As Integer
    ''' <summary>
    ''' Thirteen Double fields starting at 0.0.
    ''' </summary>
    Public dee, delta, dksi, dokl, dpde0, dpde1, dpde2, dpde3, dpdk0, dpdk1, dpdk2, dpdk3, dte As Double
    ''' <summary>
    ''' These date and day values are Strings, so any arithmetic on them needs an explicit
    ''' conversion by the caller.
    ''' </summary>
    Public dataAstro, databiez, databiezPDF, datakoncowa, dataplik, datapocz, datarad, dataznak, dzienbiez As String
    Public dg, dgA, dgB, dg3, dewu, dgpo, dtyg, DzienStref1, DzienStref2, dgr, dw, dzienTyg, dzienbiezPDF As String
    Public dekCer, dekEri, dyspinfo, dodajMiasto, drukuj, drukujPoziom As Boolean
    Public dane_kol As Color
    '----------------------------------------------------------------
    Public ekon, elekrok, etra, ezac As Byte
    Public easp, ebad, ele, elekt, elp, enp, epas, erek, erys, esol, ewka As Short
    Public elf, elk, elka, ell, en As Integer
    Public eA, eB, e3, ekl, ele1, ele2, epam, epocz, eps, erad As Double
    Public ew As String
    Public epa, ezak As Boolean
    '----------------------------------------------------------------
    Public ff1, ff2, ffA, ffB, file_num, FileNum, FileNum1, FileNum2, FileNum3, figa, formTyp, formTypOld As Byte
    Public fbior, f1bior, f2bior, fpam, fpo, fpro, fs As Short
    Public f, fal, fk, fp, fw, fz As Integer
    ''' <summary>
    ''' Single keeps about seven significant digits; values copied into these from Double lose
    ''' precision.
    ''' </summary>
    Public fnhpos, fnhcsrlin, fontSize As Single
    Public fd As Double
    Public fm, fontName, forma, formDruk, formaOld As String
    Public figAMC, figCer, figChi, figCzK, figEri, figWez, formEdyt, framework As Boolean
    ''' <summary>
    ''' FontStyle is an enumeration whose default value 0 is FontStyle.Regular, so fontStyl starts
    ''' as Regular.
    ''' </summary>
    Public fontStyl As FontStyle
    '----------------------------------------------------------------
    Public gg1, gg2, ggA, ggB, gFlag, godzpl, grubosc As Byte
    Public gs, gbior, g1bior, g2bior, g4, gfa, gpam, gpo, gpro As Short
    Public formularzykWczyt As Boolean
    Public g, g1, gk, gp, gw, gz As Integer
    Public g0, g2 As Double
    Public gw1, gw2, gw3, gw4, gw5, gw6, gw7 As String
    Public gasnij, grafik, Greenwich, gumuj As Boolean
    ''' <summary>
    ''' Holds only a reference and starts as Nothing; no Graphics object is created here.
    ''' </summary>
    Public graph As Graphics
    '----------------------------------------------------------------
    Public HorNum, hex As Byte
    Public h, h1, h2, h3, har As Short
    Public hMax As Integer
    Public ha1, ha2 As Single
    Public haslo, horoskop, hw As String
    Public helio, ha90 As Boolean
    '----------------------------------------------------------------
    Public iDruk_num, ip, ip1, ip2, ip3, ipA, ipB, ipoz, ir, ir1, ir2, ir3, irA, irB, iwt5, izm As Byte
    ''' <summary>
    ''' i is shared program-wide, so any routine that uses it as a loop counter shares that counter
    ''' with every other routine that does the same.
    ''' </summary>
    Public i, iDruk12, ij, ik, ik1, ik2, ik3, ileOpisow, ileSortowan, ipe As Short
    Public igraf, iko As Integer
    Public iws As Single
    Public imie, imie3, imieA, imieB, imienazw, imienazw1, imienazw2, imienazw3, imienazwA, imienazwB, imienazwAhar, imienazwBhar, imienazwChar, imieproj As String
    Public ih As Boolean
    '----------------------------------------------------------------
    Public jakszybko, jałowy, jas As Byte
    Public j, jest, jk As Short
    ''' <summary>
    ''' jal and jał are different identifiers because ł and l are different characters, so each
    ''' holds its own Integer.
    ''' </summary>
    Public jal, jał As Integer
    ''' <summary>
    ''' Thirty Double fields, all starting at 0.0.
    ''' </summary>
    Public j1, j1bior, j2, j2bior, j3, j3bior, janek, jbior, jcpro, jd, jd0, jdA, jdB, jd3, jdd, jde, jdhor, jdkonc, jdold, jdp, jdpam, jdrad, jdw, jdz, jepro, jp, jpocz, jpro, jur, jurold As Double
    Public jed, jeddyr, jedesc, jedpro, jedsfe, jedsol, jedtra, jedn, jedndyr, jednesc, jednpro, jednsfe, jednsol, jedntra As String
    Public jestastro, juld As Boolean
    '----------------------------------------------------------------
    Public karet, kjał, kol, kolform, kolor, kolorek, konty, konwert, kopia, kopiaAkt, korekta As Byte
    Public kpam As Short
    Public kszu, kw As Byte
    ''' <summary>
    ''' SByte is signed, -128 to 127, the only signed one-byte variable in the module.
    ''' </summary>
    Public kalpix As SByte
    Public k, k1, k2, k3, kj, krok, krokdyr, krokesc, krokpro, kroksfe, kroksol, kroktra As Short
    Public kaa1, kaa2, kondom As Single
    Public kolumna As Double
    Public kk, kk4, kk6, klucz, kom, kom1, kom2, kome1, kome2, kome3, komentarz, kontharm, kop, krytyczny As String
    Public konwersjaSpisu, kolAsp, kolZyw, konwersO, konwersZ, kopiuj As Boolean
    ''' <summary>
    ''' kolorPedzla is typed as the base Brush class and starts as Nothing until some brush is
    ''' assigned.
    ''' </summary>
    Public kolorTla As Color, kolorekTla As Color, kolorPedzla As Brush
    '----------------------------------------------------------------
    Public l1m, l2m, l1m3, l1mA, l1mB, l1mpo, l1r, l2m3, l2mA, l2mB, l2mpo, l2r, l3, ld, leonzodiak, lf, lfazy, lfazyold As Byte
    Public lin0, lin1, lin2, lin3, linasp, lip0, lip1, lip2, lip3, lszu As Byte
    Public l, l0, l1, l2, la, LastMiasta, LastRecord, LastTowns, lb, ldpam, li, lic, licz, liczmax, lj, ljał, lk, lk1, lk2 As Short
    Public lo, lp, lpam, lpzac, ls, lt, lun, lu, lx, ly, lz, lzac As Short
    Public lambda, lc, lcpo, lcpro, lcrad, lepro, lg, lh, lm, lm1, lm2, lmpo, lr, lpl, lzet, lzet1 As Double
    Public liczSekundy As Boolean
    Public linia, linia1, linia3, LupData, lupJal, lupZac, lw As String
    Public lekkie, lupa, lupka, lupOrient As Boolean
    '----------------------------------------------------------------
    Public mm1, mm2, mmA, mmB, miastaNum, miastaWczyt As Byte
    Public m1bior, m2bior, mbior, mes, mpam, mpo, mpro As Short
    Public m, MeX, MeY, mk, mp, mtab1, mtab2, mtd As Integer
    Public mik, min As Single
    Public m0, m1, m2, m3, m4, m5, m9, medc, mi, mj, mx As Double
    Public matka, mdp, mdpc, mer, miejsc, miesiac, miesiaclen, MiesiacStref1, MiesiacStref2, mpol, mpolpo, mpor, mt, mtA, mtB, mt3, mtas, mtpo As String
    Public mapkol, meFo As Boolean
    Public mazak As SolidBrush
    '----------------------------------------------------------------
    Public nrkol, nr As Byte
    Public n, nl, np, num1, num2, num3 As Short
    Public nk As Integer
    Public nes As Single
    Public n0, n1, n2, n3, n4, n5, n9, ni, nj, ny As Double
    ''' <summary>
    ''' naglowek and nagłówek are two distinct String variables differing only in the letters ł and
    ''' ó, so writing one does not change the other.
    ''' </summary>
    Public naglowek, naglowekTranzyt, nagłówek, nazwaPliku, nazwis, nazwis3, nazwisA, nazwisB, nazwisAhar, nazwisBhar, nazwisChar As String
    Public nazwimie, nazwimie3, nazwimieA, nazwimieB, nazwisko, nazwiskoproj, nd, ng, nieradix, nieradix3, nieradixA, nieradixB, nieradixc, num As String
    Public naszaStopka, nom As Boolean
    '----------------------------------------------------------------
    Public okstref, osobyNum, osobyNum1, osobyWczyt, orb1, orb2 As Byte
    Public ObecnyRecord, olo, OstatniRecord As Short
    Public o0, o1, o2, o3, o4, orb As Single
    Public ok, ol, o1Old, omd, omdp, op, os, ow, owpam As Double
    Public odkryj, odkryjold, ojciec, okresowe, orientacja, osoba1, osoba2, osoba3 As String
    Public osobaA1, osobaA2, osobaA3, osobaB1, osobaB2, osobaB3, osobaC1, osobaC2, osobaC3 As String
    Public osobaA1har, osobaA2har, osobaA3har, osobaB1har, osobaB2har, osobaB3har, osobaC1har, osobaC2har, osobaC3har As String
    Public OOB, opisradix, opisporow, opiskon, opisprog, opistran, opissabian, opissolar, orient As Boolean
    '----------------------------------------------------------------
    Public pew, planetarna, plaProf, pliknum, pliknum1, pw As Byte
    Public pisz, pisz1, pisznaglowek, pixX, pixY, prof As Short
    Public pkw, półorb As Single
    Public p1Old, pax, pde, pde0, pdk, pdk0, pi, pi2, popczas, poziomLogo As Double
    Public partra, partraold, pasa, pasb, pg, pla, pla4, pla6, planetoidy, planetoidy5, planetoidyLeon, planetaProf, plec, planetyLeon1, planetyLeon2, planetyy, podtytuł As String
    Public ptw, ptw3, ptwA, ptwB, ptwpo, ptwr As String
    Public pdf, pocz0 As Boolean
    ''' <summary>
    ''' Starts as Nothing; no Pen is created here.
    ''' </summary>
    Public pisak As Pen
    Public q As Double
    '----------------------------------------------------------------
    Public roboczyNum As Byte
    Public recnum, RecordLen, rw As Short
    Public r1, r2, rpl, rsol, rspl, rzet As Double
    Public razy, ret As String
    Public rektkol, retro As Boolean
    '----------------------------------------------------------------
    Public SelNum, sortmode, spb, spisnum, spisnum1, spisnum2, spistem, spisynum, spiszak, sygnif As Byte
    Public sbf, sek, skdpro, skdpam As Short
    ''' <summary>
    ''' sumaLong is declared Integer, so it holds 32-bit values, as do the other sums on this line.
    ''' </summary>
    Public serialNo, skd, skdp, skdpo, skdk, suma, sumaLong, suma2, suma3, suma9, suma10, suma16 As Integer
    ''' <summary>
    ''' Eight Single fields, including the scale values, with Single's precision of about seven
    ''' digits.
    ''' </summary>
    Public sclX, sclY, skalaF, skalaOld, skalaX, skalaY, stref, st As Single
    Public sf, sk, skik, skok, sl, smax1, smax2, smax3, sp, spl, ssl, ssol, stb, stm, stn As Double
    Public s1bior, s2bior, sbior, sc, sc1, sc2, sc3, sciezka, scA, scB, sck, scold, scdek, scpam, scpo, scs, sct15 As String
    Public sd, sd3, sdA, sdB, sdh, seksusA, seksusB, seksusC, sg, sg3, sgA, sgB, sgpo, sgr, spa, spa5 As String
    Public spis, spis0, spis1, spis2, spisbiez, spisDruk, spisRPT, sr, strefa1, strefa2, strefa3, strefa4, strefa5, strefazap As String
    Public suma11, suma12, sumaString, sysd, sciezynka, sciezkaData, scpro, skdm As String
    Public sortuj, sprawdz, stylXP As Boolean
    '----------------------------------------------------------------
    Public tabele, test, tlo, townsNum, townsWczyt, townWczyt, tpd, tranSpis, TraNum, tw, typ As Byte
    Public trg1, trh1, tri, trilic, trilicz, trlp As Short
    Public TruepixX, TruepixY As Integer
    Public t0, tau, tau1, tau2, tau3, teZero, tm, tn As Double
    Public term1, term2, term3, term4, tetka, tetkapo, tetkatra, tetkazap, tytuł As String
    Public ter, terEgip, ToolTip, trans As Boolean
    '----------------------------------------------------------------
    Public uniw, unic, unicpo As Byte
    Public ufp As Boolean
    Public v, v1, vp, vpam, vx As Double
    Public vd As String
    Public ved As Boolean
    '----------------------------------------------------------------
    Public wd, wh, wp, wyswietl As Byte
    Public wdp, wiersznum As Short
    Public wMax, wOld As Integer
    ''' <summary>
    ''' In VB.NET Long is 64-bit, unlike WybranyKolor, which is a Color.
    ''' </summary>
    Public wybranyKol As Long
    Public wf As Single
    Public wiersz As Double
    Public WinVers, wers, wm, wyraz, wyraz0, wyraz1, wyraz2, wyraz3, wyraz4, wyraz5, wyraz6, wyrazLong, wyrazOpa As String
    Public wkd, wkde, wloz, wpisAya, wydruk_mono, wyliczone, wysCer, wysChi, wysCzK, wysEri, wysPkt, wysPla, wysRad, wysVtx, wytnij As Boolean
    Public wybraneTlo, wybranaPamiec, wybraneDane, wybraneMiasta, WybranyKolor As Color
    Public wybraneTlo_tekst, wybranaPamiec_tekst, wybraneDane_tekst, wybraneMiasta_tekst As Color
    '----------------------------------------------------------------
    Public xp As Short
    Public x0, x1, x2, x3, x4, x5, x6, xasc, xad, xd, xsol As Double
    Public xg As String
    '----------------------------------------------------------------
    Public ybior, y1bior, y2bior, ypam, ypo, ypro, ys, yy1, yy2, yy3, yyA, yyB As Short
    Public y, yk, yp, ysol, ytd As Integer
    Public y0, y1, y2, y3 As Double
    '----------------------------------------------------------------
    Public zm, zegNum As Byte
    Public zcz As Short
    Public z0, z1, z2, z3, z4, z5, zet, zet0 As Double
    ''' <summary>
    ''' znak() is declared without bounds, so it stays Nothing until ReDim or an array assignment.
    ''' Indexing it before that throws NullReferenceException.
    ''' </summary>
    Public zakresdat, zakup, zeg, zmiana, znaczek, znakczas, znak(), zod, zodtyp, zw, zzod, zzod4 As String
    Public zacmik, zapisDOC, zapisPDF, zegasp, zmianaRozmiaru, zzmianaSpisow, zmiroz, klik As Boolean

    ''' <summary>
    ''' Three Byte variables declared after the alphabetic groups and starting at 0.
    ''' </summary>
    Public ilup, klup, jlup As Byte

    '################################################################################################
    '                                        Arrays
    '################################################################################################

    Public aph(12, 13) As Byte
    ''' <summary>
    ''' VB array bounds are inclusive upper indices, so av(153, 136) has 154×137 = 21098 Byte
    ''' elements, allocated when the module's fields are initialized.
    ''' </summary>
    Public av(153, 136) As Byte
    Public avpam(27, 27) As Byte
    ''' <summary>
    ''' avrad and avtra share avpam's 28×28 shape but use Short instead of Byte elements.
    ''' </summary>
    Public avrad(27, 27) As Short
    Public avtra(27, 27) As Short
    Public ay(153, 136) As Byte
    ''' <summary>
    ''' Indices 0 to 210, so 211 Short elements; b and c below have the same size.
    ''' </summary>
    Public a(210) As Short
    Public alfagp(3) As Double
    Public azymut(12) As Double
    Public aspapl(12, 12) As String
    '----------------------------------------------------------------
    Public bazaWczyt(5) As Byte
    Public b(210) As Short
    Public bep(12) As Double
    ''' <summary>
    ''' Indices 0 to 1440, 1441 Doubles, the same size as lmka.
    ''' </summary>
    Public bmka(1440) As Double
    ''' <summary>
    ''' Starts as Nothing, the same as leaving the initializer off.
    ''' </summary>
    Public bitmapa As Bitmap = Nothing
    '----------------------------------------------------------------
    Public cityWczyt(8) As Byte
    Public c(210) As Short
    ''' <summary>
    ''' Every city array here has upper bound 10000, so indices 0 to 10000, 10001 entries, are valid
    ''' in each, and one index addresses the same slot in all of them.
    ''' </summary>
    Public city(10000) As String, cityp(10000) As String
    Public citysd(10000) As Byte, citymd(10000) As Byte, citydg(10000) As String
    Public cityss(10000) As Byte, cityms(10000) As Byte, citysg(10000) As String
    Public citys1(10000) As String, citys2(10000) As String, citys3(10000) As String, citys4(10000) As String, citys5(10000) As String
    ''' <summary>
    ''' chkFigura_fig has 24 entries (0 to 23) and chkPlaneta_fig has 19 (0 to 18); both start all
    ''' False.
    ''' </summary>
    Public chkFigura_fig(23) As Boolean, chkPlaneta_fig(18) As Boolean
    '----------------------------------------------------------------
    Public done(12, 19) As Byte
    Public ds(6, 12) As Byte
    Public da(20) As Short, d1(4) As Integer
    ''' <summary>
    ''' Three Double arrays of 1001 entries each, indexed 0 to 1000.
    ''' </summary>
    Public data1(1000) As Double, data2(1000) As Double, data3(1000) As Double
    Public deltagp(3) As Double
    Public dekpla(7) As Double
    '----------------------------------------------------------------
    Public e1(4) As Integer
    Public elfa(14) As Integer
    ''' <summary>
    ''' ela through elep each hold 2137 Doubles. The prim arrays are smaller: elaprim and elbprim
    ''' hold 129, and elcprim, elceprim, eldprim and eldeprim hold 257.
    ''' </summary>
    Public ela(2136) As Double, elaprim(128) As Double
    Public elb(2136) As Double, elbprim(128) As Double
    Public elc(2136) As Double, elcprim(256) As Double, elceprim(256) As Double
    Public eld(2136) As Double, eldprim(256) As Double, eldeprim(256) As Double
    Public elek(2136) As Double, elep(2136) As Double
    Public elfb(14) As Double
    Public elle(9) As String
    '----------------------------------------------------------------
    Public fi(18) As Byte, fig(18) As Byte
    ''' <summary>
    ''' Each holds 1001 Strings starting as Nothing, the same bound as wyrazPla, wyrazRad, wyrazTra
    ''' and ltra.
    ''' </summary>
    Public figpla(1000) As String, figtra(1000) As String, figrad(1000) As String
    '----------------------------------------------------------------
    Public gr(153, 136) As Byte, grpam(17, 17) As Byte, gf(3, 153) As Short
    ''' <summary>
    ''' 127 entries, indexed 0 to 126, matching gw0, while gwiazda below has 134.
    ''' </summary>
    Public gwiazZod(126) As Double
    Public gw0(126) As String
    ''' <summary>
    ''' Booleans start as False for each of the 134 entries.
    ''' </summary>
    Public gwiazda(133) As Boolean
    '----------------------------------------------------------------
    Public ha(100) As Byte
    Public hprzed(6) As Byte, hpo(6) As Byte
    Public heks(7, 7) As Byte, Hor(12, 12) As Single
    Public horasb1(12, 12) As Double, horasb2(12, 12) As Double
    Public horasb(12, 12) As String
    '----------------------------------------------------------------
    Public iColor(24) As Byte, ilebp(12) As Byte, ilepla(12) As Byte, ilepo(12) As Byte, iw(5) As Byte
    Public iDruk(32) As Short
    Public ias(18) As Integer
    '----------------------------------------------------------------
    Public ja(27) As Short, jy(60) As Short
    '----------------------------------------------------------------
    Public ka(27) As Byte, kaA(27) As Byte, kaB(26) As Byte, kapa(6) As Byte
    Public kapam(27) As Byte
    Public kka1(27) As Byte, kka2(26) As Byte, kka3(27) As Byte
    Public katgodz(12) As Double
    ''' <summary>
    ''' 256 rows by 2 columns of Strings, all Nothing at start.
    ''' </summary>
    Public kopiaTab(255, 1) As String
    '----------------------------------------------------------------
    Public ltra(1000) As Byte
    Public lde(153, 100) As Short, leon(3) As Short
    Public lpe(153, 51) As Short
    ''' <summary>
    ''' Indices 0 to 1440; LeonaStopnie below has 361 entries, covering 0 through 360.
    ''' </summary>
    Public lmka(1440) As Double
    Public LeonaStopnie(360) As String
    '----------------------------------------------------------------
    Public mdpb(153, 2) As Short, mdpa(153) As Double
    Public mv(4) As Double
    ''' <summary>
    ''' Each miasto-prefixed array has upper bound 3000, so 3001 entries share one index range.
    ''' </summary>
    Public miasto(3000) As String
    Public miastosd(3000) As Byte, miastomd(3000) As Byte, miastoss(3000) As Byte, miastoms(3000) As Byte
    ''' <summary>
    ''' A String array of the same length, 3001 entries, as the Byte arrays above.
    ''' </summary>
    Public miastost(3000) As String
    '----------------------------------------------------------------
    Public opis1(196) As Short, opis2(196) As Short, opis3(196) As Short, opis4(196) As Short, opis5(196) As Short
    Public odwrót(10) As String
    '----------------------------------------------------------------
    Public pl(8, 9, 36) As Byte
    Public po(4) As Byte
    Public petleplanet(9, 3, 5) As Short
    Public p(10) As Double, pa(126) As Double, padyr(17) As Double
    Public parab(38) As Double, pasmo(28) As Double, pazac(60) As Double, pb(18) As Double
    Public pre(3, 126) As Double
    Public panTabela(5, 6) As String
    Public plan(21) As String
    Public pewu(18) As Boolean
    Public planetaMid(17) As Boolean
    '----------------------------------------------------------------
    Public qa(17) As Double
    Public R(17) As Double, rek(18) As Double
    Public rekta(7) As Double, rpla(17) As Double, Rz(17) As Double
    '----------------------------------------------------------------
    Public sab(6) As Short
    Public s(27) As Double, s1(27) As Double, s2(27) As Double, s3(27) As Double
    Public sA(27) As Double, sAhar(27) As Double
    Public sB(27) As Double, sBhar(27) As Double
    Public sChar(27) As Double, shar(27) As Double
    Public sef(18) As Double
    Public spam(27) As Double
    ''' <summary>
    ''' 361 rows by 3 columns, so row index 360 is valid alongside 0.
    ''' </summary>
    Public sabian(360, 2) As String
    Public spistemat(255) As String
    Public spiszakres(255) As String
    '----------------------------------------------------------------
    Public tabAsp(38, 20) As Short
    Public tabDek(2, 3) As Byte
    Public TABKRODZ(31, 18) As Byte
    Public tabKul(31, 2) As Byte
    Public tabZna(31, 4) As Byte
    ''' <summary>
    ''' tetkaPol holds 147×3 Shorts and tetkaZag 1385×3 = 4155.
    ''' </summary>
    Public tetkaPol(146, 2) As Short, tetkaZag(1384, 2) As Short
    Public tabksie1(180) As Integer, tabksie2(180) As Integer, tabksie3(180) As Integer, tabksie4(180) As Integer, tabksie5(180) As Integer
    Public tabplut1(180) As Integer, tabplut2(180) As Integer, tabplut3(180) As Integer, tabplut4(180) As Integer, tabplut5(180) As Integer
    ''' <summary>
    ''' 154×770 = 118580 Doubles, about 949,000 bytes. tt has the same shape, so together they take
    ''' close to 1.9 million bytes from module initialization on.
    ''' </summary>
    Public t(153, 769) As Double
    ''' <summary>
    ''' Each of the three holds 10×633 = 6330 Doubles.
    ''' </summary>
    Public tabplan1(9, 632) As Double, tabplan2(9, 632) As Double, tabplan3(9, 632) As Double
    Public tu(153, 136) As Double
    ''' <summary>
    ''' The same shape as t, so an index pair valid in one is valid in the other.
    ''' </summary>
    Public tt(153, 769) As Double
    Public TABKDATA(31, 12) As String, TABKDRUK(31, 12) As String
    Public trasp(18) As String
    Public tabSadD(31) As Boolean
    '----------------------------------------------------------------
    Public u(153, 153) As Double, uu(153, 153) As Double
    '----------------------------------------------------------------
    Public Ver(12, 24) As Short
    Public va(17) As Double
    Public vader(12) As Double
    '----------------------------------------------------------------
    Public wla(12) As Byte
    Public wew(12) As Short
    Public w(27) As Double, w1(27) As Double, w2(27) As Double, w3(27) As Double
    Public wA(27) As Double, wB(27) As Double
    Public wpa(6) As Double
    Public wpam(27) As Double
    Public wspx(12, 12) As Double
    Public wysokosc(12) As Double
    ''' <summary>
    ''' Upper bound 1000, like figpla, figtra and figrad, giving 1001 Strings each.
    ''' </summary>
    Public wyrazPla(1000) As String, wyrazRad(1000) As String, wyrazTra(1000) As String
    Public WybranaPlaneta(3, 20) As Boolean
    '----------------------------------------------------------------
    Public x(12) As Double, xA(12) As Double, xAhar(12) As Double
    Public xB(12) As Double, xBhar(12) As Double, xChar(12) As Double
    ''' <summary>
    ''' xv has 154×26 = 4004 Doubles, xy 154×15 = 2310.
    ''' </summary>
    Public xv(153, 25) As Double
    Public xx1(12) As Double, xx2(12) As Double, xx3(12) As Double
    Public xy(153, 14) As Double
    '----------------------------------------------------------------
    Public ygrek(22) As Double
    '----------------------------------------------------------------
    Public zasp(4, 27, 27, 18) As Byte
    ''' <summary>
    ''' zac's second dimension and zacStr both run 0 to 80, so a column index of zac fits zacStr as
    ''' well.
    ''' </summary>
    Public z(18) As Double, zac(5, 80) As Double, zacStr(80) As String
    '----------------------------------------------------------------
    Public tabpl1(100) As Byte, tabpl2(100) As Byte, tabas(100) As Byte

    '################################################################################################

    Public osobyOld As New OsobyOldInfo
    ''' <summary>
    ''' Assigning a structure to a ValueType field boxes a copy made at initialization. Later
    ''' changes to osobyOld do not reach objOld, changes through objOld do not reach osobyOld, and
    ''' reading the fields back requires unboxing with DirectCast or CType.
    ''' </summary>
    Public objOld As ValueType = osobyOld
    Public Osoby As New OsobyInfo
    Public objO As ValueType = Osoby
    Public Selekt As New OsobyInfo
    ''' <summary>
    ''' Selekt and Osoby are separate OsobyInfo instances, and each of their boxed companions holds
    ''' its own copy.
    ''' </summary>
    Public objSel As ValueType = Selekt
    Public Biezacy As New BiezacyInfo
    ''' <summary>
    ''' objB is a boxed copy of Biezacy taken at initialization, so it holds the structure's default
    ''' values, with every field Nothing.
    ''' </summary>
    Public objB As ValueType = Biezacy
    Public Projekt As New ProjektInfo
    Public objPro As ValueType = Projekt
    Public Miasta As New MiastaInfo
    Public objM As ValueType = Miasta
    Public Towns As New TownsInfo
    Public objT As ValueType = Towns
    Public Strefy As New StrefyInfo
    Public objS As ValueType = Strefy
    Public Planetki As New PlanetkiInfo
    Public objP As ValueType = Planetki

    ''' <summary>
    ''' plik has 501 elements and plikWin 251. plikD and plikW each box a copy of their array's last
    ''' element, index 500 and index 250, taken when the module is initialized.
    ''' </summary>
    Public plik(500) As plikDos, plikD As ValueType = plik(500), plikWin(250) As plik1, plikW As ValueType = plikWin(250)

    ''' <summary>
    ''' plikLonger has 126 Integer elements; plikL boxes a copy of element 125, so later writes to
    ''' the array do not change it.
    ''' </summary>
    Public plikLonger(125) As plikLong, plikL As ValueType = plikLonger(125)

    Public ZakresTab As New ZakresTabInfo
    ''' <summary>
    ''' Like the others, objZ holds a copy of ZakresTab taken when the module is initialized.
    ''' </summary>
    Public objZ As ValueType = ZakresTab
End Module
