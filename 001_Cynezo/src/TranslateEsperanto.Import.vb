' Loads language-flag pairs and imports vocabulary translations and semantic-group names from text
' files into the module's shared public arrays. initFlagInfo fills pubFlagInfo from a
' colon-separated list. importAnyFromTextFile reads a headed word list into the free translation
' slots of each vocabulary array, and for every accepted word it raises the per-type count and,
' through getNiveau and getNivInd, the per-level count. importSemanticGroupAll reads a
' tab-separated file with marked sections into the group and sub-theme tables. The vocabulary and
' group arrays and their counts must be loaded before either import runs. On their normal path the
' file readers end by setting the current directory back to the application startup path.
Imports System.IO
Imports iTextSharp.text
Imports iTextSharp.text.pdf

Partial Module TranslateEsperanto

    ''' <summary>
    ''' Reads lang2flag.txt line by line and stores the text before the first colon in row 1 and the
    ''' text after it in row 2 of pubFlagInfo, with the entry count kept as text in pubFlagInfo(0,
    ''' 0).
    ''' </summary>
    Public Sub initFlagInfo(ByVal arg As Integer)

        Dim words As String()
        Dim strLine As String
        Dim index As Integer
        Dim flagFile As String = pubDirFlagIcons & "\" & "lang2flag.txt"

        If File.Exists(flagFile) Then
            Dim sr As New StreamReader(flagFile)
            index = 0

            strLine = ""

            ' Peek returns -1 at end of stream, so the loop runs once per line, including blank
            ' lines.
            Do While sr.Peek() <> -1
                ' The index is raised before use, so the entries occupy columns 1 to N and column
                ' 0 stays free for the count.
                index = index + 1
                ' The appended line break stays at the end of the last field, so with one colon
                ' the second field ends with vbNewLine.
                strLine = sr.ReadLine() & vbNewLine

                ' Each line needs at least one colon, otherwise words(1) is out of range and
                ' throws; text after a second colon is dropped.
                words = strLine.Split(CChar(":"))
                pubFlagInfo(1, index) = words(0)
                pubFlagInfo(2, index) = words(1)

            Loop
            sr.Close()
            ' For a file of 12 lines this stores "12", and readers of the table must convert it
            ' back to a number.
            pubFlagInfo(0, 0) = CStr(index)

        Else
            ' With no file, pubFlagInfo is left as it was, including its count cell.
            MessageBox.Show("File " & flagFile & " could not be opened.")
        End If

        ' reset active dir for xml files
        Directory.SetCurrentDirectory(Application.StartupPath)

    End Sub

    ''' <summary>
    ''' Returns the level text of one vocabulary entry, picking the array by the numeric word-type
    ''' code (12 pronoun, 11 noun, 20 verb, 40 adjective, 60 adverb, 50 preposition, 70 particle, 80
    ''' junction, 90 expression, 100 cooccurrence) and giving "--" for any other code; the index is
    ''' narrowed with CInt, so it must fit an Integer and lie within the chosen array.
    ''' </summary>
    Public Function getNiveau(ByVal type As Integer, ByVal index As Long) As String

        getNiveau = "--"

        If type = 12 Then
            getNiveau = pubVocabularyPro(CInt(index))._NivPronomen
        ElseIf type = 11 Then
            getNiveau = pubVocabularyNom(CInt(index))._NivNomen
        ElseIf type = 20 Then
            getNiveau = pubVocabularyVer(CInt(index))._NivVerb
        ElseIf type = 40 Then
            getNiveau = pubVocabularyAdj(CInt(index))._NivAdjective
        ElseIf type = 60 Then
            getNiveau = pubVocabularyAdv(CInt(index))._NivAdverb
        ElseIf type = 50 Then
            getNiveau = pubVocabularyPre(CInt(index))._NivPreposition
        ElseIf type = 70 Then
            getNiveau = pubVocabularyPar(CInt(index))._NivParticle
        ElseIf type = 80 Then
            getNiveau = pubVocabularyJun(CInt(index))._NivJunction
        ElseIf type = 90 Then
            getNiveau = pubVocabularyExp(CInt(index))._NivExpression
        ElseIf type = 100 Then
            getNiveau = pubVocabularyCoo(CInt(index))._NivCooccurrence
        Else
            getNiveau = "--"

        End If

    End Function

    ''' <summary>
    ''' Turns a level text into a row number of pubSizeNiveau: A1 to C2 become 1 to 6, anything else
    ''' becomes 0, so "--" and unknown levels all fall into row 0.
    ''' </summary>
    Private Function getNivInd(ByVal niveau As String) As Integer

        getNivInd = 0

        If niveau = "A1" Then
            getNivInd = 1
        ElseIf niveau = "A2" Then
            getNivInd = 2
        ElseIf niveau = "B1" Then
            getNivInd = 3
        ElseIf niveau = "B2" Then
            getNivInd = 4
        ElseIf niveau = "C1" Then
            getNivInd = 5
        ElseIf niveau = "C2" Or niveau.StartsWith("E") Then
            getNivInd = 6
        Else
            getNivInd = 0
        End If

    End Function

    ''' <summary>
    ''' Imports translations for one extra language from a text file and returns how many words were
    ''' written; the file needs the header line, a language line and a name line, followed by word
    ''' lines of the form count, type, index, English meaning, translation.
    ''' </summary>
    Public Function importAnyFromTextFile(ByVal textFileFullPath As String, ByVal val As Integer) As Long

        Dim fs As FileStream
        Dim sr As TextReader

        Dim strLine As String

        Dim regex As New System.Text.RegularExpressions.Regex("\s+")
        Dim words As String()

        Dim impLang As String
        Dim impAll As String        ' imported translation (may contain several words)
        Dim impWord As String       ' the English meaning given in the file

        Dim fileLineIndex As Long   ' counts the lines from the text file import
        Dim importTotal As Long     ' stores number of correct imports
        Dim importType As String    ' stores the word type imported
        Dim importIndex As Long     ' stores the Cynezo array index
        Dim LangIndex As Integer    ' stores the language index
        Dim importOk As Boolean     ' if true import is correct
        Dim typeIndex As Integer

        Dim i As Integer

        importTotal = 0

        ' Imported words always go to the fixed language slot 13, whatever language the file
        ' names.
        LangIndex = 13
        fs = New FileStream(textFileFullPath, FileMode.Open, FileAccess.Read)

        sr = New StreamReader(fs)

        ' read first line and compare with  "#CynezoImportFile#" should be equal
        strLine = sr.ReadLine()

        ' A wrong header returns 0 at once, before any array is touched.
        If strLine <> "#CynezoImportFile#" Then
            MsgBox("Wrong File Format? Please read the Manual!", vbExclamation + vbOKOnly, "Special Text File Format")
            sr.Close()
            fs.Close()
            Return importTotal
        Else
        End If

        ' read second line, should contain source language
        impLang = sr.ReadLine()
        ' read third line, should contain the full language name
        strLine = sr.ReadLine()
        MsgBox("Importing " & impLang & " (" & strLine & ") ", vbInformation, "Start Run-Time Import")

        ' Only the first whitespace-separated token of the language line becomes pubImpLang, while
        ' pubLanguage(13) below receives the whole line.
        words = regex.Split(impLang)
        pubImpLang = words(0)

        importTotal = 0
        fileLineIndex = 3

        Do While sr.Peek() <> -1

            strLine = sr.ReadLine()
            words = regex.Split(strLine)

            fileLineIndex = fileLineIndex + 1

            ' if word line is short or its index no number return with message
            If words.Count < 5 OrElse Not IsNumeric(words(2)) Then
                MsgBox("Format of Line " & fileLineIndex.ToString & " (Word " & (fileLineIndex - 3).ToString & ") is not valid!" & vbNewLine & "Format is 'Count Type Index Eng_Meaning AnyLang'", vbOKOnly + vbCritical, "Import aborted")
                ' Aborting leaves every word imported before this line in place, and the count
                ' returned still includes them.
                Exit Do
            End If

            ' get the type const, index of word and translation
            importType = words(1)
            ' A line that begins with whitespace splits into a leading empty token, which shifts
            ' every field one place and usually fails the numeric test above.
            importIndex = CLng(words(2))
            impWord = words(3)
            impAll = words(4)

            ' Concatenate the separated words
            For i = 5 To words.Count - 1
                ' Runs of whitespace collapse to one space; for example "1 Nom 25 house domo  de"
                ' gives type "Nom", index 25 and translation "domo de".
                impAll = impAll & " " & words(i)
            Next

            ' language can be anything
            pubLanguage(LangIndex) = impLang
            ' for safe mode set false
            importOk = False

            ' A translation of "***" marks an untranslated word and is skipped without a message
            ' or count.
            If impAll = "***" Then
                Continue Do

            Else
                If importType = "Pro" Then
                    ' Only the upper bound is checked, against the entries loaded; the per-language
                    ' count lives at element LangIndex.
                    If importIndex <= countVocPronomen Then
                        ' Only an empty slot or one holding "***" or "###" is filled, so a
                        ' translation already present is never overwritten and the same index
                        ' given twice counts once.
                        If pubVocabularyPro(CInt(importIndex))._AnyPronomen = "" Or pubVocabularyPro(CInt(importIndex))._AnyPronomen = "***" Or pubVocabularyPro(CInt(importIndex))._AnyPronomen = "###" Then
                            pubVocabularyPro(CInt(importIndex))._AnyPronomen = impAll
                            pubSizePronomen(LangIndex) = pubSizePronomen(LangIndex) + 1
                            importOk = True
                        End If

                    Else
                        MsgBox("Index of Line " & fileLineIndex.ToString & " (Word " & (fileLineIndex - 3).ToString & ") is not valid!", vbOKOnly + vbCritical, "Word ignored")
                    End If
                    ' The type code is set even when the slot was occupied, but it is used only
                    ' when importOk is True.
                    typeIndex = 12
                ElseIf importType = "Nom" Then
                    If importIndex <= countVocNomen Then
                        If pubVocabularyNom(CInt(importIndex))._AnyNomen = "" Or pubVocabularyNom(CInt(importIndex))._AnyNomen = "***" Or pubVocabularyNom(CInt(importIndex))._AnyNomen = "###" Then
                            pubVocabularyNom(CInt(importIndex))._AnyNomen = impAll
                            pubSizeNomen(LangIndex) = pubSizeNomen(LangIndex) + 1
                            importOk = True
                        End If

                    Else
                        MsgBox("Index of Line " & fileLineIndex.ToString & " (Word " & (fileLineIndex - 3).ToString & ") is not valid!", vbOKOnly + vbCritical, "Word ignored")
                    End If
                    typeIndex = 11
                ElseIf importType = "Ver" Then
                    If importIndex <= countVocVerb Then
                        If pubVocabularyVer(CInt(importIndex))._AnyVerb = "" Or pubVocabularyVer(CInt(importIndex))._AnyVerb = "***" Or pubVocabularyVer(CInt(importIndex))._AnyVerb = "###" Then
                            pubVocabularyVer(CInt(importIndex))._AnyVerb = impAll
                            pubSizeVerb(LangIndex) = pubSizeVerb(LangIndex) + 1
                            importOk = True
                        End If

                    Else
                        MsgBox("Index of Line " & fileLineIndex.ToString & " (Word " & (fileLineIndex - 3).ToString & ") is not valid!", vbOKOnly + vbCritical, "Word ignored")
                    End If
                    typeIndex = 20
                ElseIf importType = "Adv" Then
                    If importIndex <= countVocAdverb Then
                        If pubVocabularyAdv(CInt(importIndex))._AnyAdverb = "" Or pubVocabularyAdv(CInt(importIndex))._AnyAdverb = "***" Or pubVocabularyAdv(CInt(importIndex))._AnyAdverb = "###" Then
                            pubVocabularyAdv(CInt(importIndex))._AnyAdverb = impAll
                            pubSizeAdverb(LangIndex) = pubSizeAdverb(LangIndex) + 1
                            importOk = True
                        End If

                    Else
                        MsgBox("Index of Line " & fileLineIndex.ToString & " (Word " & (fileLineIndex - 3).ToString & ") is not valid!", vbOKOnly + vbCritical, "Word ignored")
                    End If
                    typeIndex = 60
                ElseIf importType = "Adj" Then
                    If importIndex <= countVocAdjective Then
                        If pubVocabularyAdj(CInt(importIndex))._AnyAdjective = "" Or pubVocabularyAdj(CInt(importIndex))._AnyAdjective = "***" Or pubVocabularyAdj(CInt(importIndex))._AnyAdjective = "###" Then
                            pubVocabularyAdj(CInt(importIndex))._AnyAdjective = impAll
                            pubSizeAdjective(LangIndex) = pubSizeAdjective(LangIndex) + 1
                            importOk = True
                        End If

                    Else
                        MsgBox("Index of Line " & fileLineIndex.ToString & " (Word " & (fileLineIndex - 3).ToString & ") is not valid!", vbOKOnly + vbCritical, "Word ignored")
                    End If
                    typeIndex = 40
                ElseIf importType = "Pre" Then
                    If importIndex <= countVocPreposition Then
                        If pubVocabularyPre(CInt(importIndex))._AnyPreposition = "" Or pubVocabularyPre(CInt(importIndex))._AnyPreposition = "***" Or pubVocabularyPre(CInt(importIndex))._AnyPreposition = "###" Then
                            pubVocabularyPre(CInt(importIndex))._AnyPreposition = impAll
                            pubSizePreposition(LangIndex) = pubSizePreposition(LangIndex) + 1
                            importOk = True
                        End If

                    Else
                        MsgBox("Index of Line " & fileLineIndex.ToString & " (Word " & (fileLineIndex - 3).ToString & ") is not valid!", vbOKOnly + vbCritical, "Word ignored")
                    End If
                    typeIndex = 50
                ElseIf importType = "Par" Then
                    If importIndex <= countVocParticle Then
                        If pubVocabularyPar(CInt(importIndex))._AnyParticle = "" Or pubVocabularyPar(CInt(importIndex))._AnyParticle = "***" Or pubVocabularyPar(CInt(importIndex))._AnyParticle = "###" Then
                            pubVocabularyPar(CInt(importIndex))._AnyParticle = impAll
                            pubSizeParticle(LangIndex) = pubSizeParticle(LangIndex) + 1
                            importOk = True
                        End If

                    Else
                        MsgBox("Index of Line " & fileLineIndex.ToString & " (Word " & (fileLineIndex - 3).ToString & ") is not valid!", vbOKOnly + vbCritical, "Word ignored")
                    End If
                    typeIndex = 70
                ElseIf importType = "Jun" Then
                    If importIndex <= countVocJunction Then
                        If pubVocabularyJun(CInt(importIndex))._AnyJunction = "" Or pubVocabularyJun(CInt(importIndex))._AnyJunction = "***" Or pubVocabularyJun(CInt(importIndex))._AnyJunction = "###" Then
                            pubVocabularyJun(CInt(importIndex))._AnyJunction = impAll
                            pubSizeJunction(LangIndex) = pubSizeJunction(LangIndex) + 1
                            importOk = True
                        End If

                    Else
                        MsgBox("Index of Line " & fileLineIndex.ToString & " (Word " & (fileLineIndex - 3).ToString & ") is not valid!", vbOKOnly + vbCritical, "Word ignored")
                    End If
                    typeIndex = 80
                ElseIf importType = "Exp" Then
                    If importIndex <= countVocExpression Then
                        If pubVocabularyExp(CInt(importIndex))._AnyExpression = "" Or pubVocabularyExp(CInt(importIndex))._AnyExpression = "***" Or pubVocabularyExp(CInt(importIndex))._AnyExpression = "###" Then
                            pubVocabularyExp(CInt(importIndex))._AnyExpression = impAll
                            pubSizeExpression(LangIndex) = pubSizeExpression(LangIndex) + 1
                            importOk = True
                        End If

                    Else
                        MsgBox("Index of Line " & fileLineIndex.ToString & " (Word " & (fileLineIndex - 3).ToString & ") is not valid!", vbOKOnly + vbCritical, "Word ignored")
                    End If
                    typeIndex = 90
                Else
                    ' An unknown type, including "Coo", leaves importOk False, so the line is
                    ' reported and skipped.
                    MsgBox("Word Type of Line " & fileLineIndex.ToString & " (Word " & (fileLineIndex - 3).ToString & ") is not valid!", vbOKOnly + vbCritical, "Word ignored")
                End If

                If importOk Then
                    ' For example a noun at level "B1" gives getNivInd 3, so pubSizeNiveau(3, 13)
                    ' grows by one; an entry without a known level is counted in row 0.
                    pubSizeNiveau(getNivInd(getNiveau(typeIndex, importIndex)), LangIndex) = pubSizeNiveau(getNivInd(getNiveau(typeIndex, importIndex)), LangIndex) + 1
                    importTotal = importTotal + 1
                End If
            End If ' if empty
        Loop

        ' Streams are closed only on the normal path and the header path; an exception in the loop
        ' leaves the file open.
        sr.Close()
        fs.Close()

        ' reset active dir for rtf files
        Directory.SetCurrentDirectory(Application.StartupPath)

        Return importTotal

    End Function

    ''' <summary>
    ''' Reads a UTF-8, tab-separated file in two sections: group lines from the one starting "F001"
    ''' up to "END-----" update the matching entries of pubVocabularyGrp, and sub-theme lines from
    ''' "-A/01" up to the next "END-----" fill pubVocSubThemes from row 1.
    ''' </summary>
    Public Function importSemanticGroupAll(ByVal textFileFullPath As String, ByVal val As Integer) As Boolean

        Dim fs As FileStream
        Dim sr As TextReader

        Dim strLine As String

        Dim regex As New System.Text.RegularExpressions.Regex("\t")
        Dim words As String()

        Dim grpIndex As Integer     ' index of group
        Dim i As Integer
        Dim line As Integer

        fs = New FileStream(textFileFullPath, FileMode.Open, FileAccess.Read)

        sr = New StreamReader(fs, System.Text.Encoding.UTF8)

        line = 0
        i = 0

        ' The file is closed also when a marker or a column is missing and reading throws.
        Try
            ' skip first lines
            strLine = ""
            strLine = sr.ReadLine()
            ' The line starting "F001" ends the skip and is itself processed as the first group
            ' line; a missing marker makes ReadLine return Nothing and StartsWith throw.
            Do Until strLine.StartsWith("F001")
                strLine = sr.ReadLine()
            Loop

            Do Until strLine.StartsWith("END-----")
                ' Lines starting with eight dashes are separators inside a section and are
                ' skipped.
                If Not strLine.StartsWith("--------") Then
                    words = regex.Split(strLine)

                    ' Linear search over the groups loaded; only the first group with a matching number
                    ' is updated, and lines with no matching group are ignored.
                    For grpIndex = 1 To countVocGroup
                        ' Column 0 is matched against the group number as text, so the numbers
                        ' must be written exactly as stored.
                        If pubVocabularyGrp(grpIndex)._GrpNumber = words(0) Then
                            line = line + 1
                            pubVocabularyGrp(grpIndex)._GrpAllTheme = words(1)
                            pubVocabularyGrp(grpIndex)._GrpAllName(1) = words(3)
                            ' The last column is used rather than a fixed position, so extra tabs
                            ' between the fourth and last columns do not change the second name.
                            pubVocabularyGrp(grpIndex)._GrpAllName(2) = words(words.Length - 1)
                            Exit For
                        End If
                    Next
                End If
                strLine = sr.ReadLine()
            Loop

            ' skip again
            Do Until strLine.StartsWith("-A/01")
                ' The skip begins at the first section's "END-----" line, and the "-A/01" line is
                ' processed as the first sub-theme.
                strLine = sr.ReadLine()
            Loop

            Do Until strLine.StartsWith("END-----")
                If Not strLine.StartsWith("--------") Then
                    words = regex.Split(strLine)

                    i = i + 1
                    ' Columns are stored out of order: column 0 to slot 1, column 2 to slot 2, the
                    ' last column to slot 3 and column 1 to slot 4; each line needs at least three
                    ' columns.
                    pubVocSubThemes(i, 1) = words(0)
                    pubVocSubThemes(i, 2) = words(2)
                    pubVocSubThemes(i, 3) = words(words.Length - 1)
                    pubVocSubThemes(i, 4) = words(1)

                End If
                strLine = sr.ReadLine()
            Loop
            ' The number of sub-themes goes into (0, 0) as text, as initFlagInfo keeps its rows.
            pubVocSubThemes(0, 0) = CStr(i)
        Finally
            sr.Close()
            fs.Close()
        End Try

        ' reset active dir for rtf files
        Directory.SetCurrentDirectory(Application.StartupPath)

        ' Always True when it returns; a failure reaches the caller only as the exception raised
        ' inside the Try.
        Return True

    End Function


End Module
