' Writes a thematic vocabulary book as three LaTeX files from the subthemes and vocabulary groups
' already held in module arrays, one file per group class: group numbers starting with "F", with
' "G" or "D", and with "EF". The same preamble, title page and table of contents go into all three
' files first. Then each subtheme row writes a chapter or section heading into every file, and
' each matching group writes a table into its own file only. A running line count per file decides
' whether a table still fits on the current page or needs a \newpage. Finally the index and
' \end{document} are written, the files are closed and passed through replaceSpecChars, and table
' and row counts are returned.
Imports iTextSharp.text.xml
Imports System.IO
Imports System.Text
Imports iTextSharp.text
Imports iTextSharp.text.pdf
Imports iTextSharp.text.html

Partial Module TranslateEsperanto

    ''' <summary>
    ''' texFile must contain ".tex", or Substring gets a negative length and throws. fontSize must
    ''' be 0 to 2, because it indexes the height arrays. titGerEng is 1 for German or 2 for English
    ''' headings and babel language. Lang1 is labelled only for 1 or 2, Lang21 for 1 to 13, and
    ''' Lang22 for 1 to 13 or -1 for a two-column table. val is the minimum number of complete rows
    ''' a group needs to be printed.
    ''' </summary>
    Public Function exportGroupsBySubthemesTwoParts(ByVal texFile As String,
                                                    ByVal fontSize As Integer,
                                                    ByVal titGerEng As Integer,
                                                    ByVal Lang1 As Integer,
                                                    ByVal Lang21 As Integer,
                                                    ByVal Lang22 As Integer,
                                                    ByVal val As Integer
                                                   ) As ThemBook
        Dim append As Boolean
        Dim numMembers As Integer
        Dim docLang(2) As String
        Dim docLang2(2, 3) As String
        Dim numNivTit As String
        Dim startTitle(2) As String
        Dim texFiles(3) As String

        ' sw(1) to sw(3) hold the three writers, so the loops can reach a file through thmLang or
        ' ph.
        Dim sw(3) As StreamWriter
        Dim swg As StreamWriter
        Dim sw1 As StreamWriter
        Dim sw2 As StreamWriter

        Dim thmLang As Integer
        ' col1 is the double quote, put after a backslash to form LaTeX umlaut commands such as
        ' \"a. col2 is the ampersand, the tabular column separator.
        Dim col1 As Char = Convert.ToChar(34)
        Dim col2 As Char = Convert.ToChar(38)

        ' The page capacity in table lines for each fontSize shrinks as the font grows: 55 at
        ' 10pt, 50 at 11pt, 46 at 12pt.
        Dim maxLnsHgh(2) As Integer
        Dim tabHead(2) As Integer

        ' Index 0 holds the total over all files and indices 1 to 3 hold per-file counts that
        ' match the writer indices. countWdtOfTbl(ph) only holds the complete-row count of the
        ' group being examined and is reset for each group.
        Dim countTables(3) As Integer
        Dim countWdsOfTbl(3) As Long
        Dim countWdtOfTbl(3) As Integer

        Dim gr As Integer
        Dim thm As Integer
        Dim ph As Integer
        Dim lln As Integer
        Dim memIndex As Long
        Dim getLang1 As String
        Dim getLang21 As String
        Dim getLang22 As String

        Dim SubNameIndex(2) As String
        Dim equLan1 As String
        Dim equLan2 As String
        Dim equLang22 As String
        Dim equLang32 As String

        Dim currDT As Date = Date.Today.Date
        Dim currTime As Date
        Dim currDate As String = CStr(currDT.Day) + "." + CStr(currDT.Month) + "." + CStr(currDT.Year)
        Dim currClock As String

        Dim strType As String

        Dim nm As String

        Dim isChapter As Boolean
        Dim newSub As Boolean


        ' LnsOfSub(n) estimates the lines already used on file n's current page. chpHead, subHead
        ' and stdHead are the line costs charged for a chapter heading, a section heading and a
        ' group title.
        Dim LnsOfSub(3) As Integer
        Dim chpHead(2) As Integer
        Dim subHead(2) As Integer
        Dim stdHead(2) As Integer



        currTime = Now()
        currClock = Format(currTime.Hour, "00") + ":" + Format(currTime.Minute, "00") + ":" + Format(currTime.Second, "00")

        maxLnsHgh(0) = 55
        maxLnsHgh(1) = 50
        maxLnsHgh(2) = 46

        chpHead(0) = 16
        chpHead(1) = 15
        chpHead(2) = 14

        subHead(0) = 3
        subHead(1) = 3
        subHead(2) = 3

        stdHead(0) = 2
        stdHead(1) = 2
        stdHead(2) = 2

        tabHead(0) = 1
        tabHead(1) = 1
        tabHead(2) = 1

        Dim pureTexFile As String
        ' The output names come from the part before ".tex", so "book.tex" yields book1.tex,
        ' book2.tex and book3.tex.
        pureTexFile = texFile.Substring(0, texFile.IndexOf(".tex"))
        texFiles(1) = pureTexFile + "1.tex"
        texFiles(2) = pureTexFile + "2.tex"
        texFiles(3) = pureTexFile + "3.tex"


        docLang(1) = "german"
        docLang(2) = "english"

        startTitle(1) = "Thematischer Wortschatz"
        startTitle(2) = "Thematic Vocabulary"

        ' The first index is titGerEng and the second is the file number; the text becomes the
        ' level line of that file's title.
        docLang2(1, 1) = "Niveaus A1/A2/B1"
        docLang2(1, 2) = "Niveaus B2/C1/C2"
        docLang2(1, 3) = "Fachwörter"
        docLang2(2, 1) = "Niveaus A1/A2/B1"
        docLang2(2, 2) = "Niveaus B2/C1/C2"
        docLang2(2, 3) = "Technical Terms"


        ' Index 1 of each label array is the German name and index 2 the English name, chosen
        ' later by titGerEng. A language code outside the listed ones leaves its label empty.
        Dim inpLang1(2) As String
        Dim inpLang21(2) As String
        Dim inpLang22(2) As String
        If Lang1 = 1 Then
            inpLang1(1) = "Deutsch"
            inpLang1(2) = "German"
        ElseIf Lang1 = 2 Then
            inpLang1(1) = "Englisch"
            inpLang1(2) = "English"
        End If

        If Lang21 = 1 Then
            inpLang21(1) = "Deutsch"
            inpLang21(2) = "German"
        ElseIf Lang21 = 2 Then
            inpLang21(1) = "Englisch"
            inpLang21(2) = "English"
        ElseIf Lang21 = 3 Then
            inpLang21(1) = "Französisch"
            inpLang21(2) = "French"
        ElseIf Lang21 = 4 Then
            inpLang21(1) = "Spanisch"
            inpLang21(2) = "Spanish"
        ElseIf Lang21 = 5 Then
            inpLang21(1) = "Italienisch"
            inpLang21(2) = "Italian"
        ElseIf Lang21 = 6 Then
            inpLang21(1) = "Portugiesisch"
            inpLang21(2) = "Portoguese"
        ElseIf Lang21 = 7 Then
            inpLang21(1) = "Dänisch"
            inpLang21(2) = "Danish"
        ElseIf Lang21 = 8 Then
            inpLang21(1) = "Schwedisch"
            inpLang21(2) = "Swedish"
        ElseIf Lang21 = 9 Then
            inpLang21(1) = "Griechisch"
            inpLang21(2) = "Greek"
        ElseIf Lang21 = 10 Then
            inpLang21(1) = "Russisch"
            inpLang21(2) = "Russian"
        ElseIf Lang21 = 11 Then
            inpLang21(1) = "Polnisch"
            inpLang21(2) = "Polish"
        ElseIf Lang21 = 12 Then
            inpLang21(1) = "Kroatisch"
            inpLang21(2) = "Croatian"
        ElseIf Lang21 = 13 Then
            inpLang21(1) = "X-Sprache"
            inpLang21(2) = "X-Language"
        End If

        ' A Lang22 of -1 means no third language: its label is "-----" and the tables get two
        ' columns.
        If Lang22 = 1 Then
            inpLang22(1) = "Deutsch"
            inpLang22(2) = "German"
        ElseIf Lang22 = 2 Then
            inpLang22(1) = "Englisch"
            inpLang22(2) = "English"
        ElseIf Lang22 = 3 Then
            inpLang22(1) = "Französisch"
            inpLang22(2) = "French"
        ElseIf Lang22 = 4 Then
            inpLang22(1) = "Spanisch"
            inpLang22(2) = "Spanish"
        ElseIf Lang22 = 5 Then
            inpLang22(1) = "Italienisch"
            inpLang22(2) = "Italian"
        ElseIf Lang22 = 6 Then
            inpLang22(1) = "Portugiesisch"
            inpLang22(2) = "Portoguese"
        ElseIf Lang22 = 7 Then
            inpLang22(1) = "Dänisch"
            inpLang22(2) = "Danish"
        ElseIf Lang22 = 8 Then
            inpLang22(1) = "Schwedisch"
            inpLang22(2) = "Swedish"
        ElseIf Lang22 = 11 Then
            inpLang22(1) = "Polnisch"
            inpLang22(2) = "Polish"
        ElseIf Lang22 = 9 Then
            inpLang22(1) = "Griechisch"
            inpLang22(2) = "Greek"
        ElseIf Lang22 = 10 Then
            inpLang22(1) = "Russisch"
            inpLang22(2) = "Russian"
        ElseIf Lang22 = 12 Then
            inpLang22(1) = "Kroatisch"
            inpLang22(2) = "Croatian"
        ElseIf Lang22 = 13 Then
            inpLang22(1) = "X-Sprache"
            inpLang22(2) = "X-Language"
        ElseIf Lang22 = -1 Then
            inpLang22(1) = "-----"
            inpLang22(2) = "-----"
        End If

        ' Greek and Russian cells are wrapped in \foreignlanguage so babel switches script for
        ' that cell. For other languages the wrappers are empty strings, so rows concatenate
        ' unchanged.
        If Lang21 = 9 Then
            equLan1 = "\foreignlanguage{greek}{"
            equLan2 = "}"
        ElseIf Lang21 = 10 Then
            equLan1 = "\foreignlanguage{russian}{"
            equLan2 = "}"
        Else
            equLan1 = ""
            equLan2 = ""
        End If
        If Lang22 = 9 Then
            equLang22 = "\foreignlanguage{greek}{"
            equLang32 = "}"
        ElseIf Lang22 = 10 Then
            equLang22 = "\foreignlanguage{russian}{"
            equLang32 = "}"
        Else
            equLang22 = ""
            equLang32 = ""
        End If
        ' The message is only informational and the export carries on.
        If Lang21 = 13 Or Lang22 = 13 Then
            MsgBox("Please use on your own appropriate LaTeX package for Any-Language!" _
                 & " Cyrillic letters need environment \" + "foreignlanguage{russian}{word}.", MsgBoxStyle.Information, "LaTeX Header: \" _
                 & "usepackage")
        End If

        ' With append False each StreamWriter overwrites an existing file, and UTF-8 matches the
        ' "% !TeX encoding" line written into the header.
        append = False
        sw1 = New StreamWriter(texFiles(1), append, System.Text.Encoding.UTF8)
        sw2 = New StreamWriter(texFiles(2), append, System.Text.Encoding.UTF8)
        swg = New StreamWriter(texFiles(3), append, System.Text.Encoding.UTF8)
        sw(1) = sw1
        sw(2) = sw2
        sw(3) = swg


        ' The preamble is the same in all three files except for the title's level text, taken
        ' from docLang2(titGerEng, thmLang).
        For thmLang = 1 To 3

            numNivTit = "Niveau"

            If thmLang = 1 Then
                numNivTit = docLang2(titGerEng, 1)
            ElseIf thmLang = 2 Then
                numNivTit = docLang2(titGerEng, 2)
            ElseIf thmLang = 3 Then
                numNivTit = docLang2(titGerEng, 3)
            End If


            ' "1" + CStr(fontSize) gives 10pt for 0, 11pt for 1 and 12pt for 2.
            sw(thmLang).WriteLine("\documentclass[1" + CStr(fontSize) + "pt,twoside]{report}")
            sw(thmLang).WriteLine("% created by Cynezo at " + currDate + " at " + currClock)
            sw(thmLang).WriteLine("% !TeX encoding = UTF-8")
            sw(thmLang).WriteLine("% compiling with LuaLaTeX or XeLaTeX recommended")

            ' Greek or Russian in either column needs the OT2 encoding beside T1 plus the matching
            ' babel option. docLang(titGerEng) is listed last, so it becomes babel's main document
            ' language.
            If Lang21 = 9 Or Lang22 = 9 Then
                sw(thmLang).WriteLine("\usepackage[OT2,T1]{fontenc}")
                ' Russian cells beside Greek ones need babel's russian as well.
                If Lang21 = 10 Or Lang22 = 10 Then
                    sw(thmLang).WriteLine("\usepackage[greek,russian," + docLang(titGerEng) + "]{babel}")
                Else
                    sw(thmLang).WriteLine("\usepackage[greek," + docLang(titGerEng) + "]{babel}")
                End If
            ElseIf Lang21 = 10 Or Lang22 = 10 Then
                sw(thmLang).WriteLine("\usepackage[OT2,T1]{fontenc}")
                sw(thmLang).WriteLine("\usepackage[russian," + docLang(titGerEng) + "]{babel}")
            Else
                sw(thmLang).WriteLine("\usepackage[" + docLang(titGerEng) + "]{babel}")

            End If

            sw(thmLang).WriteLine("% \usepackage{" + docLang(titGerEng) + "}")
            sw(thmLang).WriteLine("% \usepackage[ngerman]{babel}")
            sw(thmLang).WriteLine("% \usepackage[T1]{fontenc}")
            sw(thmLang).WriteLine("% \usepackage[latin1]{inputenc}")
            sw(thmLang).WriteLine("\usepackage{makeidx}")
            sw(thmLang).WriteLine("\usepackage{tabularx}")
            sw(thmLang).WriteLine("\usepackage{graphicx}")
            sw(thmLang).WriteLine("\usepackage{graphics}")
            sw(thmLang).WriteLine("\usepackage{lscape}")
            sw(thmLang).WriteLine("\usepackage{pdflscape}")
            sw(thmLang).WriteLine("")

            sw(thmLang).WriteLine("% \pagestyle{empty}")
            sw(thmLang).WriteLine("% \thispagestyle{empty}")
            sw(thmLang).WriteLine("")

            sw(thmLang).WriteLine("% Seitenlayout")
            sw(thmLang).WriteLine("\setlength{\oddsidemargin}{0.00cm}")
            sw(thmLang).WriteLine("\setlength{\evensidemargin}{-0.80cm}")
            sw(thmLang).WriteLine("\setlength{\textwidth}{16.0cm}")
            sw(thmLang).WriteLine("\addtolength{\topmargin}{-2cm}")
            sw(thmLang).WriteLine("\setlength{\textheight}{24cm}")
            sw(thmLang).WriteLine("\setlength{\headheight}{0.5cm}")
            sw(thmLang).WriteLine("\setlength{\headsep}{0.5cm}")
            sw(thmLang).WriteLine("\setlength{\topskip}{1cm}")
            sw(thmLang).WriteLine("\setlength{\footskip}{2cm}")
            sw(thmLang).WriteLine("%\setlength{\footheight}{1cm}")
            sw(thmLang).WriteLine("")

            sw(thmLang).WriteLine("% Tabellenspalten (tabularx)")
            sw(thmLang).WriteLine("\newcolumntype{L}[1]{>{\raggedright\arraybackslash}p{#1}}")
            sw(thmLang).WriteLine("\newcolumntype{C}[1]{>{\centering\arraybackslash}p{#1}}")
            sw(thmLang).WriteLine("\newcolumntype{R}[1]{>{\raggedleft\arraybackslash}p{#1}}")
            sw(thmLang).WriteLine("")

            sw(thmLang).WriteLine("% Absatzabstand")
            sw(thmLang).WriteLine("\setlength{\parskip}{1ex plus0.5ex minus0.2ex}")
            sw(thmLang).WriteLine("")

            sw(thmLang).WriteLine("% Numerierung")
            sw(thmLang).WriteLine("\setcounter{secnumdepth}{4}")
            sw(thmLang).WriteLine("")

            ' The title puts the book name and level on one line and the three column languages on
            ' the next, separated by \\.
            sw(thmLang).WriteLine("\title{" + startTitle(titGerEng) + " " + numNivTit + " \\")
            sw(thmLang).WriteLine("       " + inpLang1(titGerEng) + " - " + inpLang21(titGerEng) + " - " + inpLang22(titGerEng) + "\\")
            sw(thmLang).WriteLine("       generated with Cynezo 6.0}")
            sw(thmLang).WriteLine("\author{Erika Beispiel}")
            sw(thmLang).WriteLine("\date{Version 1.0 \\")
            sw(thmLang).WriteLine("      Mai 2017}")
            sw(thmLang).WriteLine("")
            sw(thmLang).WriteLine("")

            sw(thmLang).WriteLine("% Seitenindex")
            sw(thmLang).WriteLine("\makeindex")
            sw(thmLang).WriteLine("")
            sw(thmLang).WriteLine("")

            sw(thmLang).WriteLine("\begin{document}")
            sw(thmLang).WriteLine("")
            sw(thmLang).WriteLine("\maketitle")
            sw(thmLang).WriteLine("")
            sw(thmLang).WriteLine("")

            sw(thmLang).WriteLine("% Inhaltsverzeichnis")
            sw(thmLang).WriteLine("\newpage")
            sw(thmLang).WriteLine("")
            sw(thmLang).WriteLine("\quad")
            sw(thmLang).WriteLine("")
            sw(thmLang).WriteLine("\thispagestyle{empty}")
            sw(thmLang).WriteLine("")


            sw(thmLang).WriteLine("\newpage")
            sw(thmLang).WriteLine("")
            ' The page counter is reset after the blank page, so the table of contents starts at
            ' page 1.
            sw(thmLang).WriteLine("\setcounter{page}{1}")
            sw(thmLang).WriteLine("% S.1")
            sw(thmLang).WriteLine("\tableofcontents")
            sw(thmLang).WriteLine("")
            sw(thmLang).WriteLine("")

            sw(thmLang).WriteLine("%\null")
            sw(thmLang).WriteLine("\newpage")
            sw(thmLang).WriteLine("")

        Next

        countTables(0) = 0
        countTables(1) = 0
        countTables(2) = 0
        countTables(3) = 0
        countWdsOfTbl(0) = 0
        countWdsOfTbl(1) = 0
        countWdsOfTbl(2) = 0
        countWdsOfTbl(3) = 0
        LnsOfSub(1) = 0
        LnsOfSub(2) = 0
        LnsOfSub(3) = 0

        ' Each subtheme row imported produces a chapter or a section in all three files, even
        ' where a file gets no table under it.
        For thm = 1 To CInt(pubVocSubThemes(0, 0))

            ' Column 1 is the subtheme key that groups are matched against, and a leading "-"
            ' marks a chapter row. Headings use column titGerEng + 1.
            If pubVocSubThemes(thm, 1).StartsWith("-") Then

                isChapter = True


                For thmLang = 1 To 3
                    ' In the report class \chapter starts a new page, so every file's line count
                    ' restarts at the chapter heading cost.
                    LnsOfSub(thmLang) = chpHead(fontSize)
                    sw(thmLang).WriteLine("")
                    sw(thmLang).WriteLine("\chapter{" + pubVocSubThemes(thm, titGerEng + 1) + "}")
                    sw(thmLang).WriteLine("")
                Next

            Else

                ' newSub marks the first table after a section heading: that table gets an
                ' indented title and no forced \newpage even if the count overflows. The flag is
                ' shared by the three files and is cleared by the first table written into any of
                ' them.
                newSub = True
                For thmLang = 1 To 3
                    ' A section right after a chapter shares the chapter's page, so its cost is
                    ' added. Otherwise the previous section ended with a \newpage and the count
                    ' restarts.
                    If isChapter Then
                        LnsOfSub(thmLang) = LnsOfSub(thmLang) + subHead(fontSize)
                    Else
                        LnsOfSub(thmLang) = subHead(fontSize)
                    End If
                    sw(thmLang).WriteLine("")
                    sw(thmLang).WriteLine("\section{" + pubVocSubThemes(thm, titGerEng + 1) + "}")
                    sw(thmLang).WriteLine("")
                Next
                isChapter = False

            End If

            ' All groups loaded are scanned for every subtheme.
            For gr = 1 To countVocGroup

                ' _GrpMember(0) holds the member count as text. Entries 1 to n are a three-letter
                ' type code followed by an index, so "Nom42" gives strType "Nom" and memIndex 42.
                numMembers = CInt(pubVocabularyGrp(gr)._GrpMember(0))

                ' ph selects the target file. A group number matching none of the prefixes keeps
                ' the ph of the previous group.
                If pubVocabularyGrp(gr)._GrpNumber.StartsWith("F") Then
                    ph = 1
                ElseIf pubVocabularyGrp(gr)._GrpNumber.StartsWith("G") Or
                       pubVocabularyGrp(gr)._GrpNumber.StartsWith("D") Then
                    ph = 2
                ElseIf pubVocabularyGrp(gr)._GrpNumber.StartsWith("EF") Then
                    ph = 3
                End If

                countWdtOfTbl(ph) = 0


                ' Counts complete rows before anything is written, so the group can be filtered by
                ' val and its height is known for page fitting. Like the rows written below, it
                ' needs a word in every column.
                For lln = 1 To numMembers
                    memIndex = CLng(pubVocabularyGrp(gr)._GrpMember(lln).Substring(3))
                    strType = pubVocabularyGrp(gr)._GrpMember(lln).Substring(0, 3)

                    ' A value of "***", "###" or empty in any column makes the row incomplete,
                    ' both in this count and in the writing loop below.
                    getLang1 = getWord2(Lang1, strType, memIndex)
                    getLang21 = getWord2(Lang21, strType, memIndex)
                    If Not Lang22 = -1 Then
                        getLang22 = getWord2(Lang22, strType, memIndex)
                    Else
                        getLang22 = "-----"
                    End If

                    If (getLang1 <> "***") And
                       (getLang1 <> "###") And
                       (getLang1 <> "") And
                       (getLang21 <> "***") And
                       (getLang21 <> "###") And
                       (getLang21 <> "") And
                       (getLang22 <> "***") And
                       (getLang22 <> "###") And
                       (getLang22 <> "") Then
                        countWdtOfTbl(ph) = countWdtOfTbl(ph) + 1
                    End If

                Next

                ' A group is printed only under the subtheme whose key equals its theme and only
                ' with at least val complete rows. A val of 0 or less prints every matching group,
                ' even one with no rows.
                If pubVocabularyGrp(gr)._GrpAllTheme = pubVocSubThemes(thm, 1) And
                    countWdtOfTbl(ph) >= val Then
                    countTables(0) = countTables(0) + 1         'total number
                    countTables(ph) = countTables(ph) + 1

                    ' The index entry uses makeindex's key@entry form. SubNameIndex(1) is the sort
                    ' key, with umlauts folded to plain letters and ß to s. SubNameIndex(2) is the
                    ' printed form with \"a-style commands and \ss{}. For example, "Küche" sorts
                    ' as "Kuche" and prints as K\"uche.
                    SubNameIndex(1) = pubVocabularyGrp(gr)._GrpAllName(titGerEng)
                    SubNameIndex(1) = Replace(SubNameIndex(1), "ä", "a").Replace("ö", "o").Replace("ü", "u").Replace("ß", "s")
                    SubNameIndex(1) = Replace(SubNameIndex(1), "Ä", "A").Replace("Ö", "O").Replace("Ü", "U")
                    SubNameIndex(2) = pubVocabularyGrp(gr)._GrpAllName(titGerEng)
                    SubNameIndex(2) = Replace(SubNameIndex(2), "ä", "\" + CStr(col1) + "a").Replace("ö", "\" + CStr(col1) + "o").Replace("ü", "\" + CStr(col1) + "u").Replace("ß", "\ss{}")
                    SubNameIndex(2) = Replace(SubNameIndex(2), "Ä", "\" + CStr(col1) + "A").Replace("Ö", "\" + CStr(col1) + "O").Replace("Ü", "\" + CStr(col1) + "U")

                    ' At fontSize 1 with LnsOfSub 15 and a 20-row group, 15+20+3=38 is below 50,
                    ' so the table stays on the page and the count becomes 36, then 38 after the
                    ' title cost. A following 12-row group gives 38+12+3=53, which does not fit.
                    If LnsOfSub(ph) + countWdtOfTbl(ph) + 3 <
                        maxLnsHgh(fontSize) Then

                        LnsOfSub(ph) = LnsOfSub(ph) + countWdtOfTbl(ph) + tabHead(fontSize)
                        sw(ph).WriteLine("")
                        sw(ph).WriteLine("\vspace{0.5cm}")
                        sw(ph).WriteLine("")
                    Else
                        ' On overflow the count restarts with this table alone, and a page break
                        ' is written unless this is the first table after a section heading.
                        LnsOfSub(ph) = countWdtOfTbl(ph) + tabHead(fontSize)
                        If Not newSub Then
                            sw(ph).WriteLine("")
                            sw(ph).WriteLine("\newpage")
                            sw(ph).WriteLine("")
                        End If
                    End If

                    ' Only the first group title under a new section is indented.
                    nm = ""
                    If newSub Then
                        nm = "\hspace{0.4cm}"
                    End If

                    sw(ph).WriteLine("")
                    sw(ph).WriteLine(nm + " " + pubVocabularyGrp(gr)._GrpAllName(titGerEng))
                    sw(ph).WriteLine("")

                    sw(ph).WriteLine("\index{" + SubNameIndex(1) + "@" + SubNameIndex(2) + "}")
                    sw(ph).WriteLine("")

                    newSub = False
                    ' The title cost is charged after the fit test, so the test itself does not
                    ' include it.
                    LnsOfSub(ph) = LnsOfSub(ph) + stdHead(fontSize)

                    ' Three 5cm columns or two 7.5cm columns both total 15cm, inside the 16cm text
                    ' width. The first row holds the language labels.
                    If Not Lang22 = -1 Then
                        sw(ph).WriteLine("\begin{tabular}{|L{5cm}|L{5cm}|L{5cm}|} \hline")
                        sw(ph).WriteLine(inpLang1(titGerEng) + " " + col2 + " " + inpLang21(titGerEng) + " " + col2 + " " + inpLang22(titGerEng) + " \\ \hline")
                    Else
                        sw(ph).WriteLine("\begin{tabular}{|L{7.5cm}|L{7.5cm}|} \hline")
                        sw(ph).WriteLine(inpLang1(titGerEng) + " " + col2 + " " + inpLang21(titGerEng) + " \\ \hline")
                    End If

                    For lln = 1 To numMembers
                        memIndex = CLng(pubVocabularyGrp(gr)._GrpMember(lln).Substring(3))
                        strType = pubVocabularyGrp(gr)._GrpMember(lln).Substring(0, 3)
                        getLang1 = ""
                        ' The first-column word is read directly from the noun, verb or adjective
                        ' record, using the German field for Lang1 1 and the English field for 2.
                        ' Any other type code or Lang1 leaves it empty, so the row is skipped.
                        If Lang1 = 1 Then
                            If strType = "Nom" Then
                                getLang1 = pubVocabularyNom(memIndex)._GerNomen
                            ElseIf strType = "Ver" Then
                                getLang1 = pubVocabularyVer(memIndex)._GerVerb
                            ElseIf strType = "Adj" Then
                                getLang1 = pubVocabularyAdj(memIndex)._GerAdjective
                            End If
                        ElseIf Lang1 = 2 Then
                            If strType = "Nom" Then
                                getLang1 = pubVocabularyNom(memIndex)._EngNomen
                            ElseIf strType = "Ver" Then
                                getLang1 = pubVocabularyVer(memIndex)._EngVerb
                            ElseIf strType = "Adj" Then
                                getLang1 = pubVocabularyAdj(memIndex)._EngAdjective
                            End If
                        End If

                        getLang21 = getWord2(Lang21, strType, memIndex)
                        If Not Lang22 = -1 Then
                            getLang22 = getWord2(Lang22, strType, memIndex)
                        Else
                            getLang22 = "-----"
                        End If


                        If (getLang1 <> "***") And
                           (getLang1 <> "###") And
                           (getLang1 <> "") And
                           (getLang21 <> "***") And
                           (getLang21 <> "###") And
                           (getLang21 <> "") And
                           (getLang22 <> "***") And
                           (getLang22 <> "###") And
                           (getLang22 <> "") Then

                            ' The LaTeX special characters §, $, %, & and # are escaped with a
                            ' backslash, and other characters are left as they are.
                            getLang1 = getLang1.Replace("§", "\§").Replace("$", "\$").Replace("%", "\%").Replace("&", "\&").Replace("#", "\#")
                            getLang21 = getLang21.Replace("§", "\§").Replace("$", "\$").Replace("%", "\%").Replace("&", "\&").Replace("#", "\#")
                            getLang22 = getLang22.Replace("§", "\§").Replace("$", "\$").Replace("%", "\%").Replace("&", "\&").Replace("#", "\#")

                            ' These counters add one per written row, both in total and for the
                            ' file, not one per word.
                            countWdsOfTbl(0) = countWdsOfTbl(0) + 1
                            countWdsOfTbl(ph) = countWdsOfTbl(ph) + 1
                            If Not Lang22 = -1 Then
                                sw(ph).WriteLine(getLang1 + " " + col2 + " " + equLan1 + getLang21 + equLan2 + " " + col2 + " " + equLang22 + getLang22 + equLang32 + " \\")
                            Else
                                sw(ph).WriteLine(getLang1 + " " + col2 + " " + equLan1 + getLang21 + equLan2 + " \\")

                            End If
                        End If

                    Next
                    ' Rows end only with \\, so horizontal rules appear only under the header and
                    ' at the table's end.
                    sw(ph).WriteLine("\hline")
                    sw(ph).WriteLine("\end{tabular}")
                End If
            Next

            ' isChapter stays true only when this row was a chapter. So every section ends with a
            ' \newpage in all three files, while a chapter row lets the next section share its
            ' page.
            If Not isChapter Then

                For thmLang = 1 To 3
                    sw(thmLang).WriteLine("")
                    sw(thmLang).WriteLine("\newpage")
                    sw(thmLang).WriteLine("")
                Next

            End If

        Next


        ' Each file ends with an index section listed in the contents, \printindex for makeindex
        ' output, and \end{document}. Closing the writer flushes it to disk.
        For thmLang = 1 To 3

            sw(thmLang).WriteLine("")
            sw(thmLang).WriteLine("\newpage")
            sw(thmLang).WriteLine("")

            sw(thmLang).WriteLine("\section*{Seitenindex}")
            sw(thmLang).WriteLine("\addcontentsline{toc}{section}{Seitenindex}")
            sw(thmLang).WriteLine("")
            sw(thmLang).WriteLine("\subsection*{Stichwortverzeichnis}")
            sw(thmLang).WriteLine("")
            sw(thmLang).WriteLine("\printindex")
            sw(thmLang).WriteLine("% geht mit TeXstudio nicht - mit TeXnicCenter erzeugen!!!")
            sw(thmLang).WriteLine("")

            sw(thmLang).WriteLine("\newpage")
            sw(thmLang).WriteLine("")
            sw(thmLang).WriteLine("\quad")
            sw(thmLang).WriteLine("")
            sw(thmLang).WriteLine("")

            sw(thmLang).WriteLine("\end{document}")
            sw(thmLang).WriteLine("")
            sw(thmLang).Close()
        Next

        ' replaceSpecChars runs only after all three writers are closed, so it gets the complete
        ' files, each passed as both source and target path.
        For thmLang = 1 To 3
            replaceSpecChars(texFiles(thmLang), texFiles(thmLang))
        Next

        ' The function result is a ThemBook whose arrays hold totals at index 0 and per-file
        ' counts at indices 1 to 3.
        exportGroupsBySubthemesTwoParts._Tables = countTables
        exportGroupsBySubthemesTwoParts._Words = countWdsOfTbl

    End Function


End Module
