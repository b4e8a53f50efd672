' Writes a complete LaTeX report that lists vocabulary groups as tables, arranged by theme rows
' into chapters and sections, with a title page, a table of contents and a keyword index. The
' single function first maps the numeric language codes to German and English display names and to
' optional \foreignlanguage wrappers, then writes the preamble. It then walks the shared theme
' table and, for each theme row, every vocabulary group whose theme key matches, taking words from
' the shared noun, verb and adjective arrays directly or through getWord2. A running line estimate
' decides where page breaks fall. The file is closed before replaceSpecChars reworks it, and the
' returned ThemBook carries the table and word counts.
Partial Module TranslateEsperanto

    ''' <summary>
    ''' fontSize must be 0, 1 or 2, because it indexes the layout arrays and selects 10, 11 or 12
    ''' pt; titGerEng is 1 for German or 2 for English headings; Lang21 and Lang22 run from 1 to 13,
    ''' and Lang22 = -1 drops the third column; val is the minimum number of complete entries a
    ''' group needs before it is printed.
    ''' </summary>
    Public Function exportGroupsBySubthemes(ByVal texFile As String, ByVal fontSize As Integer, ByVal titGerEng As Integer, ByVal Lang1 As Integer, ByVal Lang21 As Integer, Lang22 As Integer, ByVal val As Integer) As ThemBook

        Dim Iu As Integer
        Dim Ix As Integer
        Dim append As Boolean
        Dim intTabl() As Integer
        Dim longWor() As Long
        Dim T0 As Integer
        Dim Indx As Integer
        ' Character code 34 is the double quote, used to build LaTeX umlaut accents such as \"a
        ' for the index entries.
        Dim c As Char = Convert.ToChar(34)
        ' Character code 38 is the ampersand, the LaTeX column separator in table rows.
        Dim f As Char = Convert.ToChar(38)
        Dim languages() As String
        Dim speclanguages() As String
        Dim idxTitle() As String
        Dim intHead() As Integer
        Dim intCols() As Integer
        Dim intRowSub() As Integer
        Dim intSubTheme() As Integer
        Dim intRowTab() As Integer
        Dim WortlisteTitelDeutsch(2) As String
        Dim Lang1Name(2) As String
        Dim Lang2Name(2) As String
        Dim Lang2Name1(2) As String
        Dim lgR, lgE, lgR1, lgE1 As String
        Dim subTheme As String
        ' Language-indexed arrays leave element 0 unused so that titGerEng (1 or 2) can index them
        ' directly; intTabl and longWor only use element 0, as counters.
        ReDim idxTitle(2), languages(2), intHead(2), intCols(2), intRowSub(2), intSubTheme(2), intRowTab(2), intTabl(3), longWor(3), speclanguages(2)
        Dim Heute As Date = DateTime.Today.Date
        ' Day and month are not zero-padded here, while the time below pads hour, minute and
        ' second to two digits each.
        Dim datWin As String = Heute.Day & "." & Heute.Month & "." & Heute.Year
        Dim timNow As DateTime = Now
        Dim timWin As String = Format(timNow.Hour, "00") & ":" & Format(timNow.Minute, "00") & ":" & Format(timNow.Second, "00")

        ' Layout figures are estimated line counts, indexed by fontSize: the page capacity falls
        ' from 55 to 46 as the font grows, and a chapter heading costs 16, 15 or 14 lines.
        intHead(0) = 55 : intHead(1) = 50 : intHead(2) = 46
        intCols(0) = 16 : intCols(1) = 15 : intCols(2) = 14
        intRowSub(0) = 3 : intRowSub(1) = 3 : intRowSub(2) = 3
        intSubTheme(0) = 2 : intSubTheme(1) = 2 : intSubTheme(2) = 2
        intRowTab(0) = 1 : intRowTab(1) = 1 : intRowTab(2) = 1

        languages(1) = "german" : languages(2) = "english"
        WortlisteTitelDeutsch(1) = "Thematischer Wortschatz" : WortlisteTitelDeutsch(2) = "Thematic Vocabulary"

        ' Only German and English are handled for the first column; any other code leaves both
        ' names Nothing, and the headings then come out empty.
        If Lang1 = 1 Then
            Lang1Name(1) = "Deutsch" : Lang1Name(2) = "German"
        ElseIf Lang1 = 2 Then
            Lang1Name(1) = "Englisch" : Lang1Name(2) = "English"
        End If

        If Lang21 = 1 Then
            Lang2Name(1) = "Deutsch" : Lang2Name(2) = "German"
        ElseIf Lang21 = 2 Then
            Lang2Name(1) = "Englisch" : Lang2Name(2) = "English"
        ElseIf Lang21 = 3 Then
            Lang2Name(1) = "Französisch" : Lang2Name(2) = "French"
        ElseIf Lang21 = 4 Then
            Lang2Name(1) = "Spanisch" : Lang2Name(2) = "Spanish"
        ElseIf Lang21 = 5 Then
            Lang2Name(1) = "Italienisch" : Lang2Name(2) = "Italian"
        ElseIf Lang21 = 6 Then
            Lang2Name(1) = "Portugiesisch" : Lang2Name(2) = "Portoguese"
        ElseIf Lang21 = 7 Then
            Lang2Name(1) = "Dänisch" : Lang2Name(2) = "Danish"
        ElseIf Lang21 = 8 Then
            Lang2Name(1) = "Schwedisch" : Lang2Name(2) = "Swedish"
        ElseIf Lang21 = 9 Then
            Lang2Name(1) = "Griechisch" : Lang2Name(2) = "Greek"
        ElseIf Lang21 = 10 Then
            Lang2Name(1) = "Russisch" : Lang2Name(2) = "Russian"
        ElseIf Lang21 = 11 Then
            Lang2Name(1) = "Polnisch" : Lang2Name(2) = "Polish"
        ElseIf Lang21 = 12 Then
            Lang2Name(1) = "Kroatisch" : Lang2Name(2) = "Croatian"
        ElseIf Lang21 = 13 Then
            Lang2Name(1) = "X-Sprache" : Lang2Name(2) = "X-Language"
        End If

        If Lang22 = 1 Then
            Lang2Name1(1) = "Deutsch" : Lang2Name1(2) = "German"
        ElseIf Lang22 = 2 Then
            Lang2Name1(1) = "Englisch" : Lang2Name1(2) = "English"
        ElseIf Lang22 = 3 Then
            Lang2Name1(1) = "Französisch" : Lang2Name1(2) = "French"
        ElseIf Lang22 = 4 Then
            Lang2Name1(1) = "Spanisch" : Lang2Name1(2) = "Spanish"
        ElseIf Lang22 = 5 Then
            Lang2Name1(1) = "Italienisch" : Lang2Name1(2) = "Italian"
        ElseIf Lang22 = 6 Then
            Lang2Name1(1) = "Portugiesisch" : Lang2Name1(2) = "Portoguese"
        ElseIf Lang22 = 7 Then
            Lang2Name1(1) = "Dänisch" : Lang2Name1(2) = "Danish"
        ElseIf Lang22 = 8 Then
            Lang2Name1(1) = "Schwedisch" : Lang2Name1(2) = "Swedish"
        ElseIf Lang22 = 9 Then
            Lang2Name1(1) = "Griechisch" : Lang2Name1(2) = "Greek"
        ElseIf Lang22 = 10 Then
            Lang2Name1(1) = "Russisch" : Lang2Name1(2) = "Russian"
        ElseIf Lang22 = 11 Then
            Lang2Name1(1) = "Polnisch" : Lang2Name1(2) = "Polish"
        ElseIf Lang22 = 12 Then
            Lang2Name1(1) = "Kroatisch" : Lang2Name1(2) = "Croatian"
        ElseIf Lang22 = 13 Then
            Lang2Name1(1) = "X-Sprache" : Lang2Name1(2) = "X-Language"
        ElseIf Lang22 = -1 Then
            Lang2Name1(1) = "-----" : Lang2Name1(2) = "-----"
        End If

        ' Greek (9) and Russian (10) cells are wrapped in \foreignlanguage{...}{...} so babel
        ' switches script per cell; every other language gets empty wrappers and is written bare.
        If Lang21 = 9 Then
            lgR = "\foreignlanguage{greek}{"
            lgE = "}"
        ElseIf Lang21 = 10 Then
            lgR = "\foreignlanguage{russian}{"
            lgE = "}"
        Else
            lgR = ""
            lgE = ""
        End If

        If Lang22 = 9 Then
            lgR1 = "\foreignlanguage{greek}{"
            lgE1 = "}"
        ElseIf Lang22 = 10 Then
            lgR1 = "\foreignlanguage{russian}{"
            lgE1 = "}"
        Else
            lgR1 = ""
            lgE1 = ""
        End If

        ' Code 13 is a placeholder language with no package set up here, so the user is told to
        ' add one by hand.
        If Lang21 = 13 Or Lang22 = 13 Then
            MsgBox("Please use on your own appropriate LaTeX package for Any-Language! Cyrillic letters need environment \foreignlanguage{russian}{word}.", MsgBoxStyle.Information, "LaTeX Header: \usepackage")
        End If

        speclanguages(1) = "αβγδεζηθικλμνξοπρςστυφχψωάέήίόύώϊΐΰΑΒΓΔΕΖΗΘΙΚΛΜΝΞΟΠΡΣΤΥΦΧΨΩΆΈΉΊΌΎΏΪΫ"
        speclanguages(2) = "абвгдеёжзийклмнопрстуфхцчшщъыьэюяАБВГДЕЁЖЗИЙКЛМНОПРСТУФХЦЧШЩЪЫЬЭЮЯ"

        append = False
        ' False overwrites any existing file.
        Dim objWriter2 As New System.IO.StreamWriter(texFile, append, System.Text.Encoding.UTF8)
        ' fontSize is appended to "1", so 0, 1 and 2 produce 10pt, 11pt and 12pt.
        objWriter2.WriteLine("\documentclass[1" & fontSize & "pt,twoside]{report}")
        objWriter2.WriteLine("% created by Cynezo at " & datWin & " at " & timWin)

        objWriter2.WriteLine("% !TeX encoding = UTF-8")
        objWriter2.WriteLine("% compiling with LuaLaTeX or XeLaTeX recommended")
        ' When Greek or Russian is present, fontenc gets OT2 and T1, and the language is put in
        ' front of the heading language in babel's options, because babel makes the last option
        ' the main document language.
        If Lang21 = 9 Or Lang22 = 9 Then
            objWriter2.WriteLine("\usepackage[OT2,T1]{fontenc}")
            ' Russian cells beside Greek ones need babel's russian as well.
            If Lang21 = 10 Or Lang22 = 10 Then
                objWriter2.WriteLine("\usepackage[greek,russian," & languages(titGerEng) & "]{babel}")
            Else
                objWriter2.WriteLine("\usepackage[greek," & languages(titGerEng) & "]{babel}")
            End If
            ' The character set for the chosen script is written out as a LaTeX comment line.
            objWriter2.WriteLine("% " & speclanguages(1))
        ElseIf Lang21 = 10 Or Lang22 = 10 Then
            objWriter2.WriteLine("\usepackage[OT2,T1]{fontenc}")
            objWriter2.WriteLine("\usepackage[russian," & languages(titGerEng) & "]{babel}")
            objWriter2.WriteLine("% " & speclanguages(2))
        Else
            objWriter2.WriteLine("\usepackage[" & languages(titGerEng) & "]{babel}")
        End If
        ' These alternative preamble lines are written as LaTeX comments and have no effect unless
        ' the user enables them.
        objWriter2.WriteLine("% \usepackage{" & languages(titGerEng) & "}")
        objWriter2.WriteLine("% \usepackage[ngerman]{babel}")
        objWriter2.WriteLine("% \usepackage[T1]{fontenc}")
        objWriter2.WriteLine("% \usepackage[latin1]{inputenc}")
        objWriter2.WriteLine("\usepackage{makeidx}")
        objWriter2.WriteLine("\usepackage{tabularx}")
        objWriter2.WriteLine("\usepackage{graphicx}")
        objWriter2.WriteLine("\usepackage{graphics}")
        objWriter2.WriteLine("\usepackage{lscape}")
        objWriter2.WriteLine("\usepackage{pdflscape}")
        objWriter2.WriteLine("")

        objWriter2.WriteLine("% \pagestyle{empty}")
        objWriter2.WriteLine("% \thispagestyle{empty}")
        objWriter2.WriteLine("")

        objWriter2.WriteLine("% Seitenlayout")
        objWriter2.WriteLine("\setlength{\oddsidemargin}{0.00cm}")
        objWriter2.WriteLine("\setlength{\evensidemargin}{-0.80cm}")
        objWriter2.WriteLine("\setlength{\textwidth}{16.0cm}")
        objWriter2.WriteLine("\addtolength{\topmargin}{-2cm}")
        objWriter2.WriteLine("\setlength{\textheight}{24cm}")
        objWriter2.WriteLine("\setlength{\headheight}{0.5cm}")
        objWriter2.WriteLine("\setlength{\headsep}{0.5cm}")
        objWriter2.WriteLine("\setlength{\topskip}{1cm}")
        objWriter2.WriteLine("\setlength{\footskip}{2cm}")
        objWriter2.WriteLine("%\setlength{\footheight}{1cm}")
        objWriter2.WriteLine("")

        objWriter2.WriteLine("% Tabellenspalten (tabularx)")
        ' Defines the L, C and R column types with a width argument; the tables below use L{5cm}
        ' or L{7.5cm}.
        objWriter2.WriteLine("\newcolumntype{L}[1]{>{\raggedright\arraybackslash}p{#1}}")
        objWriter2.WriteLine("\newcolumntype{C}[1]{>{\centering\arraybackslash}p{#1}}")
        objWriter2.WriteLine("\newcolumntype{R}[1]{>{\raggedleft\arraybackslash}p{#1}}")
        objWriter2.WriteLine("")

        objWriter2.WriteLine("% Absatzabstand")
        objWriter2.WriteLine("\setlength{\parskip}{1ex plus0.5ex minus0.2ex}")
        objWriter2.WriteLine("")

        objWriter2.WriteLine("% Numerierung")
        objWriter2.WriteLine("\setcounter{secnumdepth}{4}")
        objWriter2.WriteLine("")

        ' The title combines the heading language's vocabulary title with the three language
        ' names, for example German - English - French when titGerEng is 2.
        objWriter2.WriteLine("\title{" & WortlisteTitelDeutsch(titGerEng) & " Niveaus A-C \\")
        objWriter2.WriteLine("       " & Lang1Name(titGerEng) & " - " & Lang2Name(titGerEng) & " - " & Lang2Name1(titGerEng) & "\\")
        objWriter2.WriteLine("       generated with Cynezo 6.0}")
        objWriter2.WriteLine("\author{Lena Vogt}")
        objWriter2.WriteLine("\date{Version 1.0 \\")
        objWriter2.WriteLine("      Mai 2017}")
        objWriter2.WriteLine("")
        objWriter2.WriteLine("")

        objWriter2.WriteLine("% Seitenindex")
        objWriter2.WriteLine("\makeindex")
        objWriter2.WriteLine("")
        objWriter2.WriteLine("")

        objWriter2.WriteLine("\begin{document}")
        objWriter2.WriteLine("")

        objWriter2.WriteLine("\maketitle")
        objWriter2.WriteLine("")
        objWriter2.WriteLine("")

        objWriter2.WriteLine("% Inhaltsverzeichnis")
        ' An empty page follows the title, then the page counter is reset to 1 so the contents
        ' start on page 1.
        objWriter2.WriteLine("\newpage")
        objWriter2.WriteLine("")
        objWriter2.WriteLine("\quad")
        objWriter2.WriteLine("")
        objWriter2.WriteLine("\thispagestyle{empty}")
        objWriter2.WriteLine("")
        objWriter2.WriteLine("\newpage")
        objWriter2.WriteLine("")
        objWriter2.WriteLine("\setcounter{page}{1}")
        objWriter2.WriteLine("% S.1")
        objWriter2.WriteLine("\tableofcontents")
        objWriter2.WriteLine("")
        objWriter2.WriteLine("")
        objWriter2.WriteLine("%\null")
        objWriter2.WriteLine("\newpage")
        objWriter2.WriteLine("")

        ' intTabl(0) counts the tables written and longWor(0) counts the word rows written; both
        ' are returned at the end.
        intTabl(0) = 0 : longWor(0) = 0
        Dim chap, sect As Boolean
        ' T0 is the estimated number of lines already used on the current page, and it drives
        ' every page-break decision below.
        T0 = 0
        ' Row 0, column 0 of the theme table holds the number of theme rows; column 1 holds the
        ' theme key, and column titGerEng + 1 holds the German or English title.
        For Iu = 1 To CInt(pubVocSubThemes(0, 0))
            ' A key starting with "-" marks a chapter row, and any other key becomes a section, so
            ' sections nest under the most recent chapter.
            If pubVocSubThemes(Iu, 1).StartsWith("-") Then
                chap = True
                T0 = intCols(fontSize)
                objWriter2.WriteLine("")
                objWriter2.WriteLine("\chapter{" & pubVocSubThemes(Iu, titGerEng + 1) & "}")
                objWriter2.WriteLine("")
            Else
                sect = True
                ' A section that directly follows a chapter heading shares its page, so its cost
                ' is added to T0; otherwise the section starts a new page estimate of 3 lines.
                If chap Then
                    T0 = T0 + intRowSub(fontSize)
                Else
                    T0 = intRowSub(fontSize)
                End If
                chap = False
                objWriter2.WriteLine("")
                objWriter2.WriteLine("\section{" & pubVocSubThemes(Iu, titGerEng + 1) & "}")
                objWriter2.WriteLine("")
            End If

            ' Every group is checked against every theme row, and only groups whose _GrpAllTheme
            ' equals this row's key are printed here.
            For Indx = 1 To countVocGroup
                ' _GrpMember(0) holds the member count Iw; Iz will count the members that have a
                ' word in every requested column.
                Dim Iw As Integer = CInt(pubVocabularyGrp(Indx)._GrpMember(0)) : Dim Iz As Integer = 0
                For Ix = 1 To Iw
                    ' Each member string is a three-letter type code followed by an index, so
                    ' "Nom42" gives type "Nom" and index 42.
                    Dim Ik As Long = CLng(pubVocabularyGrp(Indx)._GrpMember(Ix).Substring(3))
                    Dim strType As String = pubVocabularyGrp(Indx)._GrpMember(Ix).Substring(0, 3)
                    Dim mem1 As String = getWord2(Lang1, strType, Ik)
                    Dim mem2 As String = getWord2(Lang21, strType, Ik)
                    Dim mem3 As String
                    If Lang22 <> -1 Then
                        mem3 = getWord2(Lang22, strType, Ik)
                    Else
                        mem3 = "-----"
                    End If
                    ' "***", "###" and "" mark a missing word. This count checks every column, as
                    ' the rows printed below do.
                    If mem1 <> "***" And mem1 <> "###" And mem1 <> "" And mem2 <> "***" And mem2 <> "###" And mem2 <> "" And mem3 <> "***" And mem3 <> "###" And mem3 <> "" Then Iz = Iz + 1
                Next
                ' A group is printed only if it belongs to this theme and has at least val
                ' complete entries; with val = 5, a group with 4 complete members is skipped,
                ' table count included.
                If pubVocabularyGrp(Indx)._GrpAllTheme = pubVocSubThemes(Iu, 1) And Iz >= val Then
                    intTabl(0) = intTabl(0) + 1
                    idxTitle(1) = pubVocabularyGrp(Indx)._GrpAllName(titGerEng)
                    ' The index sort key replaces umlauts and ß with plain letters, so "Küche"
                    ' sorts as "Kuche".
                    idxTitle(1) = Replace(idxTitle(1), "ä", "a").Replace("ö", "o").Replace("ü", "u").Replace("ß", "s")
                    idxTitle(1) = Replace(idxTitle(1), "Ä", "A").Replace("Ö", "O").Replace("Ü", "U")
                    idxTitle(2) = pubVocabularyGrp(Indx)._GrpAllName(titGerEng)
                    ' The displayed index form uses LaTeX accents instead, so "Küche" is shown as
                    ' K\"uche; makeidx reads the part before @ as the sort key and the part after
                    ' it as the printed text.
                    idxTitle(2) = Replace(idxTitle(2), "ä", "\" & c & "a").Replace("ö", "\" & c & "o").Replace("ü", "\" & c & "u").Replace("ß", "\ss{}")
                    idxTitle(2) = Replace(idxTitle(2), "Ä", "\" & c & "A").Replace("Ö", "\" & c & "O").Replace("Ü", "\" & c & "U")

                    ' The group fits if its rows plus about 3 lines of heading still stay under
                    ' the page capacity. Example for fontSize 1: T0 = 38 and Iz = 10 gives 51,
                    ' which is not under 50, so T0 restarts at 11.
                    If T0 + Iz + 3 < intHead(fontSize) Then
                        T0 = T0 + Iz + intRowTab(fontSize)
                        objWriter2.WriteLine("")
                        objWriter2.WriteLine("\vspace{0.5cm}")
                        objWriter2.WriteLine("")
                    Else
                        ' On overflow, the estimate restarts with this table alone; no \newpage is
                        ' written right after a section heading, so the heading is not left behind
                        ' on its own page.
                        T0 = Iz + intRowTab(fontSize)
                        If sect = False Then
                            objWriter2.WriteLine("")
                            objWriter2.WriteLine("\newpage")
                            objWriter2.WriteLine("")
                        End If
                    End If
                    ' The first group after a section heading is indented, and sect is cleared
                    ' right after, so later groups start flush.
                    subTheme = "" : If sect = True Then subTheme = "\hspace{0.4cm}"
                    objWriter2.WriteLine("")
                    objWriter2.WriteLine(subTheme & " " & pubVocabularyGrp(Indx)._GrpAllName(titGerEng))
                    objWriter2.WriteLine("")
                    objWriter2.WriteLine("\index{" & idxTitle(1) & "@" & idxTitle(2) & "}")
                    objWriter2.WriteLine("")

                    sect = False
                    ' Adds the group title's estimated height to T0, after the page-break decision
                    ' has been made.
                    T0 = T0 + intSubTheme(fontSize)

                    If Lang22 <> -1 Then
                        ' Three 5 cm columns or two 7.5 cm columns both total 15 cm, inside the 16
                        ' cm text width set in the preamble.
                        objWriter2.WriteLine("\begin{tabular}{|L{5cm}|L{5cm}|L{5cm}|} \hline")
                        objWriter2.WriteLine(Lang1Name(titGerEng) & " " & f & " " & Lang2Name(titGerEng) & " " & f & " " & Lang2Name1(titGerEng) & " \\ \hline")
                    Else
                        objWriter2.WriteLine("\begin{tabular}{|L{7.5cm}|L{7.5cm}|} \hline")
                        objWriter2.WriteLine(Lang1Name(titGerEng) & " " & f & " " & Lang2Name(titGerEng) & " \\ \hline")
                    End If
                    For Ix = 1 To Iw
                        Dim Ik As Long = CLng(pubVocabularyGrp(Indx)._GrpMember(Ix).Substring(3))
                        Dim strType As String = pubVocabularyGrp(Indx)._GrpMember(Ix).Substring(0, 3)
                        Dim mem1 As String = ""
                        ' The first column is read straight from the German or English field for
                        ' the type codes Nom, Ver and Adj; any other type code or language leaves
                        ' mem1 empty, and that row is dropped by the filter below.
                        If Lang1 = 1 Then
                            If strType = "Nom" Then
                                mem1 = pubVocabularyNom(Ik)._GerNomen
                            ElseIf strType = "Ver" Then
                                mem1 = pubVocabularyVer(Ik)._GerVerb
                            ElseIf strType = "Adj" Then
                                mem1 = pubVocabularyAdj(Ik)._GerAdjective
                            End If
                        ElseIf Lang1 = 2 Then
                            If strType = "Nom" Then
                                mem1 = pubVocabularyNom(Ik)._EngNomen
                            ElseIf strType = "Ver" Then
                                mem1 = pubVocabularyVer(Ik)._EngVerb
                            ElseIf strType = "Adj" Then
                                mem1 = pubVocabularyAdj(Ik)._EngAdjective
                            End If
                        End If
                        Dim mem2 As String = getWord2(Lang21, strType, Ik)
                        Dim mem3 As String
                        If Lang22 <> -1 Then
                            mem3 = getWord2(Lang22, strType, Ik)
                        Else
                            ' "-----" passes the missing-word filter, so two-column tables are not
                            ' emptied by the absent third language.
                            mem3 = "-----"
                        End If
                        If mem1 <> "***" And mem1 <> "###" And mem1 <> "" And mem2 <> "***" And mem2 <> "###" And mem2 <> "" And mem3 <> "***" And mem3 <> "###" And mem3 <> "" Then
                            ' Escapes the characters §, $, %, &, and # so they print literally
                            ' instead of being read as LaTeX syntax.
                            mem1 = mem1.Replace("§", "\§").Replace("$", "\$").Replace("%", "\%").Replace("&", "\&").Replace("#", "\#")
                            mem2 = mem2.Replace("§", "\§").Replace("$", "\$").Replace("%", "\%").Replace("&", "\&").Replace("#", "\#")
                            mem3 = mem3.Replace("§", "\§").Replace("$", "\$").Replace("%", "\%").Replace("&", "\&").Replace("#", "\#")
                            ' Only rows actually written are counted, so the returned word count
                            ' matches the printed tables.
                            longWor(0) = longWor(0) + 1
                            If Lang22 <> -1 Then
                                objWriter2.WriteLine(mem1 & " " & f & " " & lgR & mem2 & lgE & " " & f & " " & lgR1 & mem3 & lgE1 & " \\")
                            Else
                                objWriter2.WriteLine(mem1 & " " & f & " " & lgR & mem2 & lgE & " \\")
                            End If
                        End If
                    Next
                    objWriter2.WriteLine("\hline")
                    objWriter2.WriteLine("\end{tabular}")
                End If
            Next
            ' A new page follows each section's groups; after a chapter row chap stays True, so
            ' the first section continues on the chapter's page.
            If chap = False Then
                objWriter2.WriteLine("")
                objWriter2.WriteLine("\newpage")
                objWriter2.WriteLine("")
            End If
        Next

        objWriter2.WriteLine("")
        objWriter2.WriteLine("\newpage")
        objWriter2.WriteLine("")

        objWriter2.WriteLine("\section*{Seitenindex}")
        ' The starred section gets no contents entry of its own, so one is added by hand to list
        ' the index in the contents.
        objWriter2.WriteLine("\addcontentsline{toc}{section}{Seitenindex}")
        objWriter2.WriteLine("")
        objWriter2.WriteLine("\subsection*{Stichwortverzeichnis}")
        objWriter2.WriteLine("")
        objWriter2.WriteLine("\printindex")
        objWriter2.WriteLine("% geht mit TeXstudio nicht - mit TeXnicCenter erzeugen!!!")
        objWriter2.WriteLine("")
        objWriter2.WriteLine("\newpage")
        objWriter2.WriteLine("")
        objWriter2.WriteLine("\quad")
        objWriter2.WriteLine("")
        objWriter2.WriteLine("")
        objWriter2.WriteLine("\end{document}")
        objWriter2.WriteLine("")

        ' The writer must be closed, which flushes and releases the file, before replaceSpecChars
        ' processes the same path as both source and target.
        objWriter2.Close()
        replaceSpecChars(texFile, texFile)

        Dim book As ThemBook
        ' Element 0 of each array carries the totals that were counted during the export.
        book._Tables = intTabl
        book._Words = longWor

        Return book
    End Function


End Module
