Partial Public Class FormConvert
    Inherits System.Windows.Forms.Form

#Region " -- Deklarationen der Voull - Variablen -- "
    'Variablen:
    '----------
    'erste Ziffer darf nicht 0 sein (z.B. 1), zweite Ziffer ist fortlaufende Zahl
    'Stufe:   erste Ziffer: 1=A1, 2=A2, 3=B1, 4=B2, 5=C1, 6=C2
    '        zweite Ziffer ist fortlaufende Zahl
    'Thema:    Code1: 1.Buchstabe, Code2: 1.und 2.Buchstabe außer bei Zehner(G) immer 1.Buchstabe
    'und erste Ziffer zweie Buchstabens 
    'Code1 Code2   TOMCAT Bezeichnung
    '  A     AU     10       Auto-Verkehrsmittel
    '  A     AD     11       Automechanik
    '  E     EU     20       Universität
    '  E     EB     21       Forschung-Wissenschaft
    '  F     FS     30       Schule
    '  G1    GM     40       Medien
    '  H     HP     50       Politik
    '  H     HR     51       Recht
    '  K     KM     60        0 Mathe
    '  K     KI     61       1 Informatik
    '  K     KP     62       2 Physik
    '  K     KC     63       3 Chemie
    '  K     KB     64       4 Biologie
    '  K     KE     65       5 Erde
    '  K     KT     66       6 Technik
    '  K     KA     67       7 Astronomie
    '  S     SM     70       Sitten-Mode
    '  S     SF     71       Sport-Freizeit
    '  S     SS     72       Sozialwesen
    '  S     SP     73       Psychologie
    '  S     SE     74       Ethik-Philosophie
    '  S     SR     75       Religion
    '  U     UW     80       Wirtschaft
    '  U     UI     81       Industrie-Produktion
    '  V     VH     90       Handel
    '  V     VM     91       Marketing
    '  V     VB     92       Buchhaltung
    '  V     VT     93       Tourismus-Transport     'bzw. T T
    '  W     WU     A0       Umweltschutz
    '  W     WL     A1       Landwirtschaft
    '  W     WA     A2       Ausstattung-Behausung
    '  W     WD     A3       Dienstleitungen 
    '  Y     YU     B0       Uhrzeit
    '  Y     YK     B1       Kalender-Termin
    '  Y     YF     B2       Familie-Feste
    '  Y     YO     B3       Menschen-Organisationen
    '  Z     ZP     C0       Zahl
    '  Z     ZW     C1       weitere Formen: Bruch, Algebra, Vektor, Matrix, ...  #1,  #2
    '  Z     ZG     C2       Geometrie und Formen, EN, D, A, CH
    '  Z     ZF     C3       Maß, Temp, Gew, Vol, Space, Time, Länder, Sprachen   #3, #4
    '  X     XD     D0       Definite Form
    '  X     XI     D1       Indefinite Form
    '  X     XQ     D2       Quantity
    '  X     XA     D3       All Quantity
    '  X     XR     D4       Pronomen, Reflexiv
    '  X     XE     D5       Pronomen, Relativ
    '  X     XP     D6       Pronomen, Personal   
    '  X     XT     D7       Pronomen, Tonlos         
    '  X     XN     D8       negative Pronomen       negativ    
    '  X     XF     D9       frag Prononnen          Frage  
    '  X     XU     DA       Pronomen, Demonstrativ
    '  X     XS     DB       Pronomen, Possessiv
    '  X     XB     DC       Pronomen, Besitzanzeigend
    'Anteile (Spalten): 
    'Wortart (Pro, Nom, Ver, Adj, Adv, Pre, Par, ...),
    'Formen (Sing, Pl, Komparativ, Superlativ),
    'Grammatik (regulär, unregulär),
    'Fälle (Nominativ, Akkusativ, Dativ, Genetiv),
    'Weitere Zeilen ermöglichen Zusatzinfo einzutragen z.B.:
    'Mißt, misst, Bild #1x3, Term #2x-4=5, Einheit #3kg, Abstand #4Kiel-Bonn 
    '

#End Region


#Region " 8. Vocabularies checken "
    ''' <summary>
    ''' Parses one list line against marker(1) to marker(9) and returns eight fields: 0 word type,
    ''' "Setting" or "none", 1 word, 2 "sich " for (r), 3 and 4 the bracketed texts, 5 level, 6
    ''' theme, 7 group. For "Setting" and "none" only field 0 is filled. Example: "Nom Haus (A1)
    ''' {07} &lt;ABCD&gt; [house]" gives Nom, Haus, "", house, "", A1, 07, ABCD.
    ''' </summary>
    Private Function checkword(ByVal cline As String, ByVal marker() As String) As String()

        Dim p1, p2, p3, p4, p5, p6, p7, p8, p9, p10 As Integer
        Dim nn As Integer
        Dim jj As Integer
        Dim wordinfo(7) As String
        jj = 1             'Die Wortart beginnt in der Zeile nicht mit Pro, Nom..(weil z.B. Pro...

        wordinfo(0) = "empty"
        'Suche der Wortart 
        Do
            'wenn Zeile mit "Pro ", "Nom ".... beginnt, dann dessen Inhalt ermitteln und wordinfo(0) eintragen
            If cline.StartsWith(marker(jj) & " ") Then
                wordinfo(0) = marker(jj)     'z.B. Pro
                ' The word always starts at position 4, so every marker must be exactly three
                ' characters followed by a space.
                p1 = 4                      'Positionen 0..3 stimmen mit wordinfo(0) überein
                ' p7 starts at the last character and is pulled back to just before the first "(",
                ' "[", "{" or "<", so "(r)" and "(A1)" also end the word.
                p7 = cline.Length - 1
                p2 = cline.IndexOf("(")        'Positions des Substrings ermitteln
                p3 = cline.IndexOf("[")        'Mit (r) oder (R) geht es weiter
                p4 = cline.LastIndexOf("[")    'Erst ab hier geht's mit Klammer auf weiter
                p5 = cline.IndexOf("{")        'Themaposition abspeichern
                p6 = cline.IndexOf("<")        'Gruppenzugehörigkeit abspeichern
                p8 = cline.IndexOf(")")        'Stufenende  abspeichern
                p9 = cline.IndexOf("]", p3 + 1)   'Englischende  abspeichern
                p10 = cline.LastIndexOf("]")   'Ende der Wortsynonyme  abspeichern
                ' A "[" or "<" left open runs to the end of the line.
                If p9 = -1 Then p9 = cline.Length
                If p10 < p4 Then p10 = cline.Length
                nn = cline.IndexOf("}")        'Wortende (evtl. vor Klammer)
                Dim n3, n6 As Integer
                Dim c6 As String
                n6 = cline.IndexOf(">", p6 + 1)         '(nn und n6 kontrolliert auf Länge)
                If n6 = -1 Then n6 = cline.Length
                'Textlänge anpassen 
                If p2 > 0 Then
                    ' A position of -1 means the bracket is absent; 0 cannot occur because the
                    ' line starts with the marker.
                    If p2 - 1 < p7 Then p7 = p2 - 1         'kürzen, wenn Klammmer früher
                End If
                If p3 > 0 Then
                    If p3 - 1 < p7 Then p7 = p3 - 1                       ' kürzen, wenn Klammer früher
                End If
                If p5 > 0 Then
                    If p5 - 1 < p7 Then p7 = p5 - 1         'kürzen, wenn Klammmer früher
                End If
                If p6 > 0 Then
                    If p6 - 1 < p7 Then p7 = p6 - 1                       ' kürzen, wenn Klammer früher
                End If
                'unter wordinfo(1) Wort ohne Klammerzusätze eintragen
                wordinfo(1) = cline.Substring(p1, p7 - p1 + 1).Trim
                'unter wordinfo(2) "sich" eintragen, wenn (r) vorhanden
                If cline.Contains("(r)") Then
                    ' Contains is case-sensitive, so only lowercase "(r)" adds "sich ".
                    wordinfo(2) = "sich "
                Else
                    wordinfo(2) = ""
                End If
                'Stufe 
                If setactive = True Then
                    ' Level and theme from the last setting line apply to every following word
                    ' until an "Off" line; without an active setting the defaults are "--" and
                    ' "00".
                    wordinfo(5) = setLevel
                    wordinfo(6) = setTheme
                    'wordinfo(7) ist immer Gruppe
                Else
                    wordinfo(5) = "--"
                    wordinfo(6) = "00"
                End If
                ' Explicit level tags override the setting; if a line holds several, the last test
                ' wins, so C2 beats A1.
                If cline.Contains("(A1)") Then wordinfo(5) = "A1"
                If cline.Contains("(A2)") Then wordinfo(5) = "A2"
                If cline.Contains("(B1)") Then wordinfo(5) = "B1"
                If cline.Contains("(B2)") Then wordinfo(5) = "B2"
                If cline.Contains("(C1)") Then wordinfo(5) = "C1"
                If cline.Contains("(C2)") Then wordinfo(5) = "C2"
                'Thema
                If p5 > 0 Then
                    ' Only a "{" and "}" exactly three apart are accepted, two characters inside:
                    ' "{07}" gives "07". The first "{" and the first "}" are used.
                    If nn - p5 = 3 Then                       'Abstand =3 muß stimmen, dann 2 Ziffern
                        wordinfo(6) = cline.Substring(p5 + 1, (nn - 1) - (p5 + 1) + 1).Trim   ' 2-stellige Zahl zwischen { und } holen
                    Else
                        wordinfo(6) = "00"
                    End If
                    If nn - p5 = 1 Then MsgBox("Thema-ID von " & wordinfo(1) & " ist leer!", MsgBoxStyle.Exclamation, "Thematic ID is empty")
                    If (nn - p5 = 2) Or (nn - p5 > 3) Then MsgBox("Thema-ID von " & wordinfo(1) & " hat falsche Länge!", MsgBoxStyle.Exclamation, "Thematic ID has wrong length")
                    ' An empty or wrong-length ID has already been set to "00", so it also fails
                    ' this check and shows a second message; Val turns a non-digit code into 0 as
                    ' well.
                    If CInt(Val(wordinfo(6))) < 1 Then MsgBox("Thema-ID von " & wordinfo(1) & " hat falschen Code!", MsgBoxStyle.Exclamation, "Thematic ID has wrong code")
                    ' Only 01 to 26 pass, matching the 26 theme counters in tcnt.
                    If CInt(Val(wordinfo(6))) > 26 Then MsgBox("Thema-ID von " & wordinfo(1) & " hat falschen Code!", MsgBoxStyle.Exclamation, "Thematic ID has wrong code")
                End If
                'Gruppe                                                             Index unter groupline()
                If p6 > 0 Then                     'Gruppen-Info vorhanden <ABCD..>   01000012345
                    ' c6 is trimmed, but n3 counts the untrimmed characters between the first "<"
                    ' and the ">" after it, so spaces count toward the length.
                    c6 = cline.Substring(p6 + 1, (n6 - 1) - (p6 + 1) + 1).Trim     '       GGGG
                    n3 = n6 - p6 - 1                                               'ApBpCpDp
                    ' Accepted lengths are 4, 9, 14, and so on (four-character IDs with one
                    ' separator), 5 when the ID starts with "E", and 11, 17, and so on. Example:
                    ' "<ABCD EFGH>" has length 9 and passes; "<ABC>" fails.
                    If (n3 = 4) Or ((n3 - 4) Mod 5 = 0 And n3 > 4) Or (c6.StartsWith("E") And n3 = 5) Or ((n3 - 5) Mod 6 = 0 And n3 > 5) Then          'Länge nach Gruppe überprüfen(immer gl.: E)
                        wordinfo(7) = cline.Substring(p6 + 1, (n6 - 1) - (p6 + 1) + 1).Trim '4-stellige Zahl zwischen < und > holen
                    Else
                        ' "-" means no group; buildgroups skips such words.
                        wordinfo(7) = "-"
                        MsgBox("Gruppen-ID von " & wordinfo(1) & " hat falsche Länge!", MsgBoxStyle.Exclamation, "Group ID to has wrong length")
                    End If
                Else
                    wordinfo(7) = "-"
                End If
                'synonyme
                If p3 > 0 Or p4 > 0 Then                      ' Synonyme vorhanden ?
                    ' p3 is the first "[" and p4 the last; equal means one bracket pair, which
                    ' fills only wordinfo(3). With more pairs, wordinfo(3) takes the first pair
                    ' and wordinfo(4) the last; pairs in between are dropped.
                    If p3 = p4 Then                         ' wenn der erste Klammerauf gleich dem letzten ist, ist es das einzige Wort
                        wordinfo(3) = cline.Substring(p3 + 1, (p9 - 1) - (p3 + 1) + 1).Trim         'Synonym unter wordinfo(3) wenn vorhanden
                        wordinfo(4) = ""                                        ' kein Synonym
                    Else                                                         'ansonsten sind innerhalb der eckigen Klammern zwei Worte, die getrennt werden
                        wordinfo(3) = cline.Substring(p3 + 1, (p9 - 1) - (p3 + 1) + 1).Trim         'wordinfo(3) als Anteil1 der Wortart 
                        wordinfo(4) = cline.Substring(p4 + 1, (p10 - 1) - (p4 + 1) + 1).Trim        'wordinfo(4) als Anteil2 der Wortart
                    End If
                Else
                    wordinfo(3) = ""
                    wordinfo(4) = ""
                End If
                ' A word match ends the search, so a word line never reaches the setting test.
                Exit Do                                                'nach Auffindung: heraus aus der schleife
            ElseIf cline.StartsWith(setting & " ") Then                         'Stufe oder Thema muss geändert werden, ggfs. Text von Stufe oder Thema einlesen
                ' The setting test does not depend on jj, so a setting line is handled on the
                ' first pass unless it also starts with marker(1).
                If cline.Contains("Nv") Then                                  'neues Stufe in setLev eintragen
                    ' The level is everything after the last ":" taken verbatim, spaces included;
                    ' registerword counts it only if it equals "A1" to "C2" exactly or starts with
                    ' "E".
                    setLevel = cline.Substring(cline.LastIndexOf(":") + 1)
                    setactive = True
                End If
                ' "Nv", "Th" and "Off" are searched anywhere in the line, independently. A line
                ' with both Nv and Th sets level and theme to the same text; since "Off" is tested
                ' last, a line holding it always ends with the setting cleared.
                If cline.Contains("Th") Then                                   'neues  thema in SetThm eintragen
                    setTheme = cline.Substring(cline.LastIndexOf(":") + 1)
                    setactive = True
                End If
                If cline.Contains("Off") Then                             'Stufe und Thema löschen            
                    setLevel = "--"
                    setTheme = "00"
                    setactive = False
                End If
                wordinfo(0) = "Setting"
                Exit Do
            Else
                ' This is overwritten on each pass and stays the result only when neither a marker
                ' nor the setting prefix matched up to jj = 9.
                wordinfo(0) = "none"                           'weder Wortart noch Einstellung gefunden
            End If
            jj = jj + 1                                         'Vergleich mit nächster Wortart
        Loop Until jj > 9
        Return wordinfo
    End Function            'END of FUNCTION CHECKWORD

    ''' <summary>
    ''' Appends the parsed word to the list for its type and raises the type, level and theme
    ''' counters. Call it only for a word result: for "Setting" or "none", wordinfo(5) is Nothing
    ''' and the StartsWith test on it would throw.
    ''' </summary>
    Private Sub registerword(ByVal wordinfo() As String, ByVal marker() As String)

        Dim Pro As wordtype
        Dim Nom As wordtype
        Dim Ver As wordtype
        Dim Adv As wordtype
        Dim Adj As wordtype
        Dim Pre As wordtype
        Dim Par As wordtype
        Dim Jun As wordtype
        Dim Exp As wordtype

        'Bestimme Wortart
        If wordinfo(0) = marker(1) Then         'Pro
            ' wcnt(0) rises together with each type counter, so it stays the sum of wcnt(1) to
            ' wcnt(9).
            wcnt(1) = wcnt(1) + 1               'counter für Pro erhöhen
            wcnt(0) = wcnt(0) + 1               'gesamt-counter erhöhen
            Pro = New wordtype                  'wordPro-object instanzieren
            wordPro.Add(Pro)
            ' Each list keeps an entry at index 0, so after Add the new entry sits at index
            ' wcnt(1) and Count equals wcnt(1) + 1; a list that started empty would throw here.
            wordPro(wcnt(1)).textword = wordinfo(1)             'Wortfelder aufbauen für Pro
            wordPro(wcnt(1)).textrefl = wordinfo(2)
            wordPro(wcnt(1)).textkon = wordinfo(3)
            wordPro(wcnt(1)).textsyn = wordinfo(4)
            wordPro(wcnt(1)).textlev = wordinfo(5)
            wordPro(wcnt(1)).textthm = wordinfo(6)
            wordPro(wcnt(1)).textgrp = wordinfo(7)
            Pro = Nothing                                       'objekt aufgeben

        ElseIf wordinfo(0) = marker(2) Then    'Nom
            wcnt(2) = wcnt(2) + 1               'counter für Nom erhöhen
            wcnt(0) = wcnt(0) + 1               'gesamt-counter erhöhen
            Nom = New wordtype                  'wordNom-object instanzieren
            wordNom.Add(Nom)
            wordNom(wcnt(2)).textword = wordinfo(1)             'Wortfelder aufbauen für Nom
            wordNom(wcnt(2)).textrefl = wordinfo(2)
            wordNom(wcnt(2)).textkon = wordinfo(3)
            wordNom(wcnt(2)).textsyn = wordinfo(4)
            wordNom(wcnt(2)).textlev = wordinfo(5)
            wordNom(wcnt(2)).textthm = wordinfo(6)
            wordNom(wcnt(2)).textgrp = wordinfo(7)
            Nom = Nothing                                       'objekt aufgeben

        ElseIf wordinfo(0) = marker(3) Then  'Ver
            wcnt(3) = wcnt(3) + 1               'counter für Ver erhöhen
            wcnt(0) = wcnt(0) + 1               'gesamt-counter erhöhen
            Ver = New wordtype                  'wordVer-object instanzieren
            wordVer.Add(Ver)
            wordVer(wcnt(3)).textword = wordinfo(1)             'Wortfelder aufbauen für Ver
            wordVer(wcnt(3)).textrefl = wordinfo(2)
            wordVer(wcnt(3)).textkon = wordinfo(3)
            wordVer(wcnt(3)).textsyn = wordinfo(4)
            wordVer(wcnt(3)).textlev = wordinfo(5)
            wordVer(wcnt(3)).textthm = wordinfo(6)
            wordVer(wcnt(3)).textgrp = wordinfo(7)
            Ver = Nothing                                       'objekt aufgeben

        ElseIf wordinfo(0) = marker(4) Then  'Adv
            wcnt(4) = wcnt(4) + 1               'counter für Adv erhöhen
            wcnt(0) = wcnt(0) + 1               'gesamt-counter erhöhen
            Adv = New wordtype                  'wordadv-object instanzieren
            wordAdv.Add(Adv)
            wordAdv(wcnt(4)).textword = wordinfo(1)             'Wortfelder aufbauen für Adv
            wordAdv(wcnt(4)).textrefl = wordinfo(2)
            wordAdv(wcnt(4)).textkon = wordinfo(3)
            wordAdv(wcnt(4)).textsyn = wordinfo(4)
            wordAdv(wcnt(4)).textlev = wordinfo(5)
            wordAdv(wcnt(4)).textthm = wordinfo(6)
            wordAdv(wcnt(4)).textgrp = wordinfo(7)
            Adv = Nothing                                       'objekt aufgeben

        ElseIf wordinfo(0) = marker(5) Then  'Adj
            wcnt(5) = wcnt(5) + 1               'counter für Adj erhöhen
            wcnt(0) = wcnt(0) + 1               'gesamt-counter erhöhen
            Adj = New wordtype                  'wordAdj-object instanzieren
            wordAdj.Add(Adj)
            wordAdj(wcnt(5)).textword = wordinfo(1)             'Wortfelder aufbauen für Adj
            wordAdj(wcnt(5)).textrefl = wordinfo(2)
            wordAdj(wcnt(5)).textkon = wordinfo(3)
            wordAdj(wcnt(5)).textsyn = wordinfo(4)
            wordAdj(wcnt(5)).textlev = wordinfo(5)
            wordAdj(wcnt(5)).textthm = wordinfo(6)
            wordAdj(wcnt(5)).textgrp = wordinfo(7)
            Adj = Nothing                                       'objekt aufgeben

        ElseIf wordinfo(0) = marker(6) Then  'Pre
            wcnt(6) = wcnt(6) + 1               'counter für Pre erhöhen
            wcnt(0) = wcnt(0) + 1               'gesamt-counter erhöhen
            Pre = New wordtype                  'wordPre-object instanzieren
            wordPre.Add(Pre)
            wordPre(wcnt(6)).textword = wordinfo(1)             'Wortfelder aufbauen für Pre
            wordPre(wcnt(6)).textrefl = wordinfo(2)
            wordPre(wcnt(6)).textkon = wordinfo(3)
            wordPre(wcnt(6)).textsyn = wordinfo(4)
            wordPre(wcnt(6)).textlev = wordinfo(5)
            wordPre(wcnt(6)).textthm = wordinfo(6)
            wordPre(wcnt(6)).textgrp = wordinfo(7)
            Pre = Nothing                                       'objekt aufgeben

        ElseIf wordinfo(0) = marker(7) Then  'Par
            wcnt(7) = wcnt(7) + 1               'counter für Par erhöhen
            wcnt(0) = wcnt(0) + 1               'gesamt-counter erhöhen
            Par = New wordtype                  'wordPar-object instanzieren
            wordPar.Add(Par)
            wordPar(wcnt(7)).textword = wordinfo(1)             'Wortfelder aufbauen für Par
            wordPar(wcnt(7)).textrefl = wordinfo(2)
            wordPar(wcnt(7)).textkon = wordinfo(3)
            wordPar(wcnt(7)).textsyn = wordinfo(4)
            wordPar(wcnt(7)).textlev = wordinfo(5)
            wordPar(wcnt(7)).textthm = wordinfo(6)
            wordPar(wcnt(7)).textgrp = wordinfo(7)
            Par = Nothing                                       'objekt aufgeben

        ElseIf wordinfo(0) = marker(8) Then  'Jun
            wcnt(8) = wcnt(8) + 1               'counter für Jun erhöhen
            wcnt(0) = wcnt(0) + 1               'gesamt-counter erhöhen
            Jun = New wordtype                  'wordJun-object instanzieren
            wordJun.Add(Jun)
            wordJun(wcnt(8)).textword = wordinfo(1)             'Wortfelder aufbauen für Jun
            wordJun(wcnt(8)).textrefl = wordinfo(2)
            wordJun(wcnt(8)).textkon = wordinfo(3)
            wordJun(wcnt(8)).textsyn = wordinfo(4)
            wordJun(wcnt(8)).textlev = wordinfo(5)
            wordJun(wcnt(8)).textthm = wordinfo(6)
            wordJun(wcnt(8)).textgrp = wordinfo(7)
            Jun = Nothing                                       'objekt aufgeben

        ElseIf wordinfo(0) = marker(9) Then  'Exp
            wcnt(9) = wcnt(9) + 1               'counter für Exp erhöhen
            wcnt(0) = wcnt(0) + 1               'gesamt-counter erhöhen
            Exp = New wordtype                  'wordExp-object instanzieren
            wordExp.Add(Exp)
            wordExp(wcnt(9)).textword = wordinfo(1)             'Wortfelder aufbauen für Exp
            wordExp(wcnt(9)).textrefl = wordinfo(2)
            wordExp(wcnt(9)).textkon = wordinfo(3)
            wordExp(wcnt(9)).textsyn = wordinfo(4)
            wordExp(wcnt(9)).textlev = wordinfo(5)
            wordExp(wcnt(9)).textthm = wordinfo(6)
            wordExp(wcnt(9)).textgrp = wordinfo(7)
            Exp = Nothing                                       'objekt aufgeben
        End If

        'word counter increase
        If wordinfo(5) = "A1" Then                      'einordnung nach Stufe
            ncnt(1) = ncnt(1) + 1
        ElseIf wordinfo(5) = "A2" Then
            ncnt(2) = ncnt(2) + 1
        ElseIf wordinfo(5) = "B1" Then
            ncnt(3) = ncnt(3) + 1
        ElseIf wordinfo(5) = "B2" Then
            ncnt(4) = ncnt(4) + 1
        ElseIf wordinfo(5) = "C1" Then
            ncnt(5) = ncnt(5) + 1
        ElseIf wordinfo(5) = "C2" Then
            ncnt(6) = ncnt(6) + 1
        ElseIf wordinfo(5).StartsWith("E") Then
            ' Only a level from a setting line can start with "E"; such levels are pooled in
            ' ncnt(7). "--" and any other text are not counted.
            ncnt(7) = ncnt(7) + 1
        End If

        ' Only the exact codes "01" to "26" are counted; "00", a setting theme with extra spaces
        ' and any other text are left out.
        If wordinfo(6) = "01" Then                      'einordnung nach Thema
            tcnt(1) = tcnt(1) + 1
        ElseIf wordinfo(6) = "02" Then
            tcnt(2) = tcnt(2) + 1
        ElseIf wordinfo(6) = "03" Then
            tcnt(3) = tcnt(3) + 1
        ElseIf wordinfo(6) = "04" Then
            tcnt(4) = tcnt(4) + 1
        ElseIf wordinfo(6) = "05" Then
            tcnt(5) = tcnt(5) + 1
        ElseIf wordinfo(6) = "06" Then
            tcnt(6) = tcnt(6) + 1
        ElseIf wordinfo(6) = "07" Then
            tcnt(7) = tcnt(7) + 1
        ElseIf wordinfo(6) = "08" Then
            tcnt(8) = tcnt(8) + 1
        ElseIf wordinfo(6) = "09" Then
            tcnt(9) = tcnt(9) + 1
        ElseIf wordinfo(6) = "10" Then
            tcnt(10) = tcnt(10) + 1
        ElseIf wordinfo(6) = "11" Then
            tcnt(11) = tcnt(11) + 1
        ElseIf wordinfo(6) = "12" Then
            tcnt(12) = tcnt(12) + 1
        ElseIf wordinfo(6) = "13" Then
            tcnt(13) = tcnt(13) + 1
        ElseIf wordinfo(6) = "14" Then
            tcnt(14) = tcnt(14) + 1
        ElseIf wordinfo(6) = "15" Then
            tcnt(15) = tcnt(15) + 1
        ElseIf wordinfo(6) = "16" Then
            tcnt(16) = tcnt(16) + 1
        ElseIf wordinfo(6) = "17" Then
            tcnt(17) = tcnt(17) + 1
        ElseIf wordinfo(6) = "18" Then
            tcnt(18) = tcnt(18) + 1
        ElseIf wordinfo(6) = "19" Then
            tcnt(19) = tcnt(19) + 1
        ElseIf wordinfo(6) = "20" Then
            tcnt(20) = tcnt(20) + 1
        ElseIf wordinfo(6) = "21" Then
            tcnt(21) = tcnt(21) + 1
        ElseIf wordinfo(6) = "22" Then
            tcnt(22) = tcnt(22) + 1
        ElseIf wordinfo(6) = "23" Then
            tcnt(23) = tcnt(23) + 1
        ElseIf wordinfo(6) = "24" Then
            tcnt(24) = tcnt(24) + 1
        ElseIf wordinfo(6) = "25" Then
            tcnt(25) = tcnt(25) + 1
        ElseIf wordinfo(6) = "26" Then
            tcnt(26) = tcnt(26) + 1
        End If
    End Sub

    ''' <summary>
    ''' Sorting happens only when par is True; List.Sort without a comparer uses wordtype's own
    ''' IComparable ordering.
    ''' </summary>
    Private Sub sortwords(ByVal par As Boolean)
        If par Then
            wordPro.Sort()     'jede einzelne Wortart nach dem Rest des Wortes ohne die Wortart (wegen Pro am Anfang)
            wordNom.Sort()
            wordVer.Sort()
            wordAdv.Sort()
            wordAdj.Sort()
            wordPre.Sort()
            wordPar.Sort()
            wordJun.Sort()
            wordExp.Sort()
        End If
    End Sub

    ''' <summary>
    ''' Links every word that has a group ID to its groups. counter(k) is the offset of word type k,
    ''' so counter(k) + i numbers words across all types: with counter(2) = 40 the third Nom gets
    ''' 43. Positions are taken from the lists as they are now, so sorting afterwards would leave
    ''' stored indexes pointing at other words.
    ''' </summary>
    Private Sub buildgroups(ByVal counter() As Int32)
        Dim i As Int32
        Dim grpline As String
        Dim index As Int64
        Dim wtype As String
        'word based part of speech index
        For i = 1 To wcnt(1)
            ' Loops start at 1, leaving out the entry at index 0 of each list.
            grpline = wordPro(i).textgrp 'word-group-ID
            wtype = "Pro"
            index = counter(1) + i
            If grpline <> "-" Then
                checkgroup(grpline, wtype, index)
            End If
        Next

        For i = 1 To wcnt(2)
            grpline = wordNom(i).textgrp 'word-group-ID
            wtype = "Nom"
            index = counter(2) + i
            If grpline <> "-" Then
                checkgroup(grpline, wtype, index)
            End If
        Next

        For i = 1 To wcnt(3)
            grpline = wordVer(i).textgrp 'word-group-ID
            wtype = "Ver"
            index = counter(3) + i
            If grpline <> "-" Then
                checkgroup(grpline, wtype, index)
            End If
        Next

        For i = 1 To wcnt(4)
            grpline = wordAdv(i).textgrp 'word-group-ID
            wtype = "Adv"
            index = counter(4) + i
            If grpline <> "-" Then
                checkgroup(grpline, wtype, index)
            End If
        Next

        For i = 1 To wcnt(5)
            grpline = wordAdj(i).textgrp 'word-group-ID
            wtype = "Adj"
            index = counter(5) + i
            If grpline <> "-" Then
                checkgroup(grpline, wtype, index)
            End If
        Next

        For i = 1 To wcnt(6)
            grpline = wordPre(i).textgrp 'word-group-ID
            wtype = "Pre"
            index = counter(6) + i
            If grpline <> "-" Then
                checkgroup(grpline, wtype, index)
            End If
        Next

        For i = 1 To wcnt(7)
            grpline = wordPar(i).textgrp 'word-group-ID
            wtype = "Par"
            index = counter(7) + i
            If grpline <> "-" Then
                checkgroup(grpline, wtype, index)
            End If
        Next

        For i = 1 To wcnt(8)
            grpline = wordJun(i).textgrp 'word-group-ID
            wtype = "Jun"
            index = counter(8) + i
            If grpline <> "-" Then
                checkgroup(grpline, wtype, index)
            End If
        Next

        For i = 1 To wcnt(9)
            grpline = wordExp(i).textgrp 'word-group-ID
            wtype = "Exp"
            index = counter(9) + i
            If grpline <> "-" Then
                checkgroup(grpline, wtype, index)
            End If
        Next
    End Sub

    ''' <summary>
    ''' Looks the ID up in groupAll and either adds the word to the matching group or, when none
    ''' matches, creates a group with that ID. A grpID of several IDs is taken one ID at a time.
    ''' </summary>
    Private Sub checkgroup(ByVal grpID As String, ByVal wtype As String, ByVal index As Long)
        Dim i As Int32
        Dim idx(10) As Int32
        Dim grpcnt As Int32 'group's of word
        Dim pos As Int32
        Dim found As Boolean = False
        Dim grouptmp As grouptype
        ' Codes of four characters stand in steps of five, so "ABCD EFGH" (length 9) gives grpcnt = 1
        ' and checks "ABCD" and "EFGH". Codes of five characters, which checkword accepts at
        ' lengths 5, 11, 17 and so on, stand in steps of six.
        Dim width As Int32 = If((grpID.Length - 4) Mod 5 = 0, 4, 5)
        grpcnt = CInt(Math.Floor(grpID.Length / (width + 1)))
        ' The cap of 10 keeps i within idx(0) to idx(10).
        If grpcnt > 10 Then grpcnt = 10
        ' Each of several IDs joins its own group or makes a new one.
        If grpcnt > 0 Then
            For i = 0 To grpcnt
                checkgroup(grpID.Substring(i * (width + 1), width), wtype, index)
            Next
            Exit Sub
        End If
        'check if group existing
        For i = 0 To grpcnt
            ' Exit For stops at the first matching group for each segment.
            For j As Int32 = 1 To groupAll.Count - 1
                If grpID.Substring(i * (width + 1), width) = groupAll(j).ID Then
                    found = True
                    idx(i) = j
                    Exit For
                End If
            Next
        Next

        'insert new group
        If Not found Then   'if not found then register new group
            grouptmp = New grouptype
            grouptmp.ID = grpID
            grouptmp.thm = "-"
            grouptmp.nam = "-"
            grouptmp.type = "-"
            grouptmp.link = "-"
            ' A new group starts with one member at position 1; position 0 of partofspeech and
            ' index is not used.
            grouptmp.count = 1 'start with 1
            grouptmp.partofspeech(1) = wtype 'word type
            ' Format pads the running index to five digits, so 43 becomes "00043"; numbers above
            ' 99999 keep all their digits.
            grouptmp.index(1) = Format(index, "00000")
            groupAll.Add(grouptmp)
            grouptmp = Nothing

            ' Family counters rise only when a group is first created, so fcnt counts groups, not
            ' words. F and G share fcnt(1); IDs starting with E or any other letter are not
            ' counted.
            If grpID.StartsWith("F") Or grpID.StartsWith("G") Then 'F, G
                fcnt(1) = fcnt(1) + 1
            ElseIf grpID.StartsWith("K") Then 'K
                fcnt(2) = fcnt(2) + 1
            ElseIf grpID.StartsWith("H") Then 'H
                fcnt(3) = fcnt(3) + 1
            ElseIf grpID.StartsWith("S") Then 'S
                fcnt(4) = fcnt(4) + 1
            ElseIf grpID.StartsWith("Y") Then 'Y
                fcnt(5) = fcnt(5) + 1
            ElseIf grpID.StartsWith("Z") Then 'Z
                fcnt(6) = fcnt(6) + 1
            ElseIf grpID.StartsWith("X") Then 'X
                fcnt(7) = fcnt(7) + 1
            ElseIf grpID.StartsWith("A") Then 'A
                fcnt(8) = fcnt(8) + 1
            ElseIf grpID.StartsWith("U") Then 'U
                fcnt(9) = fcnt(9) + 1
            ElseIf grpID.StartsWith("V") Then 'V
                fcnt(10) = fcnt(10) + 1
            ElseIf grpID.StartsWith("W") Then 'W
                fcnt(11) = fcnt(11) + 1
            End If

        ElseIf found Then
            'update group
            For i = 0 To grpcnt
                ' The test runs before the increment, so a group holds at most 33 members at
                ' positions 1 to 33, and partofspeech and index must accept index 33. A full group
                ' does not take the word, and a warning is shown for each full segment.
                If groupAll(idx(i)).count < 33 Then
                    groupAll(idx(i)).count = groupAll(idx(i)).count + 1
                    pos = groupAll(idx(i)).count
                    groupAll(idx(i)).partofspeech(pos) = wtype
                    groupAll(idx(i)).index(pos) = Format(index, "00000")
                Else
                    MsgBox("Gruppe " & grpID & " hat zu viel Elemente!", MsgBoxStyle.Exclamation, "Group has to much elements")
                End If
            Next
        End If
    End Sub
#End Region

End Class
