Imports Cynezo

''' <summary>
''' Each test starts from StartCynezo, either directly or through ImportGroups, and then imports
''' translations or semantic groups or writes the groups as LaTeX tables.
''' </summary>
Public Class CynezoVocabularyTests

    ''' <summary>
    ''' Creates a new folder under the temporary path; every caller removes it with
    ''' Directory.Delete(folder, True).
    ''' </summary>
    Private Shared Function TempFolder() As String
        Dim folder As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())
        Directory.CreateDirectory(folder)
        Return folder
    End Function

    ''' <summary>
    ''' Imports the README's group file: group F001 (dog, cat) under the section A/01.1 of the
    ''' chapter -A/01, whose German title holds ő, Ő, Ģ and ģ.
    ''' </summary>
    Private Shared Sub ImportGroups(folder As String)
        Dim groupFile As String = Path.Combine(folder, "groups.txt")
        ' The "Semantic groups" part holds tab-separated rows of group number, section, x, German
        ' title and English title, closed by "END-----". In the "Subthemes" part, the "-A/01" line
        ' is the chapter and the row after "--------" is its section.
        File.WriteAllLines(groupFile, {"Semantic groups", "F001" & vbTab & "A/01.1" & vbTab & "x" & vbTab & "Haustiere für Kinder" & vbTab & "Pets",
                                       "END-----", "Subthemes", "-A/01" & vbTab & "x" & vbTab & "Tiere" & vbTab & "Animals",
                                       "--------", "A/01.1" & vbTab & "x" & vbTab & "Győr, Őrség, Ģipka, Jelģava" & vbTab & "Pets", "END-----"})
        ' StartCynezo runs after the file is written and before the import, so the groups go into
        ' freshly loaded vocabulary.
        StartCynezo()
        Assert.True(importSemanticGroupAll(groupFile, 0))
    End Sub

    <Fact>
    Public Sub ImportTranslationFileFillsTheAnyColumn()
        StartCynezo()
        Dim folder As String = TempFolder()
        Dim importFile As String = Path.Combine(folder, "any.txt")
        ' After the header come the language code and name, a title, and then rows of index, word
        ' kind, word number, English word and translation. The double space in row 1 collapses
        ' into the single space of the stored "hunda besto".
        File.WriteAllLines(importFile, {"#CynezoImportFile#", "xx Xlingvo", "Xlingvo (test)", "1 Nom 1 dog hunda  besto", "2 Nom 2 cat ***"})
        ' The import overwrites language slot 13, which Finally restores together with noun 1's
        ' translation, since the next test expects "***" there.
        Dim language As String = pubLanguage(13)
        Watch()
        Dim count As Long = importAnyFromTextFile(importFile, 0)
        Done()
        Try
            ' Row 2 carries only "***" and is not counted.
            Assert.Equal(1, count)
            Assert.Equal("hunda besto", pubVocabularyNom(1)._AnyNomen)
            Assert.Equal("***", pubVocabularyNom(2)._AnyNomen)
            Assert.Equal("xx Xlingvo", pubLanguage(13))
            Assert.Equal("xx", pubImpLang)
            Assert.Equal({"Start Run-Time Import"}, Titles)
        Finally
            pubVocabularyNom(1)._AnyNomen = "***"
            pubLanguage(13) = language
            Directory.Delete(folder, True)
        End Try
    End Sub

    <Fact>
    Public Sub ImportWithoutHeaderTakesNothing()
        StartCynezo()
        Dim folder As String = TempFolder()
        Dim importFile As String = Path.Combine(folder, "any.txt")
        ' A header other than "#CynezoImportFile#" rejects the whole file.
        File.WriteAllLines(importFile, {"#CynezoImport#", "xx Xlingvo", "Xlingvo", "1 Nom 1 dog hundi"})
        Watch()
        Dim count As Long = importAnyFromTextFile(importFile, 0)
        Done()
        Directory.Delete(folder, True)
        Assert.Equal(0, count)
        Assert.Equal("***", pubVocabularyNom(1)._AnyNomen)
        Assert.Equal({"Special Text File Format"}, Titles)
    End Sub

    <Fact>
    Public Sub ImportReachesWordsWithoutGermanWord()
        StartCynezo()
        Dim folder As String = TempFolder()
        ' An English noun, with *** in the other columns as the converters write it
        Dim children As String = String.Concat({"Ger", "Esp", "Eng", "Fra", "Spa", "Ita", "Por", "Dan", "Swe", "Gre", "Rus", "Pol", "Cro", "Syn", "Kon", "Any"}.Select(
            Function(l) "<Nom" & l & ">" & If(l = "Eng", "tree", If(l = "Esp", "arbo", "***")) & "</Nom" & l & ">"))
        File.WriteAllText(Path.Combine(folder, "voca.xml"), "<Esperanto><Nomen Nr=""1"" Niv=""A1"" Thm=""06"" Grp=""-"">" & children & "</Nomen></Esperanto>")
        Dim named As String = pubVocabularyFile2
        Dim language As String = pubLanguage(13)
        ' Pointing the additional vocabulary file here makes readVocabulary("addition") append
        ' this single noun; the former path and language slot are restored afterwards.
        pubVocabularyFile2 = Path.Combine(folder, "voca.xml")
        Watch()
        Assert.True(readVocabulary("addition"))
        ' After the read, countVocNomen is the new noun's number, so the import row targets that
        ' noun.
        File.WriteAllLines(Path.Combine(folder, "any.txt"), {"#CynezoImportFile#", "xx Xlingvo", "Xlingvo", "1 Nom " & countVocNomen & " tree arba"})
        Dim count As Long = importAnyFromTextFile(Path.Combine(folder, "any.txt"), 0)
        Done()
        pubVocabularyFile2 = named
        pubLanguage(13) = language
        Directory.Delete(folder, True)
        Assert.Equal(1, count)
        Assert.Equal("arba", pubVocabularyNom(countVocNomen)._AnyNomen)
        Assert.Equal({"Start Run-Time Import"}, Titles)
    End Sub

    <Fact>
    Public Sub ExportWritesChaptersSectionsAndGroupTables()
        Dim folder As String = TempFolder()
        ImportGroups(folder)
        Dim texFile As String = Path.Combine(folder, "groups.tex")
        ' German titles, English and German columns, at least one row
        Dim book As ThemBook = exportGroupsBySubthemes(texFile, 1, 1, 2, 1, -1, 1)
        Dim tex As String = File.ReadAllText(texFile)
        ' Index 0 of the returned counts holds one table with the two words dog and cat.
        Assert.Equal(1, book._Tables(0))
        Assert.Equal(2, book._Words(0))
        Assert.Contains("\documentclass[11pt,twoside]{report}", tex)
        Assert.Contains("\usepackage[german]{babel}", tex)
        Assert.Contains("\chapter{Tiere}", tex)
        ' Accented letters become LaTeX accent commands: ő becomes \H{o}, é becomes \'{e}, Ģ
        ' becomes \c{G} and ģ becomes \'{g}.
        Assert.Contains("\section{Gy\H{o}r, \H{O}rs\'{e}g, \c{G}ipka, Jel\'{g}ava}", tex)
        ' ü becomes \"u, with the doubled quote being VB string escaping.
        Assert.Contains(" Haustiere f\""ur Kinder", tex)
        Dim n As String = Environment.NewLine
        Assert.Contains("\begin{tabular}{|L{7.5cm}|L{7.5cm}|} \hline" & n & "Englisch & Deutsch \\ \hline" & n & "dog & Hund \\" & n & "cat & Katze \\" & n & "\hline", tex)
        ' A group with fewer complete rows than asked for is left out.
        Assert.Equal(0, exportGroupsBySubthemes(texFile, 1, 1, 2, 1, -1, 3)._Tables(0))
        Assert.DoesNotContain("\begin{tabular}", File.ReadAllText(texFile))
        Directory.Delete(folder, True)
    End Sub

    <Fact>
    Public Sub ExportInThreePartsWritesThreeFiles()
        Dim folder As String = TempFolder()
        ImportGroups(folder)
        ' From "book.tex", the three files book1.tex, book2.tex and book3.tex are written.
        Dim book As ThemBook = exportGroupsBySubthemesTwoParts(Path.Combine(folder, "book.tex"), 0, 2, 1, 2, -1, 1)
        ' The empty entry at index 0 lets tex(n) match bookn.tex.
        Dim tex() As String = {"", File.ReadAllText(Path.Combine(folder, "book1.tex")), File.ReadAllText(Path.Combine(folder, "book2.tex")), File.ReadAllText(Path.Combine(folder, "book3.tex"))}
        ' Here element 0 equals the sum of the three parts, because the group's one table and two
        ' words all land in part 1.
        Assert.Equal({1, 1, 0, 0}, book._Tables)
        Assert.Equal({2L, 2L, 0L, 0L}, book._Words)
        ' Every file holds every chapter and section; a group's table goes to the file of its level.
        For part As Integer = 1 To 3
            Assert.Contains("\usepackage[english]{babel}", tex(part))
            Assert.Contains("\chapter{Animals}", tex(part))
            Assert.Contains("\section{Pets}", tex(part))
        Next
        Assert.Contains("Niveaus A1/A2/B1", tex(1))
        Assert.Contains("Technical Terms", tex(3))
        Assert.Contains("Hund & dog \\", tex(1))
        Assert.DoesNotContain("\begin{tabular}", tex(2) & tex(3))
        Directory.Delete(folder, True)
    End Sub

    <Fact>
    Public Sub ExportsWithGreekAndRussianLoadBothInBabel()
        Dim folder As String = TempFolder()
        ImportGroups(folder)
        ' Nouns 1 and 2 get Greek and Russian words, which Finally sets back to "***" because the
        ' vocabulary is shared.
        pubVocabularyNom(1)._GreNomen = "σκύλος" : pubVocabularyNom(1)._RusNomen = "собака"
        pubVocabularyNom(2)._GreNomen = "γάτα" : pubVocabularyNom(2)._RusNomen = "кошка"
        Try
            ' German first column, Greek and Russian columns
            Assert.Equal(2L, exportGroupsBySubthemes(Path.Combine(folder, "groups.tex"), 1, 1, 1, 9, 10, 1)._Words(0))
            Dim tex As String = File.ReadAllText(Path.Combine(folder, "groups.tex"))
            Assert.Contains("\usepackage[greek,russian,german]{babel}", tex)
            ' Greek is written in Latin letters, so σκύλος becomes sk'uloc, and Russian becomes
            ' sobaka, each wrapped in \foreignlanguage.
            Assert.Contains("Hund & \foreignlanguage{greek}{sk'uloc} & \foreignlanguage{russian}{sobaka} \\", tex)
            Assert.Equal(2L, exportGroupsBySubthemesTwoParts(Path.Combine(folder, "book.tex"), 1, 2, 1, 10, 9, 1)._Words(0))
            ' With the column codes given as 10 and 9, the babel list still names greek before
            ' russian, followed by english.
            Assert.Contains("\usepackage[greek,russian,english]{babel}", File.ReadAllText(Path.Combine(folder, "book1.tex")))
        Finally
            pubVocabularyNom(1)._GreNomen = "***" : pubVocabularyNom(1)._RusNomen = "***"
            pubVocabularyNom(2)._GreNomen = "***" : pubVocabularyNom(2)._RusNomen = "***"
            Directory.Delete(folder, True)
        End Try
    End Sub

End Class
