Partial Module Zodiak
    ''' <summary>
    ''' Writes the image text into column 1 and the meaning text into column 2 of Deklar.sabian for
    ''' every row from 1 to 360, in ascending row order. Each of those 720 cells is set exactly
    ''' once. Row 0 and column 0 are never written here. There is no input, loop or check, and every
    ''' text is a fixed literal, so changing an entry means editing its line below. Calling the sub
    ''' again sets the same strings again, so repeat calls leave the table as it was. It must run
    ''' before any code reads Deklar.sabian, because a cell it has not yet set keeps whatever it
    ''' held before.
    ''' </summary>
    Sub WczytajSabianskie()
        ' Rows count the 360 degrees in order, 30 to each of the 12 signs. For row k the sign
        ' block is (k - 1) \ 30 + 1 and the degree within it is (k - 1) Mod 30 + 1. For example,
        ' row 45 is degree 15 of block 2, and row 360 is degree 30 of block 12.
        Deklar.sabian(1, 1) = "Z morza wynurza się obejmowana przez fokę kobieta."
        ' Column 2 of a row always belongs with column 1 of the same row. Keep the two assignments
        ' together when moving or inserting text, or one degree's image ends up paired with a
        ' neighbouring degree's meaning.
        Deklar.sabian(1, 2) = "Powstanie nowych form i potencjału świadomości."
        ' Row 2 maps to degree 2 of block 1, since (2 - 1) \ 30 + 1 = 1 and (2 - 1) Mod 30 + 1 =
        ' 2. The \ operator is integer division, so rows 1 to 30 all land in block 1. Across those
        ' rows only the Mod term changes, rising by one per row.
        Deklar.sabian(2, 1) = "Komik ukazuje swą ludzką naturę."
        Deklar.sabian(2, 2) = "Zdolność do obiektywnego spojrzenia na siebie i innych."
        ' Rows 1 to 23 hold only one-line literals in both columns, with no Chr calls. The
        ' character count of any of these cells is just its visible letters, spaces and
        ' punctuation, and a single-line control shows each of them whole. That stops holding at
        ' row 24, whose image is the first to carry a CRLF.
        Deklar.sabian(3, 1) = "Kamea z profilem człowieka, przypominająca kształt jego kraju."
        Deklar.sabian(3, 2) = "Podtrzymująca siła całości, gdy jednostka utożsamia się z jej życiem."
        ' Swapping the two statements inside a row pair would not change the table, because they
        ' write different cells. What the pairing rule protects is the shared first index, here 4.
        ' Both statements of a pair must carry the same value there.
        Deklar.sabian(4, 1) = "Para zakochanych na samotnym spacerze."
        Deklar.sabian(4, 2) = "Postępująca polaryzacja energii potrzebnych do spełnienia życiowych funkcji."
        ' Row 5's image is a three-word literal, while later cells run to several lines. Nothing
        ' in this sub pads, trims or wraps the texts. Code that lays them out therefore meets
        ' lengths in the same column that range from a short phrase to a multi-line paragraph.
        Deklar.sabian(5, 1) = "Trójkąt ze skrzydłami."
        Deklar.sabian(5, 2) = "Zdolność do przeobrażania samego siebie."
        Deklar.sabian(6, 1) = "Kwadrat, którego jeden bok jest jasno oświetlony."
        Deklar.sabian(6, 2) = "Emocjonalne pragnienie konkretnej i ustabilizowanej własnej egzystencji."
        ' Row 7 is degree 7 of block 1. (7 - 1) \ 30 = 0, plus 1 gives block 1, and (7 - 1) Mod 30
        ' = 6, plus 1 gives degree 7. While the index stays below 31, the degree simply equals the
        ' row number.
        Deklar.sabian(7, 1) = "Człowiek, który ma szansę zrealizować się jednocześnie w dwóch dziedzinach."
        Deklar.sabian(7, 2) = "Pierwsza świadomość dwoistej natury człowieka oraz wynikających z tego możliwości."
        Deklar.sabian(8, 1) = "Wielki damski kapelusz ze wstążkami powiewającymi na wschodnim wietrze."
        Deklar.sabian(8, 2) = "Ochrona i duchowe przewodnictwo podczas rozwoju świadomości."
        Deklar.sabian(9, 1) = "Człowiek, który widzi kryształową kulę."
        Deklar.sabian(9, 2) = "Rozwój wewnętrznej świadomości organicznej całości."
        Deklar.sabian(10, 1) = "Nauczyciel dodaje nowe, symboliczne formy do tradycyjnych obrazów."
        Deklar.sabian(10, 2) = "Rewizja poglądów na początku nowego cyklu egzystencji."
        Deklar.sabian(11, 1) = "Władca narodu."
        Deklar.sabian(11, 2) = "Moc wynikająca z formalnej integracji i społecznego zapotrzebowania na porządek."
        Deklar.sabian(12, 1) = "Uformowany w trójkąt klucz dzikich gęsi."
        Deklar.sabian(12, 2) = "Idealistyczne zaufanie do emocjonalnego obrazu uniwersalnego porządku."
        Deklar.sabian(13, 1) = "Nieudany protest społeczny jest jak niewypał bomby."
        Deklar.sabian(13, 2) = "Przedwczesny rozwój możliwości nagle przeobraża status quo."
        Deklar.sabian(14, 1) = "Pełzający wąż w pobliżu mężczyzny i kobiety."
        Deklar.sabian(14, 2) = "Utożsamianie się w dwubiegunowym związku z bezosobowym rytmem naturalnej energii."
        ' Row 15 sits halfway through block 1: (15 - 1) \ 30 + 1 = 1 and (15 - 1) Mod 30 + 1 = 15.
        ' The same degree falls on row 75 in block 3 and on row 345 in block 12. Each step of one
        ' block adds exactly 30 to the index.
        Deklar.sabian(15, 1) = "Indianin tkający ceremonialny koc."
        Deklar.sabian(15, 2) = "Realizacja całości i spełnienie ukazane światu."
        Deklar.sabian(16, 1) = "Duchy natury pracujące w świetle zachodzącego słońca."
        Deklar.sabian(16, 2) = "Dostrojenie się do mocy niewidzialnych sił natury."
        Deklar.sabian(17, 1) = "Dostojne stare panny siedzące w milczeniu."
        Deklar.sabian(17, 2) = "Zdolność do przekształcenia naturalnego braku mocy w równowagę i wewnętrzny spokój."
        Deklar.sabian(18, 1) = "Pusty hamak rozpięty pomiędzy dwoma drzewami."
        Deklar.sabian(18, 2) = "Konstruktywny wybór pomiędzy czynnym działaniem a wypoczynkiem."
        Deklar.sabian(19, 1) = "Latający dywan ze wschodniej baśni."
        Deklar.sabian(19, 2) = "Zastosowanie twórczej wyobraźni."
        ' Row 20 gives (20 - 1) \ 30 + 1 = 1 and (20 - 1) Mod 30 + 1 = 20. Subtracting 1 before
        ' both operations is what keeps row 30 inside block 1 and lets row 31 open block 2.
        ' Without it, row 30 would compute as degree 1 of block 2.
        Deklar.sabian(20, 1) = "Dziewczynka karmiąca ptaki w zimie."
        Deklar.sabian(20, 2) = "Przezwyciężenie kryzysu dzięki współczuciu."
        Deklar.sabian(21, 1) = "Bokser wchodzący na ring."
        Deklar.sabian(21, 2) = "Wyzwolenie i gloryfikacja społecznej agresji."
        Deklar.sabian(22, 1) = "Brama do ogrodu wszelkich spełnionych pragnień."
        Deklar.sabian(22, 2) = "Dostatek dzięki ludzkiej wspólnocie i wzajemnej współpracy."
        Deklar.sabian(23, 1) = "Kobieta w ciąży, ubrana w letnią sukienkę."
        Deklar.sabian(23, 2) = "Płodność."
        ' Chr(13) & Chr(10) puts a carriage return and a line feed, the same pair as vbCrLf,
        ' inside the stored text. A multiline TextBox or a Label shows it as a line break. A
        ' single-line control, or code that counts characters or compares exact strings, sees the
        ' two extra characters.
        Deklar.sabian(24, 1) = _
            "Firanki w otwartym oknie; wwiewane do środka przez wiatr, przybierają" & Chr(13) & Chr(10) & _
            "kształt rogu obfitości."
        ' Row 24's meaning is a one-line literal, even though its image above spans two source
        ' lines and holds a CRLF. The continuation belongs only to the column-1 statement. The
        ' pair still shares index 24, and the meaning stays free of control characters.
        Deklar.sabian(24, 2) = "Otwarcie na dopływ duchowych energii."
        Deklar.sabian(25, 1) = "Możliwość uzyskania doświadczeń na dwóch poziomach istnienia."
        Deklar.sabian(25, 2) = "Odkrycie nowych możliwości."
        Deklar.sabian(26, 1) = "Człowiek posiadający więcej dóbr niż mógłby objąć."
        Deklar.sabian(26, 2) = "Być opętanym przez potęgę."
        Deklar.sabian(27, 1) = "Dzięki wyobraźni utracona możliwość zostaje odzyskana."
        Deklar.sabian(27, 2) = "Rewizja swoich poglądów i postaw oraz wewnętrzne przewartościowanie."
        Deklar.sabian(28, 1) = "Liczna publiczność naprzeciw wykonawcy, który zawiódł jej oczekiwania."
        Deklar.sabian(28, 2) = "Potrzeba dojrzałego przygotowania i samokrytycyzmu."
        Deklar.sabian(29, 1) = "Muzyka sfer."
        Deklar.sabian(29, 2) = "Dostrojenie się do kosmicznego porządku."
        ' Row 30 closes block 1: (30 - 1) \ 30 + 1 = 1 and (30 - 1) Mod 30 + 1 = 30. Every index
        ' that is a multiple of 30 ends a block in the same way. Rows 60, 90 and so on up to 360
        ' each hold degree 30.
        Deklar.sabian(30, 1) = "Staw ze stadem kaczek."
        Deklar.sabian(30, 2) = "Uświadomienie sobie naturalnych ograniczeń."
        ' Row 31 opens block 2: (31 - 1) \ 30 + 1 = 2 and (31 - 1) Mod 30 + 1 = 1. Block and
        ' degree come only from the index. A text written under the wrong index therefore moves to
        ' another degree or block, and nothing signals an error at run time.
        Deklar.sabian(31, 1) = "Strumień górski krystalicznie czysty."
        Deklar.sabian(31, 2) = "Czysta, nieskażona i spontaniczna manifestacja naszej własnej natury."
        Deklar.sabian(32, 1) = "Burza z piorunami."
        Deklar.sabian(32, 2) = "Kosmiczna moc zdolna do transformacji wszystkich przejawów naturalnej egzystencji."
        Deklar.sabian(33, 1) = "Naturalne schody wiodą do trawnika pełnego kwitnących koniczyn."
        Deklar.sabian(33, 2) = "Stopniowa ekspansja indywidualnej świadomości po przeżyciu zapładniającego doświadczenia."
        Deklar.sabian(34, 1) = "Dzban ze złotem na końcu tęczy."
        Deklar.sabian(34, 2) = "Bogactwo będące wynikiem połączenia gwiezdnej i ziemskiej natury."
        Deklar.sabian(35, 1) = "Wdowa nad otwartym grobem."
        Deklar.sabian(35, 2) = "Nietrwałość wszystkich materialnych i społecznych więzi."
        Deklar.sabian(36, 1) = "Most podporowy nad głębokim wąwozem."
        Deklar.sabian(36, 2) = "Przezwyciężenie separacji dzięki grupowej współpracy."
        Deklar.sabian(37, 1) = "Samarytanka przy studni należącej do jej rodu."
        Deklar.sabian(37, 2) = "Spotkanie tradycji przeszłości i twórczego ducha wskazującego przyszłość."
        Deklar.sabian(38, 1) = "Sanie na nieokrytej śniegiem ziemi."
        Deklar.sabian(38, 2) = "Wartość przewidywania i przygotowania się do spodziewanych warunków."
        Deklar.sabian(39, 1) = "Udekorowana świąteczna choinka."
        Deklar.sabian(39, 2) = "Umiejętność wytwarzania wewnętrznej radości w ciężkich chwilach."
        Deklar.sabian(40, 1) = "Siostra z czerwonego krzyża."
        Deklar.sabian(40, 2) = "Współczucie łączące wszystkich ludzi."
        Deklar.sabian(41, 1) = "Kobieta podlewająca kwiaty w swoim ogrodzie."
        ' The literals contain Polish letters such as ł, ś and ż. A .NET String holds UTF-16
        ' characters, so these letters need no escaping inside a Visual Basic literal. They are
        ' stored like any other character of the text.
        Deklar.sabian(41, 2) = "Doskonalenie potęgi umysłu, na którym opiera się świadomość własnego ja."
        Deklar.sabian(42, 1) = "Młoda para oglądająca wystawy sklepowe."
        Deklar.sabian(42, 2) = "Fascynacja młodzieńczego ja wyrobami swojej własnej kultury."
        Deklar.sabian(43, 1) = "Tragarz dźwigający wielki ciężar."
        Deklar.sabian(43, 2) = "Samorealizacja celem zbiorowych korzyści."
        ' The line break sits inside the image text, not at its end, so the string shows as two
        ' lines. The second line starts directly with its first word, with no leading space.
        Deklar.sabian(44, 1) = _
            "Dzieci bawią się na plaży, podczas gdy skorupiaki po omacku pełzają" & Chr(13) & Chr(10) & _
            "na skraju wody."
        ' Row 44's meaning is a one-line literal. The break in this row lives only in column 1, so
        ' the two cells of one row can differ in how many lines they show.
        Deklar.sabian(44, 2) = "Powrót do prostych radości w celu nabrania sił życiowych."
        Deklar.sabian(45, 1) = "Z głową nakrytą zawadiackim cylindrem, ciepło ubrany człowiek stawia czoło burzy."
        Deklar.sabian(45, 2) = "Odwaga, która jest potrzebna do stawienia czoła kryzysom spowodowanym przez społeczną ambicję."
        ' Row 46's image is a long one-line text with no CRLF. Any wrapping a user sees in this
        ' cell comes from the control's width, not from the string. Rows that do carry a stored
        ' break keep it in the same place at every control width.
        Deklar.sabian(46, 1) = "Staremu nauczycielowi nie udaje się wzbudzić zainteresowania swoich uczniów tradycyjną wiedzą."
        Deklar.sabian(46, 2) = "Zawodność starej wiedzy podczas kryzysu."
        Deklar.sabian(47, 1) = "Symboliczna walka mieczy z pochodniami."
        ' The meaning of row 47 is the first column-2 entry in this table that holds a line break.
        ' Before this, only column-1 texts held one.
        Deklar.sabian(47, 2) = _
            "Zrywając z zależnością od przeszłości, poszukiwacz staje się wojownikiem walczącym w odwiecznej" & Chr(13) & Chr(10) & _
            "Wielkiej Wojnie."
        ' From row 48 through row 73, neither column holds a CRLF. The next column-1 break appears
        ' in row 74's image and the next column-2 break in row 77's meaning. Code that expects
        ' breaks only in column 1 would still meet them in the meanings of rows 47 and 77.
        Deklar.sabian(48, 1) = "W otwartym oknie swego pokoju kobieta wietrzy starą torbę."
        Deklar.sabian(48, 2) = "Oczyszczenie świadomości własnego ego."
        Deklar.sabian(49, 1) = "Nowy kontynent wyłania się z oceanu."
        Deklar.sabian(49, 2) = "Pojawienie się nowych możliwości po przebytych kryzysach."
        Deklar.sabian(50, 1) = "Grupa obłoków, jak na skrzydłach płynących po niebie."
        Deklar.sabian(50, 2) = "Świadomość działania duchowych sił."
        Deklar.sabian(51, 1) = "Palec wskazujący linijkę w otwartej księdze."
        Deklar.sabian(51, 2) = "Zrozumienie, co posiada pełne znaczenie dla swojej osobowości we własnej kulturze i religii."
        Deklar.sabian(52, 1) = "Biały gołąb przelatujący nad wzburzoną wodą."
        Deklar.sabian(52, 2) = "Duchowa inspiracja docierająca do zindywidualizowanej osoby podczas przezwyciężania kryzysu."
        Deklar.sabian(53, 1) = "Sklep jubilerski pełen drogocennych klejnotów."
        Deklar.sabian(53, 2) = "Społeczne potwierdzenie naturalnej doskonałości."
        Deklar.sabian(54, 1) = "Indiański wojownik dziko pędzący na koniu, ludzkie skalpy wiszą mu u pasa."
        ' The parentheses in row 54's meaning are ordinary characters. A Visual Basic string
        ' literal treats only the quotation mark specially, and that would have to be written
        ' doubled. Brackets, commas, slashes and hyphens are typed as they are.
        Deklar.sabian(54, 2) = "Agresywność ludzkich instynktów podczas walki o ziemską podstawę (oparcie) do ich działania."
        Deklar.sabian(55, 1) = "Wielki park publiczny."
        Deklar.sabian(55, 2) = "Pielęgnowanie naturalnych energii w celu ich wspólnego używania i rekreacji."
        Deklar.sabian(56, 1) = "Hiszpański elegant śpiewa serenady swojej ukochanej."
        Deklar.sabian(56, 2) = "Rytualizacja indywidualnych pragnień."
        Deklar.sabian(57, 1) = "Stara indianka sprzedaje przechodniom rękodzieła swojego plemienia."
        Deklar.sabian(57, 2) = "Pokojowe dostosowanie się do zbiorowych potrzeb."
        Deklar.sabian(58, 1) = "Kobieta po okresie przekwitania doświadcza nowej miłości."
        Deklar.sabian(58, 2) = "Zdolność człowieka do wzrostu świadomości i uczuć ponad biologiczne ograniczenia."
        Deklar.sabian(59, 1) = "Dwaj łatacze obuwia pracujący przy stole."
        Deklar.sabian(59, 2) = "Dwoisty charakter ludzkiego dojrzałego rozumienia."
        Deklar.sabian(60, 1) = "Paw paradujący na tarasie starego zamku."
        Deklar.sabian(60, 2) = "Prezentacja odziedziczonych darów."
        ' Row 61 opens block 3: (61 - 1) \ 30 + 1 = 3 and (61 - 1) Mod 30 + 1 = 1. Both of its
        ' cells are one-line texts. Like blocks 1 and 2, block 3 therefore starts without a stored
        ' line break.
        Deklar.sabian(61, 1) = "Łódź ze szklanym dnem ukazuje podwodne cuda."
        Deklar.sabian(61, 2) = "Odkrycie energii nieświadomości i głęboko ukrytych struktur psychicznych."
        Deklar.sabian(62, 1) = "Święty Mikołaj napełnia po kryjomu skarpetki wiszące na skraju kominka."
        Deklar.sabian(62, 2) = "Wynagrodzona wiara w duchowe błogosławieństwa."
        Deklar.sabian(63, 1) = "Ogród Tuilleries w Paryżu."
        Deklar.sabian(63, 2) = "Formalizacja zbiorowych ideałów poprzez stosowanie rozumu i porządku do nowo odkrytych aspektów natury."
        Deklar.sabian(64, 1) = "Ostrokrzew i jemioła ponownie budzą wspomnienia świąt Bożego Narodzenia."
        Deklar.sabian(64, 2) = "Tęsknota za przedintelektualnym stanem świadomości."
        Deklar.sabian(65, 1) = "Rewolucyjne czasopismo wzywa do skutecznych działań."
        Deklar.sabian(65, 2) = "Tendencja do wybuchu tłumionych uczuć i głębokich emocji."
        Deklar.sabian(66, 1) = "Robotnicy prowadzący odwierty w poszukiwaniu ropy."
        Deklar.sabian(66, 2) = "Chciwość wiedzy zapewniającej bogactwo i siłę."
        ' The image of row 67 holds two spaces between its last two words, and both are part of
        ' the stored string. An exact comparison with a single-spaced version of the text fails,
        ' and this string's Length is one more than that version's.
        Deklar.sabian(67, 1) = "Studnia z wiadrem i sznurem w cieniu majestatycznych  drzew."
        Deklar.sabian(67, 2) = "Odwieczna wiara człowieka w ukrytą potęgę podtrzymującą życie."
        Deklar.sabian(68, 1) = "Wzburzeni strajkujący robotnicy otaczają fabrykę."
        Deklar.sabian(68, 2) = "Niszcząca potęga umysłu pełnego ambicji ponad organiczną całością wzajemnych ludzkich układów."
        Deklar.sabian(69, 1) = "Kołczan pełen strzał."
        Deklar.sabian(69, 2) = "Agresywny związek człowieka z naturalnym życiem jako podstawa przetrwania i zdobywania."
        Deklar.sabian(70, 1) = "Pikujący dziób samolotu."
        Deklar.sabian(70, 2) = "Wyższego rzędu zdolność rzucenia wyzwania naturze oraz igranie z niebezpieczeństwem."
        Deklar.sabian(71, 1) = "Dopiero co odkryte lądy dają pionierom nową sposobność przeżyć."
        Deklar.sabian(71, 2) = "Siła i radość płynąca z rozpoczynania od nowa."
        Deklar.sabian(72, 1) = "Murzyńska dziewczyna walczy o swoją niezależność w mieście."
        Deklar.sabian(72, 2) = "Uwolnienie się od duchów przeszłości."
        Deklar.sabian(73, 1) = "Koncerty znakomitego pianisty."
        Deklar.sabian(73, 2) = "Indywidualne spełnienie się w wypełnianiu społecznej funkcji, z którą związany jest pewien prestiż."
        ' Here the assignment and the first half of the text share a line, and the continuation
        ' carries the rest. The result is the same single string with one CRLF inside it.
        Deklar.sabian(74, 1) = "Łącząc się ponad fizyczną przestrzenią i społecznymi podziałami, dwoje" & Chr(13) & Chr(10) & _
            "ludzi porozumiewa się telepatycznie."
        ' Row 74's meaning is a one-line text, while its image above holds a CRLF. Within one row,
        ' the two columns need not agree on whether they contain a break.
        Deklar.sabian(74, 2) = "Zdolność do przekroczenia ograniczeń fizycznej egzystencji."
        Deklar.sabian(75, 1) = "Dwoje holenderskich dzieci dzieli się swoją wiedzą w trakcie rozmowy."
        Deklar.sabian(75, 2) = "Potrzeba rozjaśniania swych doświadczeń poprzez rzeczywiste kontakty z podobnie myślącymi osobami."
        Deklar.sabian(76, 1) = "Kobieca aktywistka wygłasza przemówienie, podczas którego dramatyzuje" & Chr(13) & Chr(10) & _
            "to, o czym mówi."
        ' Row 76's meaning is a one-line text. In its image above, the CRLF follows "dramatyzuje"
        ' with no space on either side. The break is the only separator between that word and
        ' "to,".
        Deklar.sabian(76, 2) = "Pełna pasji reakcja na głęboko odczuwane nowe doświadczenia."
        Deklar.sabian(77, 1) = "Krzepki młodzieniec przemienia się w dojrzałego myśliciela."
        ' The CR and the LF are split across the source continuation, but they still form one CRLF
        ' pair in the string. Dropping either half would leave a lone control character that
        ' controls do not treat as a normal line break.
        Deklar.sabian(77, 2) = "Przemiana fizycznej witalności w moc pozwalającą na zbudowanie pojęć i sformułowań, poprzez które może" & Chr(13) & _
            Chr(10) & "zostać przekazana wiedza."
        Deklar.sabian(78, 1) = "Dwóch chińczyków rozmawia swoim językiem w amerykańskim mieście."
        ' Row 78's meaning repeats the layout of row 77: Chr(13) ends one source line and Chr(10)
        ' starts the next. Concatenation runs left to right across the continuation, so the CR
        ' lands directly before the LF in the stored text.
        Deklar.sabian(78, 2) = "Potrzeba umysłu zachowania niezależności od fizycznego środowiska po to, aby skoncentrować się na" & Chr(13) & _
            Chr(10) & "własnych problemach."
        Deklar.sabian(79, 1) = "Wielka, pradawna księga odkrywa tradycyjną wiedzę."
        ' Row 79's meaning uses the same split of CR and LF. The word before the break,
        ' "kulturowej", and the word after it, "i", are separated only by the CRLF, with no space
        ' on either side.
        Deklar.sabian(79, 2) = "Kontaktowanie się z ogólnoludzkim planetarnym Umysłem, leżącym u podstaw każdej kulturowej" & Chr(13) & _
            Chr(10) & "i jednostkowej umysłowości."
        ' The " - " in row 80's image is a plain hyphen with a space on each side, stored exactly
        ' as typed. The CRLF follows "produktów" directly. The first displayed line ends with that
        ' word and the second starts with "z".
        Deklar.sabian(80, 1) = "Nowoczesny bar samoobsługowy prezentuje obfitość żywności - produktów" & Chr(13) & Chr(10) & _
            "z różnych regionów."
        Deklar.sabian(80, 2) = "Asymilacja różnorodnej wiedzy dzięki syntetyzacji mocy umysłu."
        Deklar.sabian(81, 1) = "Burzliwa demonstracja robotnicza."
        Deklar.sabian(81, 2) = "Rewolucyjny wpływ umysłowych pojęć na zbiorowe emocje i ludzkie pragnienia."
        Deklar.sabian(82, 1) = "Tańczące pary na zabawie dożynkowej."
        Deklar.sabian(82, 2) = "Zdrowa radość płynąca z ograniczonych procesów i emocjonalnych popędów."
        Deklar.sabian(83, 1) = "Trzy świeżo upierzone ptaki w znajdującym się wysoko na drzewie gnieździe."
        Deklar.sabian(83, 2) = "Wzrost duchowo twórczych procesów w przynajmniej względnie zintegrowanym umyśle."
        Deklar.sabian(84, 1) = "Dzieci ślizgające się po zamarzniętym wiejskim stawie."
        Deklar.sabian(84, 2) = "Użycie nieprzychylnych okoliczności dla rozwoju charakteru i transcendentnego podejścia do otoczenia."
        Deklar.sabian(85, 1) = "Ogrodnik przycina olbrzymie palmy."
        ' Row 85's meaning also holds a word in parentheses. It is stored with its brackets, and
        ' nothing around the assignment strips or reads them.
        Deklar.sabian(85, 2) = "Pokonanie kontrolującej (regulującej) potęgi ekspansji natury."
        Deklar.sabian(86, 1) = "Pokryte szronem drzewa pod zimowym niebem."
        Deklar.sabian(86, 2) = "Odkrycie archetypowej formy i istoty rytmu egzystencji."
        Deklar.sabian(87, 1) = "Cyganka wychodząca z lasu, w którym obozuje jej plemię."
        Deklar.sabian(87, 2) = "Zbliżanie się do udziału w większej całości wytworzonego przez umysł istnienia."
        Deklar.sabian(88, 1) = "Poprzez bankructwo społeczeństwo daje przeciążonej jednostce możliwość" & Chr(13) & Chr(10) & _
            "nowego rozpoczęcia."
        Deklar.sabian(88, 2) = "Wyzwolenie z nadmiernych obciążeń, uwolnienie do nowych zadań."
        Deklar.sabian(89, 1) = "Pierwszy drozd przedrzeźniacz śpiewający wiosną."
        Deklar.sabian(89, 2) = "Twórcze bogactwo ludzkiego ducha reagującego na podstawowe przeżywane doświadczenia życiowe."
        Deklar.sabian(90, 1) = "Parada kąpiących się piękności przed tłumem plażowiczów."
        Deklar.sabian(90, 2) = "Ustalenie społecznych standardów dzięki osobistej doskonałości i współzawodnictwu."
        ' Row 91 opens block 4: (91 - 1) \ 30 + 1 = 4 and (91 - 1) Mod 30 + 1 = 1. Its meaning is
        ' long but stays on one line, with a semicolon inside. Any code that splits texts on
        ' semicolons would cut this meaning into two pieces.
        Deklar.sabian(91, 1) = "Na statku marynarze spuszczają starą banderę i wciągają nową."
        Deklar.sabian(91, 2) = "Radykalne wymówienie posłuszeństwa uzewnętrznione w symbolicznym akcie; punkt, z którego nie ma powrotu."
        Deklar.sabian(92, 1) = "Człowiek na latającym dywanie unosi się nad rozległym lądem."
        Deklar.sabian(92, 2) = "Zdolność do rozszerzenia świadomości przy pomocy stabilizacji swojego punktu widzenia na wyższym poziomie."
        Deklar.sabian(93, 1) = "Okutany w futro człowiek prowadzi włochatego jelenia."
        Deklar.sabian(93, 2) = "Potrzeba przezwyciężenia stagnacji i zimna podczas próby wytrzymałości."
        Deklar.sabian(94, 1) = "Kot spierający się z myszą."
        Deklar.sabian(94, 2) = "Próba usprawiedliwienia samego siebie."
        Deklar.sabian(95, 1) = "Samochód rozbity przez pociąg na przejeździe kolejowym."
        ' Row 95's meaning puts its whole CRLF on the continuation line. The first line ends with
        ' "& _" after "woli", and the next line starts with Chr(13). No space stands on either
        ' side of the break. Replacing CR and LF with an empty string would join "woli" and
        ' "społeczeństwa" into one word. Replacing the pair with a single space keeps them apart.
        Deklar.sabian(95, 2) = "Tragiczne rezultaty mogące się pojawić, gdy wola jednostki zderzy się nieostrożnie z siłą zbiorowej woli" & _
            Chr(13) & Chr(10) & "społeczeństwa."
        Deklar.sabian(96, 1) = "Bażanty wyścielające piórami swoje gniazda."
        Deklar.sabian(96, 2) = "Instynktowne poświęcenie siebie dla nowych form życia."
        Deklar.sabian(97, 1) = "Tańczące w świetle księżyca dwa duchy natury."
        Deklar.sabian(97, 2) = "Gra niewidzialnych sił we wszystkich przejawach życia."
        Deklar.sabian(98, 1) = "Grupa królików ubranych w ludzkie stroje, kroczy jak na paradzie."
        Deklar.sabian(98, 2) = "Skłonność wszystkich form życia do naśladowania form wyższych, jako bodziec do wzrostu."
        Deklar.sabian(99, 1) = "Mała, naga dziewczynka pochyla się nad stawem, próbując złapać rybę."
        Deklar.sabian(99, 2) = "Pierwsze naiwne poszukiwania wiedzy i stale wymykającego się zrozumienia życia."
        Deklar.sabian(100, 1) = "Wielki diament w pierwszym etapie procesu obróbki."
        Deklar.sabian(100, 2) = "Żmudne ćwiczenie w doskonałości po to, aby w pełni ukazać ideał."
        Deklar.sabian(101, 1) = "Klaun przedstawiający w karykaturze powszechnie znane osobistości."
        Deklar.sabian(101, 2) = "Wartość humoru w trakcie rozwijania obiektywności i niezależności umysłu."
        ' Row 102's image breaks after "inkarnacją", and its meaning two lines down is a one-line
        ' text. Through row 102, every row whose image holds a break has a one-line meaning.
        Deklar.sabian(102, 1) = "Chinka niańcząca dziecko, którego aura wskazuje, że jest ono inkarnacją" & Chr(13) & Chr(10) & _
            "wielkiego nauczyciela."
        Deklar.sabian(102, 2) = "Odkrycie utajonej wartości tego, co widzimy i przeżywamy w głębszym znaczeniu."
        Deklar.sabian(103, 1) = "Wyciągnięta do zbadania dłoń z wydatnym kciukiem."
        Deklar.sabian(103, 2) = "Siła woli w kształtowaniu charakteru."
        Deklar.sabian(104, 1) = "Bardzo stary człowiek zwrócony ku ogromnej, ciemnej przestrzeni północnego wschodu."
        Deklar.sabian(104, 2) = "Napełnienie przeobrażającą i niezmierną mądrością."
        Deklar.sabian(105, 1) = "W wytwornej jadalni goście odpoczywają po wielkim bankiecie."
        Deklar.sabian(105, 2) = "Występująca we wczesnej fazie ludzkiego wzrostu potrzeba materializowania pojęcia spełnienia."
        Deklar.sabian(106, 1) = "Człowiek studiujący z pomocą bardzo starej księgi leżącą przed nim mandalę."
        Deklar.sabian(106, 2) = "Głębokie skupienie na problemach wywołanych przez proces integracji osobowości."
        Deklar.sabian(107, 1) = "Ukazanie się wielopoziomowych potencjałów wyrastających z pierwotnego zarodka."
        Deklar.sabian(107, 2) = "Życiowy popęd do aktualizacji swoich możliwości, otrzymanych przy narodzinach."
        Deklar.sabian(108, 1) = "Kura rozgrzebująca ziemię w poszukiwaniu pokarmu dla swego potomstwa."
        Deklar.sabian(108, 2) = "Praktyczna troska o codzienne pożywienie konieczne do podtrzymania swej działalności."
        Deklar.sabian(109, 1) = "Ksiądz ceremoniujący rytuał zaślubin."
        Deklar.sabian(109, 2) = "Rytualizacja płodnych związków międzyludzkich."
        Deklar.sabian(110, 1) = "Weneccy gondolierzy śpiewają serenadę."
        Deklar.sabian(110, 2) = "Szczęście ukryte w społecznej integracji i zgodności z tradycją."
        Deklar.sabian(111, 1) = "Sławna śpiewaczka udowadnia swą wirtuozerię podczas operowego przedstawienia."
        Deklar.sabian(111, 2) = "Emocjonalna nagroda towarzysząca kulturowej doskonałości."
        Deklar.sabian(112, 1) = "Młoda kobieta oczekująca na przybycie łodzi żaglowej."
        Deklar.sabian(112, 2) = "Tęsknota za transcendentnym szczęściem w duszy otwartej na wielkie marzenia."
        Deklar.sabian(113, 1) = "Spotkanie literackiego świata."
        Deklar.sabian(113, 2) = "Obiektywne i krytyczne podejście do powszechnych zjawisk naszej kultury i jej psychologicznych problemów."
        Deklar.sabian(114, 1) = "Rozbitkowie, kobieta i dwóch mężczyzn na małej wyspie na południowych morzach."
        Deklar.sabian(114, 2) = "Skupienie złożonych wewnętrznych potencjałów w harmonijne i konkretne związki."
        Deklar.sabian(115, 1) = "Pełen woli człowiek w cieniu schodzącej największej potęgi."
        Deklar.sabian(115, 2) = "Reakcja duchowych sił na integrację osobowości poprzez pozytywne, pełne woli działanie."
        Deklar.sabian(116, 1) = "Goście czytają w bibliotece luksusowego domu."
        Deklar.sabian(116, 2) = "Przeniesienie społecznych przywilejów na poziom intelektualnej satysfakcji."
        Deklar.sabian(117, 1) = "Gwałtowna burza w kanionie zabudowanym bogatymi domami."
        Deklar.sabian(117, 2) = "Konfrontacja ze społecznym przewrotem, wymagającym powtórnego rozważenia statycznych wartości."
        Deklar.sabian(118, 1) = "Młoda indianka przedstawia zgromadzonemu szczepowi swego białego kochanka."
        ' Row 118's meaning follows the same pattern as row 95, with the CRLF opening the
        ' continuation line. Its first displayed line ends with "ludzkim" and the second begins
        ' with "ciele".
        Deklar.sabian(118, 2) = "Wewnętrzne odrodzenie poprzez całkowitą akceptację pierwotnych wartości manifestujących się w ludzkim" & _
            Chr(13) & Chr(10) & "ciele i jego naturalnych funkcjach."
        Deklar.sabian(119, 1) = "Grecka muza waży na złotej wadze nowonarodzone  bliźnięta."
        Deklar.sabian(119, 2) = "Intuicyjne rozważenie alternatyw."
        Deklar.sabian(120, 1) = "Córka amerykańskiej rewolucji."
        Deklar.sabian(120, 2) = "Prestiż i konserwatyzm długo zachowywanego dziedzictwa."
        ' Row 121 opens block 5: (121 - 1) \ 30 + 1 = 5 and (121 - 1) Mod 30 + 1 = 1. Both of its
        ' cells are one-line texts. Breaks become frequent in the rows just after it, among them
        ' rows 123, 124 and 129.
        Deklar.sabian(121, 1) = "Krew uderza do głowy człowieka, którego ambicja mobilizuje życiowe energie."
        Deklar.sabian(121, 2) = "Wtargnięcie biopsychicznych energii na kontrolowane przez ego pole świadomości."
        Deklar.sabian(122, 1) = "Epidemia świnki."
        Deklar.sabian(122, 2) = "Siła rozprzestrzeniania się kryzysów jednostek w zbiorowości."
        ' Row 123 is the first row in the table where both the image and the meaning hold a CRLF.
        ' The image's first displayed line ends with a comma, so here the break follows
        ' punctuation rather than falling between two bare words.
        Deklar.sabian(123, 1) = "Kobieta w średnim wieku, o długich włosach spływających za ramiona," & Chr(13) & Chr(10) & _
            "w młodzieżowej bluzce, bez stanika."
        Deklar.sabian(123, 2) = "Wola sprostania wyzwaniu rzuconemu przez wiek, w kategoriach gloryfikacji młodości przez współczesne" & _
            Chr(13) & Chr(10) & "społeczeństwo."
        ' Row 124 also carries a break in each column. Both of its cells show two lines in a
        ' multiline control, and each string holds exactly one CRLF.
        Deklar.sabian(124, 1) = "Oficjalnie ubrany starszy mężczyzna stoi obok trofeów, które przywiózł" & Chr(13) & Chr(10) & _
            "z wyprawy myśliwskiej"
        Deklar.sabian(124, 2) = "Męska wola przezwyciężania swej zwierzęcej natury i wywarcia wrażenia na równych sobie poprzez zręczność" & _
            Chr(13) & Chr(10) & "w wykonywaniu starych, tradycyjnych rytuałów."
        Deklar.sabian(125, 1) = "Kamienne formacje wznoszące się nad głębokim kanionem."
        Deklar.sabian(125, 2) = "Budująca siła żywiołów podczas długiego cyklu planetarnej ewolucji."
        Deklar.sabian(126, 1) = "Konserwatywna, staromodnie ubrana dama styka się z hippiską."
        Deklar.sabian(126, 2) = "Potrzeba przekroczenia naszego przywiązania do mody, zarówno w moralności jak i w ubiorze."
        Deklar.sabian(127, 1) = "Konstelacje gwiazd błyszczą wspaniale na nocnym niebie."
        Deklar.sabian(127, 2) = "Siła podstawowych duchowych wartości związanych z ludzką wspólną naturą i wszelkimi trwałymi archetypami."
        Deklar.sabian(128, 1) = "Komunistyczny działacz szerzący swe rewolucyjne idee."
        Deklar.sabian(128, 2) = "Emocjonalna i ideologiczna próba wymuszenia powrotu do stanu niezróżnicowania i chaosu, jako preludium" & _
            Chr(13) & Chr(10) & "nowego typu porządku."
        ' Row 129's image keeps its CRLF together at the end of the first source line. Its meaning
        ' below splits CR and LF across the continuation. The two layouts differ only in the
        ' source, and each stored string holds one CRLF.
        Deklar.sabian(129, 1) = "Dzięki umiejętności kontrolowania wydechu dmuchacze w hucie szkła tworzą" & Chr(13) & Chr(10) & _
            "piękne wazy."
        Deklar.sabian(129, 2) = "Potrzeba połączenia najbardziej duchowych i życiowych energii z twórczym działaniem, jeśli ma on" & Chr(13) & _
            Chr(10) & "wytworzyć znaczące i piękne formy."
        Deklar.sabian(130, 1) = "Poranna rosa lśni w zalewających pole promieniach słońca."
        Deklar.sabian(130, 2) = "Wzniosłe uczucia wyrastające w duszy jednostki, która z powodzeniem przeszła przez długą noc, która" & Chr(13) & _
            Chr(10) & "testowała jej moc i wiarę."
        Deklar.sabian(131, 1) = "Dzieci bawią się na huśtawce wiszącej na gałęziach wielkiego dębu."
        Deklar.sabian(131, 2) = "Moc tradycji ochraniająca początki indywidualnej samoekspresji."
        Deklar.sabian(132, 1) = "Wieczorne przyjęcie dorosłych odbywające się na oświetlonych fantazyjnymi" & Chr(13) & Chr(10) & _
            "latarniami trawnikach."
        Deklar.sabian(132, 2) = "Grupowy odpoczynek w modnym otoczeniu jako ucieczka od rutynowo wykonywanej pracy."
        Deklar.sabian(133, 1) = "Sędziwy kapitan morski kołysze się na bujanym fotelu na ganku swojego domku."
        Deklar.sabian(133, 2) = "Wyciszony umysł przypomina sobie kryzysy i radości dawnej przeszłości."
        Deklar.sabian(134, 1) = "Ludzka dusza poszukująca sposobności uzewnętrznienia się."
        Deklar.sabian(134, 2) = "Tęsknota za samoaktualizacją."
        Deklar.sabian(135, 1) = "Pochód z efektownymi dekoracjami idzie ulicą wypełnioną wiwatującym tłumem."
        ' Row 135's meaning holds a parenthesised word and a comma before "prymitywnej". Its CRLF
        ' then sits at the start of the continuation line. The text in brackets is stored as plain
        ' content.
        Deklar.sabian(135, 2) = "Bardziej lub mniej sensacyjne (uczuciowo) wyzwolenie energii w formie aspiracji, prymitywnej i pełnej" & _
            Chr(13) & Chr(10) & "instynktów natury ludzkiej."
        Deklar.sabian(136, 1) = "Po zakończeniu sztormu cała natura raduje się w lśniącym słońcu."
        Deklar.sabian(136, 2) = "Przypływ miłości i życia po poważnym kryzysie."
        Deklar.sabian(137, 1) = "Amatorski chór kościelny śpiewający religijne pieśni."
        Deklar.sabian(137, 2) = "Poczucie wspólnoty łączące mężczyzn i kobiety w ich poświęceniu się zbiorowym ideałom."
        Deklar.sabian(138, 1) = "Chemik przeprowadza doświadczenie dla swoich uczniów."
        Deklar.sabian(138, 2) = "Podczas badań nad ukrytym procesem natury ludzki umysł doświadcza dreszczu odkrywania."
        Deklar.sabian(139, 1) = "Przyjęcie na pokładzie łodzi mieszkalnej."
        Deklar.sabian(139, 2) = "Radość z powodu okresowego uwolnienia się od sztywno określonych społecznych zachowań."
        Deklar.sabian(140, 1) = "Indianie Zuni odprawiają rytuał ku czci słońca."
        Deklar.sabian(140, 2) = "Powrót do gloryfikacji naturalnych energii."
        Deklar.sabian(141, 1) = "Pijane kurczęta w oszołomieniu trzepoczą skrzydłami, usiłując latać."
        Deklar.sabian(141, 2) = "Często negatywne a czasem przyjemne pierwsze przeżycie doświadczenia z duchową wiedzą."
        Deklar.sabian(142, 1) = "Gołąb pocztowy wypełniający swoją misję."
        Deklar.sabian(142, 2) = "Duchowość jako ćwiczenie się dla służby ludzkości."
        Deklar.sabian(143, 1) = "Woltyżerka w cyrku niebezpiecznie jadąca konno na oklep wykazuje swoją" & Chr(13) & Chr(10) & _
            "zręczność."
        Deklar.sabian(143, 2) = "Śmiałość i wytrwałość konieczne, aby regulować i igrać z pełnymi mocy energiami królestwa żywiołów" & Chr(13) & _
            Chr(10) & "w ludzkiej egzystencji."
        ' Row 144's image breaks early. The first displayed line is the shorter one, and the
        ' second holds most of the text. The break is fixed inside the string, so even a wide
        ' control shows the split at this point.
        Deklar.sabian(144, 1) = "Człowiek skoncentrowany na swych wewnętrznych duchowych osiągnięciach" & Chr(13) & Chr(10) & _
            "siedzi w stanie zupełnego lekceważenia dla wyglądu i czystości ciała."
        Deklar.sabian(144, 2) = "Wewnętrzne skupienie energii i świadomości kosztem wszystkich form zewnętrznej działalności i opieki."
        Deklar.sabian(145, 1) = "Wielki wielbłąd idzie przez rozległą i posępną pustynię."
        Deklar.sabian(145, 2) = "Zaufanie do samego siebie w obliczu długiej i wyczerpującej przygody."
        Deklar.sabian(146, 1) = "Tęcza po ciężkim sztormie."
        ' Row 146's meaning holds two sentences on one line, separated by a period and a space,
        ' with no CRLF. Splitting this text into sentences gives two parts, while splitting it on
        ' line breaks gives one.
        Deklar.sabian(146, 2) = "Łączące to co na górze z tym co na dole. Przymierze z boską naturą daje nadzieję na nieśmiertelność."
        Deklar.sabian(147, 1) = "Odblask świtu na wschodnim niebie."
        Deklar.sabian(147, 2) = "Egzaltujące wezwanie nowych sposobności u progu nowego cyklu."
        Deklar.sabian(148, 1) = "Wiele małych ptaków na konarze wielkiego drzewa."
        Deklar.sabian(148, 2) = "Szerokie i być może wprowadzające w stan zamieszania otwarcie na różnorodność inspirujących możliwości."
        Deklar.sabian(149, 1) = "Syrena wyłania się z fal oceanu, gotowa do odrodzenia się w ludzkiej postaci."
        Deklar.sabian(149, 2) = "Etap, na którym intensywnie odczuwająca intuicja wyrosła z nieświadomości, prawie że przyjęła już postać" & _
            Chr(13) & Chr(10) & "świadomej myśli."
        ' Each cell should be written by one statement only. If an edit wrote a row twice, the
        ' later statement would win and the earlier text would be lost without an error. If an
        ' index were left out, that cell would keep whatever it held before this sub ran.
        Deklar.sabian(150, 1) = "Odpieczętowany list."
        Deklar.sabian(150, 2) = "Uświadomienie sobie przez jednostkę, że wszystkie myśli i przesłania muszą być koniecznie dzielone" & Chr(13) & _
            Chr(10) & "ze wszystkimi innymi ludźmi."
        ' Row 151 opens block 6: (151 - 1) \ 30 + 1 = 6 and (151 - 1) Mod 30 + 1 = 1. Both cells
        ' of this row hold a CRLF. Block 6 is therefore the first block that starts with two-line
        ' texts, since rows 1, 31, 61, 91 and 121 are all one-line.
        Deklar.sabian(151, 1) = "Charakterystyczne, arystokratyczne rysy twarzy zostały uwypuklone na" & Chr(13) & Chr(10) & _
            "portrecie."
        Deklar.sabian(151, 2) = "Zdolność do jasnego przedstawienia sobie wydatnych cech oraz całościowego znaczenia każdej życiowej" & Chr(13) & _
            Chr(10) & "sytuacji."
        Deklar.sabian(152, 1) = "Wielki biały krzyż dominuje w krajobrazie."
        Deklar.sabian(152, 2) = "Mądrość i współczucie, które mogą przynieść jedynie przeżycie cierpienia i izolacji."
        Deklar.sabian(153, 1) = "Dwa anioły stróże."
        Deklar.sabian(153, 2) = "Niewidzialna pomoc i opieka w czasach kryzysu."
        Deklar.sabian(154, 1) = "Czarne i białe dzieci radośnie bawią się razem."
        Deklar.sabian(154, 2) = "Przezwyciężenie społeczno - kulturalnych uprzedzeń."
        Deklar.sabian(155, 1) = "Człowiek zaczynający zdawać sobie sprawę z istnienia duchów natury i zwykle niewidocznych" & Chr(13) & Chr(10) & _
            "duchowych działań."
        Deklar.sabian(155, 2) = "Otwarcie nowych poziomów świadomości."
        ' Row 156's image is a single word with its period, among the shortest cells here. Its
        ' meaning holds a CRLF split across source lines. Very short texts and multi-line texts
        ' share both columns.
        Deklar.sabian(156, 1) = "Karuzela."
        Deklar.sabian(156, 2) = "Pierwsze doświadczenie dynamicznej mocy życiowych procesów oraz możliwości użycia ich w celu" & Chr(13) & _
            Chr(10) & "osiągnięcia satysfakcji ego."
        Deklar.sabian(157, 1) = "Harem."
        Deklar.sabian(157, 2) = "Nieuchronne (nawet jeśli dobrowolne) podporządkowanie się kaprysom lub pragnieniom emocjonalnej natury."
        Deklar.sabian(158, 1) = "Pięcioletnie dziecko pobiera pierwszą lekcję tańca."
        Deklar.sabian(158, 2) = "Nauka używania swoich zdolności do emocjonalnej samoekspresji, zgodnej z kulturalnymi standardami."
        Deklar.sabian(159, 1) = "Malarz - ekspresjonista w trakcie pracy."
        Deklar.sabian(159, 2) = "Dążenie do wyrażania sensu wartości zindywidualizowanej jednostki bez względu na tradycję."
        Deklar.sabian(160, 1) = "Dwie głowy (naczelnicy) mają się na baczności i spoglądające poza swe cienie."
        ' Row 160's meaning puts its parenthesised phrase at the end of the first displayed line,
        ' so that line ends with a closing bracket. The CR ends the source line, the LF starts the
        ' next, and the second displayed line begins with "dwoistość".
        Deklar.sabian(160, 2) = "Rozwój prawdziwego zrozumienia potwierdza ponadzmysłową (przekraczającą granice ludzkiego rozumu)" & Chr(13) & _
            Chr(10) & "dwoistość, nawet wówczas, gdy jest pogrążony w dualistycznym świecie."
        ' Row 161's meaning places its CRLF at the start of the continuation line. The break sits
        ' between "oceanu" and "możliwości", with no spaces around it.
        Deklar.sabian(161, 1) = "Matka widzi w swym dziecku spełnienie jej głębokiego pragnienia syna."
        Deklar.sabian(161, 2) = "Odpowiedź ducha na witalne potrzeby czegokolwiek co wyindywidualizowało się z nieskończonego oceanu" & _
            Chr(13) & Chr(10) & "możliwości."
        Deklar.sabian(162, 1) = "Po weselu szambelan zrzuca welon z panny młodej."
        Deklar.sabian(162, 2) = "Penetracyjna i odsłaniająca moc wytrenowanego umysłu."
        Deklar.sabian(163, 1) = "Potężny mąż stanu przezwycięża stan politycznej histerii."
        Deklar.sabian(163, 2) = "Społeczna potrzeba porządku i uzależnienia się, ześrodkowuje się na wybitnej osobistości, która potrafi" & _
            Chr(13) & Chr(10) & "ucieleśnić tę potrzebę."
        Deklar.sabian(164, 1) = "Drzewo genealogiczne arystokratycznej rodziny."
        Deklar.sabian(164, 2) = "Głębokie zaufanie do odziedziczonych korzeni indywidualnego charakteru."
        Deklar.sabian(165, 1) = "Delikatna koronkowa chusteczka, spadek po mężnych przodkach."
        Deklar.sabian(165, 2) = "Sens dobrze wykonanego zadania."
        Deklar.sabian(166, 1) = "Dzieci stają twarzą w twarz z orangutanem w ZOO."
        Deklar.sabian(166, 2) = "Bezpośrednie zetknięcie się z dziką mocą pierwotnej natury obecnej w człowieku."
        Deklar.sabian(167, 1) = "Wybuch wulkanu."
        Deklar.sabian(167, 2) = "Eksplodująca energia długo tłumionej podświadomości."
        Deklar.sabian(168, 1) = "Wirujący okrągły stolik ułatwiający rozmowę z duchami."
        Deklar.sabian(168, 2) = "Zdolność do kontaktowania się z głębokimi podkładami nieświadomości psyche oraz wrażliwość na duchowe" & _
            Chr(13) & Chr(10) & "znaki i omeny."
        Deklar.sabian(169, 1) = "Wyścigi pływackie."
        Deklar.sabian(169, 2) = "Stymulacja pochodząca z grupowych wysiłków zmierzających ku duchowym celom."
        Deklar.sabian(170, 1) = "Karawan wozów dąży w kierunku zachodniego wybrzeża."
        Deklar.sabian(170, 2) = "Potrzeba zbiorowego wysiłku, aby osiągnąć Nowy Świat przeżyć."
        Deklar.sabian(171, 1) = "Drużyna koszykarek."
        Deklar.sabian(171, 2) = "Fizyczny trening środkiem do wzmocnienia poczucia uczestnictwa w zbiorowej kulturze."
        Deklar.sabian(172, 1) = "Królewskie okrycie ramion skrzy się od kosztownych kamieni."
        ' Row 172's meaning ends its first displayed line with a comma after "nobilitacji". The
        ' CRLF sits at the start of the continuation line.
        Deklar.sabian(172, 2) = "Świadectwo przynależności do stanu arystokratycznego, niezależnie od tego, na jakim poziomie nobilitacji," & _
            Chr(13) & Chr(10) & "wyraża się w wysokim statusie."
        Deklar.sabian(173, 1) = "Pogromca lwa demonstruje swoją sprawność i charakter."
        Deklar.sabian(173, 2) = "Potrzeba poskromienia witalnej energii, aby wypełnić swoje przeznaczenie."
        Deklar.sabian(174, 1) = "Marysia i jej małe jagniątko."
        Deklar.sabian(174, 2) = "Potrzeba utrzymania wibrującej i szczerej prostoty w swym sercu, gdy się jest poddawanym wielu życiowym" & _
            Chr(13) & Chr(10) & "próbom."
        Deklar.sabian(175, 1) = "Opuszczona do połowy masztu flaga przed rządowym gmachem."
        Deklar.sabian(175, 2) = "Społeczne uznanie za dobrze wykonaną pracę i wypełnienie swego przeznaczenia."
        Deklar.sabian(176, 1) = "Chłopiec z kadzielnicą służy kapłanowi u stóp ołtarza."
        Deklar.sabian(176, 2) = "Pierwsza faza rzeczywistego uczestnictwa w wielkim obrzędzie planetarnego rozwoju."
        Deklar.sabian(177, 1) = "Grupa arystokratycznych dam spotyka się ceremonialnie na przyjęciu dworskim."
        Deklar.sabian(177, 2) = "Zdolność do kontynuowania otoczonych czcią tradycji w celu nieustannego przenoszenia kulturowych" & Chr(13) & _
            Chr(10) & "standardów doskonałości."
        Deklar.sabian(178, 1) = "Śmiały człowiek, który przejął władzę."
        Deklar.sabian(178, 2) = "Ujawniona potęga osobowości w czasach wymagających podejmowania decyzji."
        Deklar.sabian(179, 1) = "Poszukiwacz wiedzy okultystycznej czyta starożytne zwoje, które oświecają" & Chr(13) & Chr(10) & _
            "jego umysł."
        Deklar.sabian(179, 2) = "Po kryzysie należy poszukiwać połączenia odnowionej świadomości z pierwotnym objawieniem prawdy" & Chr(13) & _
            Chr(10) & "o człowieku."
        Deklar.sabian(180, 1) = "Całkowicie pochłonięty bezzwłocznym wykonaniem zadania człowiek, jest" & Chr(13) & Chr(10) & _
            "nieczuły na jakiekolwiek pokusy."
        Deklar.sabian(180, 2) = "Osiągnięcie duchowego celu wymaga całkowitej koncentracji."
        ' Row 181 opens block 7: (181 - 1) \ 30 + 1 = 7 and (181 - 1) Mod 30 + 1 = 1. It also
        ' begins the second half of the table. Rows 1 to 180 come before it, and rows 181 to 360
        ' follow in blocks 7 to 12.
        Deklar.sabian(181, 1) = "W kolekcji wspaniałych okazów wielu biologicznych form, przekłuty ozdobną" & Chr(13) & Chr(10) & _
            "szpilką motyl ukazuje piękno swych skrzydeł."
        Deklar.sabian(181, 2) = "Nieśmiertelna archetypowa rzeczywistość ukazana przez doskonałe i pełne poświęcenia życie."
        Deklar.sabian(182, 1) = "Przekształcanie owoców przeszłych doświadczeń w ziarna świadomości" & Chr(13) & Chr(10) & _
            "wiecznie twórczego ducha."
        Deklar.sabian(182, 2) = "Ponowna polaryzacja wewnętrznej energii prowadzi w kierunku twórczej centralizacji świadomości."
        Deklar.sabian(183, 1) = "Poranek nowego dnia ukazuje wszystko odmienione."
        Deklar.sabian(183, 2) = "Zawsze obecna możliwość rozpoczęcia na nowo w oparciu o nowe wartości."
        Deklar.sabian(184, 1) = "Grupa młodych ludzi złączona duchową wspólnotą, siedzi dookoła ogniska."
        ' Row 184's meaning holds one CRLF, but its second displayed line is still long. A control
        ' narrower than that line wraps it further on its own, on top of the stored break.
        Deklar.sabian(184, 2) = "Konieczność złączenia się z pokrewnymi sobie duchami, kiedy wkracza się na nie ubitą ścieżkę, oświetloną" & _
            Chr(13) & Chr(10) & "przez jeszcze niepewne światło świtających intuicji nowych wartości."
        Deklar.sabian(185, 1) = "Człowiek odsłania swoim uczniom podstawy wewnętrznej wiedzy, dzięki którym" & Chr(13) & Chr(10) & _
            "może zostać zbudowany Nowy Świat."
        ' Row 185's meaning starts its second displayed line with an opening bracket, because the
        ' text right after the CRLF is "(przeżyciom)". Code that trims or capitalises the start of
        ' each line would meet a bracket there rather than a letter.
        Deklar.sabian(185, 2) = "Potrzeba młodzieńczych dusz nauki wraz z nauczycielem, który dzięki swojemu wieloletniemu doświadczeniu" & _
            Chr(13) & Chr(10) & "(przeżyciom) jest zdolny dotrzeć do trwałych i oświetlających prawd, tj. do nasion idei."
        Deklar.sabian(186, 1) = "W wewnętrznej wizji człowiek widzi swe idee przybierające konkretną formę."
        Deklar.sabian(186, 2) = "Potrzeba jasnego uzmysłowienia sobie własnych marzeń lub idei w celu uczynienia ich prawdziwie efektywnymi."
        Deklar.sabian(187, 1) = "Kobieta karmi kurczęta i chroni je przed jastrzębiami."
        Deklar.sabian(187, 2) = "Potrzeba przeciwstawienia się mocom ciemności, jako próby nakarmienia umysłu, jak dotąd nie mającego" & _
            Chr(13) & Chr(10) & "pomocy i przestraszonego."
        Deklar.sabian(188, 1) = "Płonący kominek w opuszczonym domu."
        Deklar.sabian(188, 2) = "Potrzeba uzmysłowienia sobie, że nawet w czasie najtrudniejszych chwil, duchowa moc jest zawsze gotowa" & _
            Chr(13) & Chr(10) & "powitać i ogrzać samowolną świadomość powracającą do centrum."
        Deklar.sabian(189, 1) = "Dzieła trzech starych mistrzów wiszą na ścianie specjalnej sali w galerii sztuki."
        Deklar.sabian(189, 2) = "Potrzeba powrotu do źródeł podczas pełnej konfuzji poszukiwań nowych wartości w chaotycznym społeczeństwie."
        Deklar.sabian(190, 1) = "Po bezpiecznym przepłynięciu wąskiego wodospadu łódź dociera do bezpiecznych wód."
        Deklar.sabian(190, 2) = "Samokontrola i równowaga konieczne, aby osiągnąć ustalony stan wewnętrznej stabilizacji."
        Deklar.sabian(191, 1) = "Profesor spoglądający znad okularów na swoich studentów."
        Deklar.sabian(191, 2) = "Problemy towarzyszące przekazaniu wiedzy w szczególnej kulturowej strukturze."
        Deklar.sabian(192, 1) = "Górnicy wychodzą z głębokiej kopalni węgla kamiennego na powierzchnię."
        Deklar.sabian(192, 2) = "Potrzeba kontynuowania na każdym poziomie głębokich poszukiwań wiedzy, będącej kagankiem zbiorowego" & _
            Chr(13) & Chr(10) & "umysłu społeczeństwa."
        Deklar.sabian(193, 1) = "Dzieci puszczają bańki mydlane."
        Deklar.sabian(193, 2) = "Kulturowe fantazje, poprzez które młode umysły marzą o doskonałym spełnieniu."
        Deklar.sabian(194, 1) = "W godzinie południowego upału ludzie zażywają sjesty."
        Deklar.sabian(194, 2) = "Potrzeba odzyskania społecznego wzoru codziennej działalności."
        Deklar.sabian(195, 1) = "Koliste drogi."
        Deklar.sabian(195, 2) = "Godzenie się z koniecznością ustanowienia stałych rytmów społecznej aktywności."
        Deklar.sabian(196, 1) = "Wyrzucona przez sztorm łódź potrzebuje naprawy."
        Deklar.sabian(196, 2) = "Potrzeba utrzymania w sprawnym stanie trwałych powiązań pomiędzy ogromną nieświadomością a świadomością" & _
            Chr(13) & Chr(10) & "ego."
        Deklar.sabian(197, 1) = "Emerytowany kapitan morski obserwuje statki wpływające i wypływające z portu."
        Deklar.sabian(197, 2) = "Zdolność zdobycia obiektywnego i spokojnego zrozumienia ludzkich doświadczeń, w które było się głęboko" & _
            Chr(13) & Chr(10) & "wciągniętym."
        Deklar.sabian(198, 1) = "Dwóch mężczyzn umieszczonych w areszcie."
        Deklar.sabian(198, 2) = "Załamanie się konstruktywnej relacji pomiędzy jednostką a społeczeństwem i spodziewany rezultat."
        Deklar.sabian(199, 1) = "Gang rabusiów w ukryciu."
        Deklar.sabian(199, 2) = "Protest przeciw dysharmonicznym przywilejom społecznym."
        Deklar.sabian(200, 1) = "Rabin wypełniający swoje obowiązki."
        Deklar.sabian(200, 2) = "Zdolność do użycia potęgi tradycji przodków, aby służyć i inspirować następców."
        Deklar.sabian(201, 1) = "Niedzielny tłum rozkoszuje się plażą."
        Deklar.sabian(201, 2) = "Regenerujący kontakt z siłą - matką natury oraz społecznej wspólnoty."
        Deklar.sabian(202, 1) = "Dziecko pojące ptaki przy fontannie."
        Deklar.sabian(202, 2) = "Troska prostych dusz o dobro i szczęście słabiej rozwiniętych istot, które odczuwają pragnienie."
        Deklar.sabian(203, 1) = "Pianie koguta obwieszcza wschód słońca."
        Deklar.sabian(203, 2) = "Twórcza i radosna odpowiedź na procesy życiowe."
        Deklar.sabian(204, 1) = "Motyl mający z lewej strony trzecie skrzydło."
        Deklar.sabian(204, 2) = "Zdolność do rozwoju, dla wewnętrznego wzmocnienia nowych metod odpowiedzi na podstawowe sytuacje życiowe."
        Deklar.sabian(205, 1) = "Widok jesiennego liścia daje pielgrzymowi nagłe objawienie misterium" & Chr(13) & Chr(10) & _
            "życia i śmierci."
        Deklar.sabian(205, 2) = "Zdolność do odkrywania w każdym przeżyciu znaczenia transcendentalnego lub kosmicznego."
        Deklar.sabian(206, 1) = "Orzeł przemienia się w wielkiego białego gołębia, a wielki biały gołąb w orła."
        Deklar.sabian(206, 2) = "Wzajemne oddziaływanie duchowej woli i zasady miłości, w chwili gdy wyłaniają się krytyczne potrzeby."
        Deklar.sabian(207, 1) = "Samolot lecący wysoko na bezchmurnym niebie."
        Deklar.sabian(207, 2) = "świadomość zdolna do transcendencji konfliktów i napięć codziennego życia."
        ' Row 208's image opens with a continuation right after the equals sign, the same layout
        ' as rows 24 and 44. The layout exists only in the source. The stored value is the same as
        ' if the statement sat on one line with the CRLF in place.
        Deklar.sabian(208, 1) = _
            "Człowiek zaczynający zdawać sobie sprawę z otaczających i wspomagających" & Chr(13) & Chr(10) & _
            "go duchowych sił."
        ' Row 208's meaning combines both layouts. The text starts on the line after the equals
        ' sign, and its CR and LF are then split across the next continuation. Three source lines
        ' build one string that holds exactly one CRLF.
        Deklar.sabian(208, 2) = _
            "Uświadomienie sobie, na jakimkolwiek by to nie było poziomie egzystencji, że człowiek nie jest nigdy" & Chr(13) & _
            Chr(10) & "samotny i że społeczność - widzialna niewidzialna - wspiera jego wysiłki."
        Deklar.sabian(209, 1) = "Ogromny i wytrwały wysiłek ludzkości w zdobywaniu wiedzy przekazywanej" & Chr(13) & Chr(10) & _
            "z pokolenia na pokolenie."
        Deklar.sabian(209, 2) = "Głębokie poczucie udziału i zaangażowanie się w społeczne procesy, które mają na celu przynieść wszystkim" & _
            Chr(13) & Chr(10) & "ludziom prawdę i wyższe życie."
        Deklar.sabian(210, 1) = "Trzy rodzaje wiedzy w głowie filozofa."
        Deklar.sabian(210, 2) = "Spełnienie ludzkiej mocy zrozumienia, na każdym poziomie istnienia."
        ' Row 211 opens block 8: (211 - 1) \ 30 + 1 = 8 and (211 - 1) Mod 30 + 1 = 1. Its meaning
        ' places the CRLF on the continuation line, as in row 95, between "rezultatów" and
        ' "zbiorowych".
        Deklar.sabian(211, 1) = "Zatłoczony, wycieczkowy autobus na miejskiej ulicy."
        Deklar.sabian(211, 2) = "Fundamentalne ludzkie pragnienie rozszerzenia swych społecznych horyzontów oraz doświadczenia rezultatów" & _
            Chr(13) & Chr(10) & "zbiorowych osiągnięć i nowych sposobów życia."
        Deklar.sabian(212, 1) = "Delikatny flakonik perfum leży rozbity, rozsiewając ich woń."
        Deklar.sabian(212, 2) = "Przypadkowa natura możliwości zmuszających do wyzwolenia się od przeszłości, o której pamięć jest ciągle" & _
            Chr(13) & Chr(10) & "żywa i pielęgnowana."
        Deklar.sabian(213, 1) = "Przyjęcie z okazji zbudowania domu w małej wiosce wywołane sąsiedzką" & Chr(13) & Chr(10) & _
            "współpracą."
        Deklar.sabian(213, 2) = "Poczucie wspólnoty demonstrowane w prostym połączonym wysiłku."
        Deklar.sabian(214, 1) = "Młodzieniec niesie zapaloną świecę podczas religijnego rytuału."
        Deklar.sabian(214, 2) = "Edukacyjna moc ceremonii, które odciskają wielkie obrazy kultury na ich zgromadzonych uczestnikach."
        Deklar.sabian(215, 1) = "Masywny skalisty brzeg stawia opór uderzeniom morza."
        Deklar.sabian(215, 2) = "Bezwładność wszystkich zinstytucjonalizowanych procedur."
        Deklar.sabian(216, 1) = "Gorączka złota odrywa ludzi od ich stron rodzinnych."
        Deklar.sabian(216, 2) = "Pełne pasji poszukiwanie nowych wartości, które na każdym poziomie obiecują bogatsze życie."
        Deklar.sabian(217, 1) = "Nurkujący w głębokim morzu."
        Deklar.sabian(217, 2) = "Wola przebadania nieznanych głębin wszystkich przeżywanych doświadczeń i poszukiwanie pierwotnych przyczyn."
        Deklar.sabian(218, 1) = "Spokojne jezioro skąpane w blasku księżyca."
        Deklar.sabian(218, 2) = "Ciche i spokojne otwarcie się na wyższą inspirację."
        Deklar.sabian(219, 1) = "Dentysta przy pracy."
        Deklar.sabian(219, 2) = "Przezwyciężenie negatywnych rezultatów społecznych praktyk i pragnień ego."
        Deklar.sabian(220, 1) = "Wspólny posiłek jednoczy starych przyjaciół."
        Deklar.sabian(220, 2) = "Więzi w ludzkich wzajemnych stosunkach oparte są na wspólnej pracy lub przeżytych doświadczeniach."
        Deklar.sabian(221, 1) = "Ratowanie tonącego człowieka."
        Deklar.sabian(221, 2) = "Głęboka troska grupy społecznej o bezpieczeństwo jednostek."
        Deklar.sabian(222, 1) = "Oficjalny bal w ambasadzie."
        Deklar.sabian(222, 2) = "Grupowa świadomość, rozkwitająca na najwyższym poziomie w kulturowej wymianie pomiędzy reprezentantami" & _
            Chr(13) & Chr(10) & "elity rządzącej klasy."
        Deklar.sabian(223, 1) = "Wynalazca przeprowadza laboratoryjny eksperyment."
        Deklar.sabian(223, 2) = "Silny, kierowany popęd ku osiągnięciom, popęd który leży u podstaw cywilizacji."
        ' The indexes are fixed literals, so the table's first dimension must reach at least 360
        ' and its second at least 2. On an array with smaller bounds, the first store beyond them
        ' throws IndexOutOfRangeException. The statements after it do not run, and their cells
        ' stay unchanged.
        Deklar.sabian(224, 1) = "Monter pracujący na linii telefonicznej instaluje nowe połączenia."
        Deklar.sabian(224, 2) = "Potrzeba stworzenia nowych kanałów komunikacyjnych."
        Deklar.sabian(225, 1) = "Dzieci bawiące się w pobliżu pięciu kopców piasku."
        Deklar.sabian(225, 2) = "Wczesne kroki w rozwoju umysłu chcącego dostroić się do wyższego poziomu ludzkiej ewolucji."
        Deklar.sabian(226, 1) = "Rozjaśniona uśmiechem twarz dziewczyny."
        ' The text ends in two spaces after the final period. These spaces are part of the stored
        ' string, so exact comparisons and length counts include them.
        Deklar.sabian(226, 2) = "Gorączkowa manifestacja młodego serca rwącego się do przeżywania nowych doświadczeń.  "
        ' Unlike row 226's meaning just above, which ends in two spaces, row 227's texts end
        ' directly with their period. Trailing characters vary from cell to cell, so exact
        ' comparisons have to match each string as stored.
        Deklar.sabian(227, 1) = "Kobieta zapłodniona przez jej własnego ducha staje się brzemienna."
        Deklar.sabian(227, 2) = "Całkowite zaufanie do nakazów boga znajdującego się w człowieku."
        Deklar.sabian(228, 1) = "Ścieżka przez las skrzy się różnokolorowym blaskiem."
        Deklar.sabian(228, 2) = "Wzniosłe poczucie dobrze wykonanej pracy i prawdziwie spełnionego życia."
        Deklar.sabian(229, 1) = "Papuga powtarza usłyszaną rozmowę."
        Deklar.sabian(229, 2) = "Zdolność przekazywania transcendentalnej wiedzy."
        Deklar.sabian(230, 1) = "Kobieta odsuwa dwie ciemne zasłony zamykające wejście na świętą ścieżkę."
        Deklar.sabian(230, 2) = "Ukazanie ludzkiej świadomości tego, co znajduje się poza dualistyczną wiedzą."
        Deklar.sabian(231, 1) = "Posłuszny swemu sumieniu żołnierz odmawia wykonania rozkazu."
        Deklar.sabian(231, 2) = "Gotowość do poniesienia konsekwencji za odmowę i odejście od autorytetów i wzorców agresywnego" & Chr(13) & _
            Chr(10) & "społeczeństwa."
        Deklar.sabian(232, 1) = "Myśliwi polujący na dzikie kaczki."
        Deklar.sabian(232, 2) = "Społecznie akceptowane wyzwolenie jednostkowych lub grupowych instynktów agresji."
        Deklar.sabian(233, 1) = "Metamorfoza królika w ducha natury."
        Deklar.sabian(233, 2) = "Wyniesienie zwierzęcych instynktów na wyższy poziom."
        Deklar.sabian(234, 1) = "Po wysłuchaniu natchnionej jednostki wygłaszającej kazanie na górze," & Chr(13) & Chr(10) & _
            "tłumy powracają do domu."
        Deklar.sabian(234, 2) = "Potrzeba przeniesienia inspirujących doświadczeń i nauk do codziennego życia."
        ' Row 235's image is a single word, and its meaning is a one-line text. Neither cell holds
        ' a break.
        Deklar.sabian(235, 1) = "Rentgenolog."
        Deklar.sabian(235, 2) = "Zdolność do zdobycia wiedzy o strukturalnych elementach wszystkich bytów."
        Deklar.sabian(236, 1) = "Po przybyciu na nowe terytorium amerykańscy indianie rozbijają obóz."
        Deklar.sabian(236, 2) = "Zdolność do szybkiego opanowania nowej sytuacji, dzięki intuicyjnemu wyczuciu tego, co należy zrobić."
        Deklar.sabian(237, 1) = "Wojskowa orkiestra głośno maszeruje ulicami miasta."
        Deklar.sabian(237, 2) = "Agresywna gloryfikacja kulturowych wartości."
        Deklar.sabian(238, 1) = "Król wróżek."
        Deklar.sabian(238, 2) = "Zdolność człowieka do uznania i do złożenia hołdu integrującej zasadzie, będącej jądrem całej egzystencji."
        Deklar.sabian(239, 1) = "Indianka błagająca wodza plemienia o życie dla swych dzieci."
        Deklar.sabian(239, 2) = "Miłość podstawą zbawienia."
        Deklar.sabian(240, 1) = "Dzieci podczas świąt Halloween wyczyniają różne psoty."
        Deklar.sabian(240, 2) = "Okresowe ujście jeszcze niedojrzałych energii uporządkowanego społeczeństwa, wewnątrz tradycyjnych" & Chr(13) & _
            Chr(10) & "ograniczeń."
        ' Row 241 opens block 9: (241 - 1) \ 30 + 1 = 9 and (241 - 1) Mod 30 + 1 = 1. Its image
        ' breaks after "dawne", while its meaning stays on one line.
        Deklar.sabian(241, 1) = "Weterani wojenni w stanie spoczynku zbierają się, aby przywołać dawne" & Chr(13) & Chr(10) & _
            "wspomnienia."
        Deklar.sabian(241, 2) = "Wola ponownego afirmowania wartości walki, podstawy na której wyrosła cywilizacja i osiągnięcia grupowe."
        Deklar.sabian(242, 1) = "Spienione fale ukazują władzę wiatru nad morzem."
        Deklar.sabian(242, 2) = "Mobilizacja nieświadomych energii pod naciskiem ponadosobowych motywów."
        Deklar.sabian(243, 1) = "Dwóch mężczyzn grających w szachy."
        Deklar.sabian(243, 2) = "Transcendentalna rytualizacja konfliktu."
        Deklar.sabian(244, 1) = "Małe dziecko uczące się chodzić przy pomocy rodziców."
        Deklar.sabian(244, 2) = "Naturalna pomoc wyższych mocy podczas kryzysów rozwoju."
        Deklar.sabian(245, 1) = "Stara sowa siedzi samotnie na gałęzi olbrzymiego drzewa."
        Deklar.sabian(245, 2) = "Zrównoważone i mądre podejście do istnienia, oparte o jasne postrzeganie nieświadomych czynników i ich" & _
            Chr(13) & Chr(10) & "działania."
        Deklar.sabian(246, 1) = "Gra w krykieta."
        Deklar.sabian(246, 2) = "Rozwój zręczności w grupowych sytuacjach poddających próbie zbiorowe cele."
        Deklar.sabian(247, 1) = "Amor puka do drzwi ludzkiego serca."
        Deklar.sabian(247, 2) = "Pobudzenie tęsknot jednostki za romantyczną miłością."
        Deklar.sabian(248, 1) = "W głębinach ziemi formują się nowe pierwiastki."
        Deklar.sabian(248, 2) = "Alchemiczny ogień, który zarówno oczyszcza, jak i przekształca istotę wewnętrznego życia człowieka."
        Deklar.sabian(249, 1) = "Matka prowadzi krok po kroku swoje małe dziecko po stromych schodach."
        ' Row 249's meaning splits CR and LF across source lines. Its second displayed line starts
        ' with "z" and runs to the end of the text.
        Deklar.sabian(249, 2) = "Istniejąca w każdej społecznej sytuacji potrzeba pomocy niżej rozwiniętym w ich radzeniu sobie" & Chr(13) & _
            Chr(10) & "z problemami, których rozwiązania społeczeństwo wymaga od swych członków."
        Deklar.sabian(250, 1) = "Teatralne wyobrażenie złotowłosej bogini szczęśliwego losu."
        Deklar.sabian(250, 2) = "Wysiłki społeczeństwa w dramatyzowaniu wielkości tego, co oferuje ono ambitnej jednostce."
        ' The literal starts on the continuation line and holds no line break. The split exists
        ' only in the source.
        Deklar.sabian(251, 1) = _
            "W lewej części starożytnej świątyni płonie lampa w naczyniu uformowanym na kształt ludzkiego ciała."
        ' Row 251's meaning carries a CRLF, while its image directly above has none. Whether one
        ' column of a row holds a break says nothing about the other column.
        Deklar.sabian(251, 2) = "Wartość powrotu do ciała głoszona przez nowoczesnych myślicieli w celu zrównoważenia stresów" & Chr(13) & _
            Chr(10) & "intelektualnej i obiektywnej świadomości."
        Deklar.sabian(252, 1) = "Flaga przemienia się w orła, zaś orzeł w koguta pozdrawiającego świt."
        Deklar.sabian(252, 2) = "Uduchowienie i promocja wielkich symboli nowej ery przez umysły wrażliwe na zwiastujące ją manifestacje."
        Deklar.sabian(253, 1) = "Przeszłość wdowy jest wydobywana na światło dzienne."
        Deklar.sabian(253, 2) = "Karmiczna przeszła działalność wpływa na możliwości reprezentowania przez nowy cykl."
        Deklar.sabian(254, 1) = "Wielka piramida i Sfinks."
        ' Row 254's meaning holds two spaced hyphens, " - ", as plain characters. Its CR and LF
        ' are split across the continuation, which still yields one CRLF before "egzystencji.".
        Deklar.sabian(254, 2) = "Trwała moc wiedzy tajemnej oraz jej quasi - boskich opiekunów, ludzi - ziaren poprzedniego cyklu" & Chr(13) & _
            Chr(10) & "egzystencji."
        Deklar.sabian(255, 1) = "Świstak amerykański szukający swego cienia w dniu świstaka."
        Deklar.sabian(255, 2) = "Wartość przewidywania nowych obrotów wydarzeń i sprawdzania widoków na przyszłość."
        Deklar.sabian(256, 1) = "Morskie mewy krążą wokół statku w poszukiwaniu pokarmu."
        Deklar.sabian(256, 2) = "Łatwo przyswajana zależność psychicznych pragnień od stymulacji i społecznych warunków."
        Deklar.sabian(257, 1) = "Poranna msza wielkanocna przyciąga wielki tłum."
        Deklar.sabian(257, 2) = "Kulturowo stymulowana tęsknota za grupowym udziałem w procesie ponownych narodzin."
        Deklar.sabian(258, 1) = "Dzieci bawią się na plaży mając głowy okryte kapeluszami słonecznymi."
        Deklar.sabian(258, 2) = "Opiekuńcze społeczeństwo pozwala niedojrzałym jeszcze jednostkom uczynić pierwsze kroki ku pełnym" & Chr(13) & _
            Chr(10) & "potęgi energiom ich nieświadomej natury."
        Deklar.sabian(259, 1) = "Pelikany zagrożone przez ludzkie zachowania i odpadki szukają" & Chr(13) & Chr(10) & _
            "bezpieczniejszych obszarów dla swych młodych."
        Deklar.sabian(259, 2) = "Potrzeba ludzi koncentruje się na przyszłym odkryciu nowego sposobu życia i bardziej zdrowego otoczenia."
        Deklar.sabian(260, 1) = "W staroświeckiej wsi na północy ludzie kroją lód z zamarzniętego jeziora," & Chr(13) & Chr(10) & _
            "aby go wykorzystać w lecie."
        Deklar.sabian(260, 2) = "Wykorzystanie, dzięki umiejętności przewidywania naturalnych zasobów, w celu zaspokojenia swoich" & Chr(13) & _
            Chr(10) & "przyszłych potrzeb."
        Deklar.sabian(261, 1) = "Dziecko i pies noszą pożyczone okulary."
        Deklar.sabian(261, 2) = "Wykorzystanie wyobraźni i zdolności udawania w celu przyspieszenia wyższych faz rozwoju."
        Deklar.sabian(262, 1) = "Chińska pralnia."
        Deklar.sabian(262, 2) = "Wykorzystanie własnych, szczególnych, rasowo - kulturowych cech w celu przetrwania i zapewnienia sobie" & _
            Chr(13) & Chr(10) & "powodzenia w nowym środowisku."
        Deklar.sabian(263, 1) = "Grupa imigrantów wypełniająca formalności po dostaniu zezwolenia na wjazd do nowego kraju."
        ' Row 263's meaning ends its first displayed line with a comma after "okolicznościom". The
        ' CRLF opens the continuation line.
        Deklar.sabian(263, 2) = "Świadoma akceptacja warunków nowego etapu przeżywanych doświadczeń i gotowość sprostania okolicznościom," & _
            Chr(13) & Chr(10) & "które może przynieść ten nowy etap."
        Deklar.sabian(264, 1) = "Błękitny ptak siedzi nad wejściem do wiejskiej chaty."
        Deklar.sabian(264, 2) = "Obecna przy każdym wysiłku łączenia się w społeczne środowisko nagroda dla tych, którzy pozostają wierni" & _
            Chr(13) & Chr(10) & "własnemu ja."
        Deklar.sabian(265, 1) = "Pucołowaty chłopiec na koniku na biegunach."
        Deklar.sabian(265, 2) = "Wybiegająca wprzód radość z mocy, o wykorzystaniu których człowiek może na razie tylko marzyć."
        Deklar.sabian(266, 1) = "Człowiek niosący sztandar w czasie boju."
        Deklar.sabian(266, 2) = "Wysoko cenione podporządkowanie się jednostki społecznym celom i wartościom."
        Deklar.sabian(267, 1) = "Pracujący rzeźbiarz."
        Deklar.sabian(267, 2) = "Zdolność urzeczywistnienia swojej wizji w materialnej formie."
        Deklar.sabian(268, 1) = "Stary most nad przepięknym strumieniem wciąż jest w ciągłym użyciu."
        Deklar.sabian(268, 2) = "Trwałe elementy w społeczeństwie, które ukazują jego zdolność do znaczącego połączenia geniuszu swych" & _
            Chr(13) & Chr(10) & "jednostek z codziennymi potrzebami zbiorowości."
        Deklar.sabian(269, 1) = "Gruby chłopiec koszący  trawnik przy swoim domu na eleganckiej" & Chr(13) & Chr(10) & _
            "podmiejskiej ulicy."
        Deklar.sabian(269, 2) = "Potrzeba uczestnictwa w codziennych zadaniach, które zarówno zapewniają społeczną wartość lub" & Chr(13) & _
            Chr(10) & "poważanie, jak i mają korzystny wpływ na organizm człowieka."
        Deklar.sabian(270, 1) = "Papież błogosławi wiernych."
        Deklar.sabian(270, 2) = "Potrzeba składania hołdu tradycyjnym wartościom, które są podstawą niewidzialnej wspólnoty duchowej."
        ' Row 271 opens block 10: (271 - 1) \ 30 + 1 = 10 and (271 - 1) Mod 30 + 1 = 1. Both of
        ' its cells are one-line texts.
        Deklar.sabian(271, 1) = "Indiański wódz domaga się władzy od zgromadzonego plemienia."
        Deklar.sabian(271, 2) = "Siła i odpowiedzialność ukryte w każdym żądaniu władzy."
        Deklar.sabian(272, 1) = "Trzy okna rozetowe w gotyckim kościele, z których jedno jest zniszczone" & Chr(13) & Chr(10) & _
            "przez wojnę."
        Deklar.sabian(272, 2) = "Konieczność uświadomienia sobie przez każdą jednostkę używającą zbiorowej siły w celu przemocy, że" & Chr(13) & _
            Chr(10) & "doprowadzi to do nieuchronnej destrukcji pewnych wartości zapewniających grupową integrację."
        Deklar.sabian(273, 1) = "Ludzka dusza tęskniąc za nowymi doświadczeniami, pragnie się wcielić."
        Deklar.sabian(273, 2) = "Potężna tęsknota za czymkolwiek, co może zwiększyć zasięg i głębię kontaktów z innymi żywymi istotami."
        Deklar.sabian(274, 1) = "Grupa ludzi odcumowujących wielką łódź na początku swojej wodnej wędrówki."
        Deklar.sabian(274, 2) = "Zdolność wykorzystania naturalnych zasobów i podstawowych umiejętności w celu osiągnięcia grupowego celu."
        ' Row 275's image holds two sentences. The first ends with a period inside the first
        ' displayed line, and the CRLF falls inside the second sentence, before its last word
        ' "wojenny.". Splitting this text by sentence and splitting it by line break give
        ' different pieces.
        Deklar.sabian(275, 1) = "Indianie na wojennej ścieżce. Podczas gdy kilku wiosłuje w wypełnionej łodzi, inni wykonują w niej taniec" & _
            Chr(13) & Chr(10) & "wojenny."
        Deklar.sabian(275, 2) = "Mobilizacja fizycznych i emocjonalnych energii w duchu podboju."
        Deklar.sabian(276, 1) = "Dziesięć pni leżących pod sklepieniem przejścia wiodącego do ciemnych lasów."
        Deklar.sabian(276, 2) = "Potrzeba ukończenia każdego przedsięwzięcia przed poszukiwaniem wejścia, niezależnie do czego ono prowadzi."
        Deklar.sabian(277, 1) = "Zamaskowany prorok mówi natchniony mocą boga."
        Deklar.sabian(277, 2) = "Zdolność do działania jako przekaziciel objawiania transcendentalnej woli i prawdy, determinującej przyszłe" & _
            Chr(13) & Chr(10) & "działania."
        Deklar.sabian(278, 1) = "W oświetlonym przez słońce domu oswojone ptaki śpiewają radośnie."
        Deklar.sabian(278, 2) = "Zdrowa radość jaką posłuszeństwo ideałom i wzorcom dobrze ustawionej kultury daje tym, którzy całkowicie" & _
            Chr(13) & Chr(10) & "ją akceptują."
        Deklar.sabian(279, 1) = "Anioł niosący harfę."
        Deklar.sabian(279, 2) = "Odkrycie duchowego znaczenia i celu w głębi każdej życiowej sytuacji."
        Deklar.sabian(280, 1) = "Albatros jedzący z ręki żeglarza."
        Deklar.sabian(280, 2) = "Przezwyciężenie strachu i nagroda za to."
        Deklar.sabian(281, 1) = "Duże stado bażantów w prywatnej posiadłości."
        Deklar.sabian(281, 2) = "Wytworność i propagowanie arystokratycznych wartości, za pomocą czego człowiek bierze udział w ewolucji" & _
            Chr(13) & Chr(10) & "życia ku coraz doskonalszym formom istnienia."
        Deklar.sabian(282, 1) = "Ilustrowany wykład z zakresu nauk przyrodniczych odkrywa mało znane" & Chr(13) & Chr(10) & _
            "aspekty życia."
        Deklar.sabian(282, 2) = "Zdolność do badania obcych środowisk i odkrywania praw leżących u podstaw złożonych procesów natury."
        Deklar.sabian(283, 1) = "Czciciel ognia medytuje nad ostateczną rzeczywistością istnienia."
        Deklar.sabian(283, 2) = "Subiektywne poszukiwania ostatecznych podstaw poza przemiennością procesów życia i śmierci."
        Deklar.sabian(284, 1) = "Starożytna płaskorzeźba wykuta w granicie świadczy o dawno zapomnianej kulturze."
        Deklar.sabian(284, 2) = "Wola wydobycia na światło dzienne tego, co w naszej kulturze bądź w jakiejkolwiek innej posiada" & Chr(13) & _
            Chr(10) & "nieprzemijalną wartość i wyrzucić wszystko to, co jest nieistotne."
        Deklar.sabian(285, 1) = "Szpitalna sala pełna zabawek dziecięcych."
        Deklar.sabian(285, 2) = "Odpowiedzialność społeczeństwa za zapewnienie opieki i całkowitego zdrowia nowej generacji."
        Deklar.sabian(286, 1) = "Szkolne boisko pełne chłopców i dziewcząt w strojach gimnastycznych."
        Deklar.sabian(286, 2) = "Potrzeba fizycznej aktywności i zabawy, szczególnie w młodości."
        Deklar.sabian(287, 1) = "Zamknięta w sobie kobieta znajduje psychiczne wyzwolenie w naturyzmie."
        Deklar.sabian(287, 2) = "Ucieczka od zniewolenia przez społeczne zakazy i zaufanie do mądrości ciała."
        Deklar.sabian(288, 1) = "Flaga Wielkiej Brytanii powiewa na brytyjskim okręcie wojennym."
        Deklar.sabian(288, 2) = "Ochrona dawana jednostkom i grupom przez potężne instytucje odpowiedzialne za utrzymanie porządku."
        Deklar.sabian(289, 1) = "Pięcioletnie dziecko dźwiga torbę pełną zakupów ze sklepu spożywczego."
        Deklar.sabian(289, 2) = "Stanięcie na wysokości zadania, gdy pojawia się potrzeba przyjęcia na siebie społecznej odpowiedzialności" & _
            Chr(13) & Chr(10) & "przekraczającą normalny poziom rozwoju."
        Deklar.sabian(290, 1) = "Ukryty chór śpiewa podczas nabożeństwa."
        Deklar.sabian(290, 2) = "Spełnienie twórczych funkcji jednostki poprzez udział w grupowych osiągnięciach poświęconych" & Chr(13) & _
            Chr(10) & "transcendentnej świadomości jedności."
        Deklar.sabian(291, 1) = "Bieg sztafetowy."
        Deklar.sabian(291, 2) = "Wartość współzawodnictwa w rozwoju grupowej świadomości."
        Deklar.sabian(292, 1) = "Przyjmując porażkę z godnością, generał ukazuje szlachetność charakteru."
        Deklar.sabian(292, 2) = "Świadomość, że możliwy jest wzrost przez porażkę; równie dobrze, a być może nawet lepiej, niż przez sukces."
        Deklar.sabian(293, 1) = "Żołnierz otrzymujący dwie nagrody za odwagę w walce."
        Deklar.sabian(293, 2) = "Nagroda nadana przez społeczeństwo za wypełnianie indywidualnych obowiązków."
        Deklar.sabian(294, 1) = "Kobieta wstępująca do zakonu."
        Deklar.sabian(294, 2) = "Całkowite oddanie się transcendentalnemu celowi."
        Deklar.sabian(295, 1) = "Sklep pełen drogocennych orientalnych dywaników."
        Deklar.sabian(295, 2) = "Wykorzystanie kulturowych i artystycznych procesów jako środka do podwyższenia osobistego komfortu" & _
            Chr(13) & Chr(10) & "i uznania."
        Deklar.sabian(296, 1) = "Duch natury tańczący w mieniącej się  mgle wodospadu."
        Deklar.sabian(296, 2) = "Zdolność do odczuwania ukrytego i twórczego ducha naturalnych zjawisk."
        Deklar.sabian(297, 1) = "Pielgrzymi wspinający się po stromych schodach prowadzących do górskiej świątyni."
        Deklar.sabian(297, 2) = "Wchodzenie zindywidualizowanej świadomości do najwyższej realizacji osiągniętej przez duchowych" & Chr(13) & _
            Chr(10) & "przywódców ich kultury."
        Deklar.sabian(298, 1) = "Olbrzymia ptaszarnia."
        Deklar.sabian(298, 2) = "Radość z duchowych wartości odczuwana przez duszę zdolną do zapoznania się z ich znaczeniem."
        Deklar.sabian(299, 1) = "Kobieta wróżąca z herbacianych fusów."
        Deklar.sabian(299, 2) = "Zdolność widzenia mającego ukryte znaczenie znaku w każdym przyciągającym uwagę zdarzeniu."
        Deklar.sabian(300, 1) = "Tajne spotkanie ludzi odpowiedzialnych za podejmowanie decyzji w światowych sprawach."
        Deklar.sabian(300, 2) = "Potęga przyjęcia odpowiedzialności za decydujące wybory podjęte po dojrzałych dyskusjach z tymi," & Chr(13) & _
            Chr(10) & "z którymi dzieli się tę potęgę."
        ' Row 301 opens block 11: (301 - 1) \ 30 + 1 = 11 and (301 - 1) Mod 30 + 1 = 1. Both of
        ' its cells are one-line texts.
        Deklar.sabian(301, 1) = "Stary, zbudowany z niewypalonej cegły budynek misyjny w Kalifornii."
        Deklar.sabian(301, 2) = "Wrodzona moc wszystkich wielkich dzieł ludzkich trwa daleko dłużej niż życie ich twórców."
        Deklar.sabian(302, 1) = "Niespodziewana burza z piorunami."
        Deklar.sabian(302, 2) = "Potrzeba rozwoju wewnętrznego bezpieczeństwa, które umożliwi nam sprostanie niespodziewanym kryzysom."
        Deklar.sabian(303, 1) = "Dezerter z marynarki wojennej."
        Deklar.sabian(303, 2) = "Indywidualna samorealizacja się poprzez przełomowe odrzucenie zbiorowego statusu, który stał się nie do" & _
            Chr(13) & Chr(10) & "zniesienia."
        Deklar.sabian(304, 1) = "Hinduski jogin demonstruje swe uzdrawiające moce."
        Deklar.sabian(304, 2) = "Zdyscyplinowane użycie duchowych energii w celu przywrócenia naturalnej harmonii zakłóconej przez" & Chr(13) & _
            Chr(10) & "podejmowane przez człowieka nieharmonijne próby przemian natury za pomocą umysłu."
        Deklar.sabian(305, 1) = "Rada starszych zatwierdza wysiłki młodego przywódcy."
        Deklar.sabian(305, 2) = "Głęboka podstawa przeszłych osiągnięć, które podtrzymują każdą decyzję podjętą przez jednostkę w obliczu" & _
            Chr(13) & Chr(10) & "kryzysu oraz udzielania jej swej pomocy."
        Deklar.sabian(306, 1) = "Zamaskowana postać pokazuje rytualne akty podczas misterium."
        Deklar.sabian(306, 2) = "Wchodzenie jednostki w dawno ustanowione wzorce działania dążące do wyzwolenia zbiorowej mocy."
        Deklar.sabian(307, 1) = "Dziecko zrodzone z jajka."
        Deklar.sabian(307, 2) = "Wyłonienie się nowych mutacji zgodnie z wielkimi rytmami kosmosu."
        Deklar.sabian(308, 1) = "Stojące na wystawie pięknie odziane w togi woskowe figury."
        Deklar.sabian(308, 2) = "Inspiracja mogąca wypływać z pojawienia się wzorów, które przedstawiają nam archetypy nowej kultury."
        Deklar.sabian(309, 1) = "Flaga zmieniająca się w orła."
        Deklar.sabian(309, 2) = "Dynamiczne wcielanie nowych społecznych wartości w jednostki stanowiące przykład duchowego potencjału" & _
            Chr(13) & Chr(10) & "i największego znaczenia tych wartości."
        ' Row 310's image breaks after "popularnego". Its second displayed line is longer than the
        ' first, so a fixed-width layout sized to the first line would wrap the second.
        Deklar.sabian(310, 1) = "Człowiek, który na pewien czas stał się ucieleśnieniem popularnego" & Chr(13) & Chr(10) & _
            "ideału, zaczyna zdawać sobie sprawę, że osobiście nie jest tym ideałem."
        Deklar.sabian(310, 2) = "Potrzeba traktowania ludzi raczej jako osoby, niż jako ekrany, na które się projektuje własne marzenia" & _
            Chr(13) & Chr(10) & "i ideały."
        Deklar.sabian(311, 1) = "W chwili ciszy człowiek otrzymuje nową inspirację, która może zmienić" & Chr(13) & Chr(10) & _
            "jego życie."
        Deklar.sabian(311, 2) = "Potrzeba polegania na wewnętrznej inspiracji i przewodnictwie na starcie nowych wydarzeń."
        Deklar.sabian(312, 1) = "Różnego typu ludzie stoją coraz to wyżej na obszernych schodach."
        Deklar.sabian(312, 2) = "Konieczność rozpoznania  różnych typów i poziomów rozwoju, na których ludzie żyją i pracują wspólnie."
        ' Row 313's image is a single word with its period, and its meaning is a one-line text.
        Deklar.sabian(313, 1) = "Barometr."
        Deklar.sabian(313, 2) = "Zdolność odkrycia podstawowych faktów natury, pozwalająca nam na planowanie przed podjęciem działania."
        Deklar.sabian(314, 1) = "Pociąg wjeżdżający do tunelu."
        Deklar.sabian(314, 2) = "Zdolność do uproszczenia procesu naturalnej ewolucji dzięki ćwiczeniom woli, mentalnych umiejętności" & _
            Chr(13) & Chr(10) & "i fizycznej samodyscyplinie."
        Deklar.sabian(315, 1) = "Dwie papużki nierozłączki siedzące na płocie i śpiewające radośnie."
        Deklar.sabian(315, 2) = "Błogosławieństwo udzielone ludzkim osiągnięciom przez duchowo spełnioną świadomość duszy."
        Deklar.sabian(316, 1) = "Potężny biznesmen siedzący za swym biurkiem."
        Deklar.sabian(316, 2) = "Zdolność zorganizowania wielu aspektów przedsięwzięcia, w którym bierze udział duża grupa ludzi."
        Deklar.sabian(317, 1) = "Pies podwórzowy stoi na warcie, chroniąc swego pana i jego posesję."
        Deklar.sabian(317, 2) = "Rozwój zdolności chronienia się i zabezpieczania swych indywidualnych praw przed złożonymi społecznymi" & _
            Chr(13) & Chr(10) & "naciskami."
        Deklar.sabian(318, 1) = "Ukryte motywy człowieka zostają publicznie zdemaskowane."
        Deklar.sabian(318, 2) = "Trudność dla współczesnego człowieka trzymania w tajemnicy swej prywatnej przeszłości lub głębokich" & _
            Chr(13) & Chr(10) & "motywów postępowania."
        Deklar.sabian(319, 1) = "Pożar lasu gaszony jest przy użyciu wody, środków chemicznych i zwykłej" & Chr(13) & Chr(10) & _
            "energii mięśni."
        Deklar.sabian(319, 2) = "Umiejętność i odwaga konieczne do ujarzmienia destruktywnego potencjału nieostrożności lub karmicznej" & _
            Chr(13) & Chr(10) & "kary."
        ' Row 320's image holds two spaces between "niesie" and "wiadomość". Both are stored, so
        ' the string is one character longer than its single-spaced form and does not compare
        ' equal to it.
        Deklar.sabian(320, 1) = "Wielki biały gołąb niesie  wiadomość."
        Deklar.sabian(320, 2) = "Odpowiedź duchowych wysłanników na sumienne, długotrwałe i zwycięskie wysiłki jednostki."
        Deklar.sabian(321, 1) = "Rozczarowana i pozbawiona złudzeń kobieta odważnie stawia czoła pozornie" & Chr(13) & Chr(10) & _
            "pustemu życiu."
        Deklar.sabian(321, 2) = "Umiejętność podejścia do emocjonalnie rozstrajających doświadczeń w ludzkich związkach z siłą charakteru" & _
            Chr(13) & Chr(10) & "i osobistą integralnością."
        Deklar.sabian(322, 1) = "Dywan rozłożony na podłodze dziecięcego pokoju pozwala, aby dzieci mogły" & Chr(13) & Chr(10) & _
            "się bawić w wygodzie i cieple."
        Deklar.sabian(322, 2) = "Ciepło zrozumienia, które dociera do tych, którzy wcześnie stają się otwarci na nowe możliwości."
        Deklar.sabian(323, 1) = "Duży niedźwiedź siedzi i macha wszystkimi łapami."
        Deklar.sabian(323, 2) = "Samodyscyplina, która jest rezultatem inteligentnego rozwoju indywidualnych zdolności podczas właściwie" & _
            Chr(13) & Chr(10) & "prowadzonego treningu."
        Deklar.sabian(324, 1) = "Człowiek, który przezwyciężył swe namiętności, naucza głębokiej mądrości" & Chr(13) & Chr(10) & _
            "w oparciu o swe doświadczenia."
        ' Row 324's meaning ends its first displayed line with "tych," and then the CRLF. The
        ' second line begins with "którzy".
        Deklar.sabian(324, 2) = "Konstruktywny użytek, do którego przeszłe niełatwe doświadczenia mogą być włączone jako przykłady dla tych," & _
            Chr(13) & Chr(10) & "którzy wciąż jeszcze usiłują przezwyciężyć swe namiętności."
        Deklar.sabian(325, 1) = "Motyl z piękniej uformowanym prawym skrzydełkiem."
        Deklar.sabian(325, 2) = "Zdolność rozwinięcia racjonalnego i w pełni świadomego umysłu w stopniu wyprzedzającym normalną ewolucję."
        Deklar.sabian(326, 1) = "W warsztacie samochodowym mechanik testuje akumulator przy pomocy hydrometru."
        Deklar.sabian(326, 2) = "Umiejętność zastosowania wiedzy o naturalnych prawach przy rozwiązywaniu problemów dnia codziennego," & _
            Chr(13) & Chr(10) & "wynikających z życia w naszym technicznym społeczeństwie."
        Deklar.sabian(327, 1) = "Stara ceramiczna waza napełniona świeżymi fiołkami."
        Deklar.sabian(327, 2) = "Znaczenie tradycyjnych umiejętności i głęboko zakorzenionych w ludzkich instynktownych odczuciach" & _
            Chr(13) & Chr(10) & "artystycznych wartości, jako układów odniesienia dla najbardziej autentycznych ludzkich emocji."
        Deklar.sabian(328, 1) = "Drzewo ścięte i popiłowane w celu zapewnienia drewna w czasie zimy."
        Deklar.sabian(328, 2) = "Wiedza i umiejętności wykorzystane w swoim naturalnym otoczeniu dla zaspokojenia podstawowych potrzeb" & _
            Chr(13) & Chr(10) & "życiowych."
        Deklar.sabian(329, 1) = "Motyl wynurzający się z poczwarki."
        Deklar.sabian(329, 2) = "Zdolność do całkowitej transformacji charakteru swej świadomości poprzez radykalną zmianę strukturalnych" & _
            Chr(13) & Chr(10) & "wzorców codziennego życia oraz typów związków, w które się wchodzi."
        ' This image holds two CRLF pairs, so it shows as three lines. The second line ends with a
        ' space just before its break, and that space is kept in the string.
        Deklar.sabian(330, 1) = "Głęboko zakorzenione w przeszłości starożytnej kultury duchowe bractwo, w którym wiele" & Chr(13) & Chr(10) & _
            "jednostkowych umysłów stopiło się w promieniujące światło jednolitej świadomości, " & Chr(13) & Chr(10) & _
            "zostaje objawione temu, kto szczęśliwie przeszedł własną metamorfozę."
        Deklar.sabian(330, 2) = "Zdolność osoby o otwartym umyśle i głębokich odczuciach do transcendencji samego siebie do wejścia" & Chr(13) & _
            Chr(10) & "z wyższymi formami egzystencji."
        ' Row 331 opens block 12, the last one: (331 - 1) \ 30 + 1 = 12 and (331 - 1) Mod 30 + 1 =
        ' 1. The 30 rows from here to 360 complete the table.
        Deklar.sabian(331, 1) = "Na zatłoczonym targu farmerzy i pośrednicy wystawiają wiele różnorodnych" & Chr(13) & Chr(10) & _
            "produktów."
        Deklar.sabian(331, 2) = "Proces mieszania się i wymiany, co na każdym poziomie świadczy o zdrowiu społeczności."
        Deklar.sabian(332, 1) = "Wiewiórka ukrywająca się przed myśliwymi."
        Deklar.sabian(332, 2) = "Potrzeba jednostki zapewnienia sobie środków utrzymania na przyszłość oraz ochrony przed agresywnymi" & _
            Chr(13) & Chr(10) & "elementami społeczeństwa."
        Deklar.sabian(333, 1) = "Skamieniały pień drzewa leży złamany na pustynnej ziemi."
        Deklar.sabian(333, 2) = "Zawsze obecna we w pełni dojrzałych kulturach moc przechowywania pamiątek po swych osiągnięciach."
        Deklar.sabian(334, 1) = "Korek samochodowy na wąskim przesmyku łączącym dwa nadmorskie kurorty."
        Deklar.sabian(334, 2) = "Ruchliwość i intensywność wymiany umożliwiającej i charakteryzującej złożone społeczne procesy."
        Deklar.sabian(335, 1) = "Przykościelny jarmark."
        Deklar.sabian(335, 2) = "Wartość duchowego lub transcendentalnego sankcjonowania nawet najbardziej pospolitej wzajemnej wymiany" & _
            Chr(13) & Chr(10) & "pomiędzy społecznymi osobami i indywidualnymi umysłami."
        Deklar.sabian(336, 1) = "Parada wojskowych oficerów w pełnej gali."
        Deklar.sabian(336, 2) = "Poświęcenie się ludzi służbie dla swej społeczności i pewności, że zostanie to emocjonalnie uznane przez" & _
            Chr(13) & Chr(10) & "ogół."
        Deklar.sabian(337, 1) = "Oświetlony przez snop światła wielki krzyż stoi na skałach otoczonych" & Chr(13) & Chr(10) & _
            "morską mgłą."
        Deklar.sabian(337, 2) = "Duchowe błogosławieństwo, wzmacniające jednostki, które niezależnie od okoliczności bezkompromisowo" & _
            Chr(13) & Chr(10) & "bronią swej własnej prawdy."
        Deklar.sabian(338, 1) = "Dziewczynka, która dmie w trąbkę."
        Deklar.sabian(338, 2) = "Wezwanie do udziału w służeniu rasie, gdy zbliża się ewolucyjny kryzys."
        Deklar.sabian(339, 1) = "Dżokej popędza swego konia, chcąc wyprzedzić swoich rywali."
        Deklar.sabian(339, 2) = "Intensywna mobilizacja energii i zręczności w pogoni za sukcesem w każdym społecznym działaniu dotkniętym" & _
            Chr(13) & Chr(10) & "duchem współzawodnictwa."
        ' Row 340's meaning ends its first displayed line with a comma after "ograniczenia". The
        ' CR ends that source line and the LF starts the next, so the stored text holds one CRLF
        ' right after the comma.
        Deklar.sabian(340, 1) = "Lotnik przelatuje przez przesłaniające ziemię chmury."
        Deklar.sabian(340, 2) = "Zdolność człowieka do rozwijania mocy i umiejętności, które przekraczając naturalne ograniczenia," & Chr(13) & _
            Chr(10) & "pozwalają mu działać w mentalno - duchowych królestwach."
        Deklar.sabian(341, 1) = "Ludzie wędrujący wąską ścieżką poszukują oświecenia."
        Deklar.sabian(341, 2) = "Obecna w każdej jednostce zdolność do szukania za wszelką cenę wejścia do transcendentnego królestwa" & _
            Chr(13) & Chr(10) & "rzeczywistości."
        Deklar.sabian(342, 1) = "W sanktuarium okultystycznego bractwa nowo wtajemniczeni są podczas" & Chr(13) & Chr(10) & _
            "inicjacji poddawani egzaminowi, zaś ich charaktery są testowane."
        ' This meaning holds two CRLF pairs. The third line starts with a dash and a space, and
        ' that is how it appears at the start of the displayed line.
        Deklar.sabian(342, 2) = "Ciągle powtarzające się wyzwanie przedstawiane jednostce przez grupę, w której chce zostać zaakceptowane" & _
            Chr(13) & Chr(10) & _
            "- wyzwanie do doświadczenia samego siebie i swojej zdolności do wypełniania właściwie" & Chr(13) & Chr(10) & _
            "swoich obowiązków."
        Deklar.sabian(343, 1) = "Wystawiony w muzeum stary, używany w wielu bitwach miecz."
        Deklar.sabian(343, 2) = "Dzięki efektywnemu wykorzystaniu swojej woli, poświęcający się człowiek może stać się symbolem odwagi" & _
            Chr(13) & Chr(10) & "dla wszystkich idących jego śladem."
        Deklar.sabian(344, 1) = "Dama ubrana w wielką etolę z lisów."
        Deklar.sabian(344, 2) = "Wykorzystanie inteligencji i mentalnej wrażliwości w celu ochrony przed burzami i ciężkimi próbami."
        Deklar.sabian(345, 1) = "Oficer wydaje instrukcje swym ludziom przed symulowanym atakiem pod osłoną" & Chr(13) & Chr(10) & _
            "żywych tarcz."
        ' Row 345's meaning ends its first displayed line with "rytuałem," and then the CRLF on
        ' the continuation line. The second line starts with "w".
        Deklar.sabian(345, 2) = "Potrzeba dokładnej próby przed każdym złożonym i niebezpiecznym samym w sobie społecznym rytuałem," & _
            Chr(13) & Chr(10) & "w którym użyta lub wywołana jest moc."
        Deklar.sabian(346, 1) = "W ciszy swej pracowni twórcza jednostka doświadcza przypływu inspiracji."
        Deklar.sabian(346, 2) = "Zaufanie do wewnętrznego źródła inspiracji lub przewodnictwa."
        Deklar.sabian(347, 1) = "Wielkanocna parada."
        ' The text ends with a space after the period, and that space is stored as part of the
        ' string.
        Deklar.sabian(347, 2) = "Obecna we wszystkich wielkich społeczno - kulturowych obrazach zdolność do połączenia wszystkich" & _
            Chr(13) & Chr(10) & "członków społeczności w okazywaniu wspaniałomyślności. "
        Deklar.sabian(348, 1) = "W gigantycznym namiocie mieszkańcy wsi są świadkami spektakularnego" & Chr(13) & Chr(10) & _
            "przedstawienia."
        ' Row 348's meaning contains a slash in "i/lub". Like other punctuation inside a Visual
        ' Basic literal, it needs no escaping and is stored as typed.
        Deklar.sabian(348, 2) = "Zbiorowy urok dobrze wykonanego i ekscytującego pokazu zręczności i/lub wymowy."
        Deklar.sabian(349, 1) = "Mistrz instruujący swoich uczniów."
        ' The literal starts on the continuation line and keeps one CRLF later in the text.
        Deklar.sabian(349, 2) = _
            "Przekazywanie mocy i wiedzy, która podtrzymuje pierwotny duchowy i twórczy impuls cyklu w aktywnym, nie" & _
            Chr(13) & Chr(10) & "wypaczonym stanie."
        Deklar.sabian(350, 1) = "Stół zastawiony do wieczornego posiłku."
        ' Row 350's meaning holds a parenthesised word on its second displayed line, after a CRLF
        ' that opens the continuation line.
        Deklar.sabian(350, 2) = "Ukazanie, że przy końcu wyznaczonego czasu potrzeby jednostki zostaną zaspokojone wśród tych, z którymi" & _
            Chr(13) & Chr(10) & "jest ona połączona duchową (lub biologiczną) siecią energii."
        Deklar.sabian(351, 1) = "Pod bacznym i życzliwym okiem chińskiej służącej, dziewczynka pieści" & Chr(13) & Chr(10) & _
            "małą białą owieczkę."
        Deklar.sabian(351, 2) = "Wzrost w świadomości dzięki jak najwcześniejszemu namacalnemu zdaniu sobie sprawy z cudowności prostego" & _
            Chr(13) & Chr(10) & "życia."
        Deklar.sabian(352, 1) = "Prorok dźwigający tablice nowych praw schodzi ze stoków góry Synaj."
        Deklar.sabian(352, 2) = "Potrzeba zniesienia na dół, na poziom codziennej egzystencji jasnej świadomości, która zamanifestowała się" & _
            Chr(13) & Chr(10) & "w czasie wielkich szczytowych doświadczeń."
        Deklar.sabian(353, 1) = "Seans z materializującym rzeczy medium."
        Deklar.sabian(353, 2) = "Zdolność oddania swojej życiowej energii w celu ożywienia świadomych ideałów lub podświadomych" & _
            Chr(13) & Chr(10) & "pragnień."
        ' Row 354's image breaks after "żyją", and its second displayed line starts with "z".
        Deklar.sabian(354, 1) = "Na małej wyspie otoczonej przez rozległe obszary morza, ludzie żyją" & Chr(13) & Chr(10) & _
            "z sobą w bliskich stosunkach."
        Deklar.sabian(354, 2) = "Potrzeba świadomego zaakceptowania osobistych ograniczeń w celu skoncentrowania swych energii" & Chr(13) & _
            Chr(10) & "i prowadzenie scentralizowanego oraz spełnionego życia."
        ' The image holds two CRLF pairs and shows as three lines. The assignment opens with a
        ' continuation, so the whole text starts on the next source line.
        Deklar.sabian(355, 1) = _
            "Organizacji religijnej udaje się przezwyciężać negatywny wpływ" & Chr(13) & Chr(10) & _
            "zdeprawowanych praktyk i materialistycznych ideałów wypaczonych praktyk" & Chr(13) & Chr(10) & _
            "i zmaterializowanych idei."
        ' Row 355's meaning is a one-line text containing a word in parentheses, while its image
        ' above holds two CRLF pairs.
        Deklar.sabian(355, 2) = "Zdolność duszy do ingerowania w życie osobiste i powodowania koniecznego oczyszczenia (katharsis)."
        ' This image holds two CRLF pairs and shows as three lines.
        Deklar.sabian(356, 1) = "Obserwując cienki sierp księżyca w fazie przybywania, pojawiający się podczas" & Chr(13) & Chr(10) & _
            "zachodu słońca, różni ludzie uświadamiają sobie, że nadszedł czas" & Chr(13) & Chr(10) & _
            "rozpoczęcia realizacji ich różnych projektów."
        ' Row 356's meaning is a one-line text, while its image above holds two CRLF pairs. This
        ' is the same mix as in row 355.
        Deklar.sabian(356, 2) = "Wyraźne zrozumienie wartości zindywidualizowanych odpowiedzi na każde życiowe wyzwanie."
        Deklar.sabian(357, 1) = "Księżyc w pełni, około jesiennego zrównania dnia z nocą oświetla czyste" & Chr(13) & Chr(10) & _
            "jesienne niebo."
        Deklar.sabian(357, 2) = "Światło spełnienia, które błogosławi dobrze wykonaną pracę."
        Deklar.sabian(358, 1) = "Oświetlony pełnią księżyca urodzajny ogród ukazuje różnorodność w pełni" & Chr(13) & Chr(10) & _
            "dojrzałych warzyw."
        Deklar.sabian(358, 2) = "Pełna satysfakcja z zaspokojenia podstawowych potrzeb jednostki."
        ' Row 359 is degree 29 of block 12: (359 - 1) \ 30 + 1 = 12 and (359 - 1) Mod 30 + 1 = 29.
        ' Only row 360 follows it.
        Deklar.sabian(359, 1) = "Przechodzące przez pryzmat światło rozszczepia się na wiele kolorów."
        Deklar.sabian(359, 2) = "Analityczna moc umysłu, konieczna do sformułowania życiowych procesów w ich wielu aspektach."
        ' The last row's image holds two CRLF pairs and shows as three lines.
        Deklar.sabian(360, 1) = "Majestatyczna formacja skalna, kształtem przypominająca twarz, jest" & Chr(13) & Chr(10) & _
            "idealizowana przez chłopca, który uważa ją za ideał wielkości i w miarę" & Chr(13) & Chr(10) & _
            "jak rośnie, zaczyna wyglądać jak ona."
        ' The last cell written. The literal starts on the continuation line and holds no line
        ' break. After this line every row from 1 to 360 has both columns set.
        Deklar.sabian(360, 2) = _
            "Moc jasno zwizualizowanych ideałów kształtowania życia tych, którzy ją sobie zwizualizowali."
    End Sub
End Module
