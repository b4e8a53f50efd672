' Guesses the source language of an already parsed text by scoring word beginnings and endings
' against twelve per-language affix tables, and lets the user pick among Esperanto alternatives
' for an ambiguous word. checkLanguage first fills the shared public tables and language names. It
' then walks every sentence in pubDataGrammar and feeds each subject and object noun and
' adjective, and each predicate infinitive, to checkSuffix or checkPrefix. Those return 0 or 1,
' and the results are summed into one counter per language. The counters go to
' indexOfMaxOfPositivVector, which flags every position holding the maximum, and checkLanguage
' accepts a language only when exactly one flag is set. checkMultiples stands apart: it reads
' pubFromLanguage for its prompt header and loops on an input box until it gets a valid choice.
Partial Module TranslateEsperanto
    Public Function checkLanguage(par As Integer) As Integer
        Dim numDeu, numEng, numFra, numSpa, numIta, numPor, numDan, numSwe, numGre, numRus, numPol, numCro As Integer
        Dim nums(12), i, j, numCategories, category(12), S, k As Integer
        Dim scanWord As String  'word of sentence determined by sub, obj, pre

        ' Each call rewrites all language names and affix tables in the shared public arrays
        ' before scoring. Any code reading them after the first call therefore sees these values.
        ' Slot numbers must stay inside the scoring loops below, 1 to 20 for noun and adjective
        ' tables and 1 to 10 for verb tables, because an entry placed past those is never scored.
        pubLanguage(1) = "Deutsch"
        pubDeuNomen(1) = "and"
        pubDeuNomen(2) = "ant"
        pubDeuNomen(3) = "ismus"
        pubDeuNomen(4) = "ist"
        pubDeuNomen(5) = "ling"
        pubDeuNomen(6) = "anz"
        pubDeuNomen(7) = "enz"
        pubDeuNomen(8) = "ei"
        pubDeuNomen(9) = "heit"
        pubDeuNomen(10) = "keit"
        pubDeuNomen(11) = "ik"
        pubDeuNomen(12) = "ität"
        pubDeuNomen(13) = "schaft"
        pubDeuNomen(14) = "ung"
        pubDeuNomen(15) = "ur"
        pubDeuNomen(16) = "chen"
        pubDeuNomen(17) = "lein"
        pubDeuNomen(18) = "um"
        pubDeuVerb(1) = "an"
        pubDeuVerb(2) = "auf"
        pubDeuVerb(3) = "aus"
        pubDeuVerb(4) = "be"
        pubDeuVerb(5) = "ent"
        pubDeuVerb(6) = "er"
        pubDeuVerb(7) = "miss"
        pubDeuVerb(8) = "ver"
        pubDeuVerb(9) = "zer"
        pubDeuAdj(1) = "abel"
        pubDeuAdj(2) = "bar"
        pubDeuAdj(3) = "en"
        pubDeuAdj(4) = "ern"
        pubDeuAdj(5) = "haft"
        pubDeuAdj(6) = "ig"
        pubDeuAdj(7) = "isch"
        pubDeuAdj(8) = "lich"
        pubDeuAdj(9) = "los"
        pubDeuAdj(10) = "mäßig"
        pubDeuAdj(11) = "sam"

        pubLanguage(2) = "English"
        pubEngNomen(1) = "an"
        pubEngNomen(2) = "cle"
        pubEngNomen(3) = "ing"
        pubEngNomen(4) = "ism"
        pubEngNomen(5) = "ity"
        pubEngNomen(6) = "ness"
        pubEngNomen(7) = "ow"
        pubEngVerb(1) = "con"
        pubEngVerb(2) = "de"
        pubEngVerb(3) = "dis"
        pubEngVerb(4) = "en"
        pubEngVerb(5) = "ex"
        pubEngVerb(6) = "im"
        pubEngVerb(7) = "mis"
        pubEngVerb(8) = "re"
        pubEngAdj(1) = "able"
        pubEngAdj(2) = "ive"
        pubEngAdj(3) = "less"
        pubEngAdj(4) = "nal"
        pubEngAdj(5) = "ous"
        pubEngAdj(6) = "y"

        pubLanguage(3) = "Francais"
        pubFraNomen(1) = "al"
        pubFraNomen(2) = "eau"
        pubFraNomen(3) = "et"
        pubFraNomen(4) = "ier"
        pubFraNomen(5) = "isme"
        pubFraNomen(6) = "oir"
        pubFraNomen(7) = "ee"
        pubFraNomen(8) = "elle"
        pubFraNomen(9) = "ette"
        pubFraNomen(10) = "ise"
        pubFraNomen(11) = "te"
        pubFraNomen(12) = "ure"
        pubFraNomen(13) = "aire"
        pubFraNomen(14) = "eur"
        pubFraNomen(15) = "gne"
        pubFraNomen(16) = "ien"
        pubFraNomen(17) = "ment"
        pubFraNomen(18) = "que"
        pubFraVerb(1) = "er"
        pubFraVerb(2) = "ir"
        pubFraVerb(3) = "oir"
        pubFraAdj(1) = "ais"
        pubFraAdj(2) = "aire"
        pubFraAdj(3) = "aste"
        pubFraAdj(4) = "eau"
        pubFraAdj(5) = "eux"
        pubFraAdj(6) = "ier"
        pubFraAdj(7) = "if"
        pubFraAdj(8) = "onnel"
        pubFraAdj(9) = "oux"
        pubFraAdj(10) = "que"
        pubFraAdj(11) = "uel"

        pubLanguage(4) = "Espanol"
        pubSpaNomen(1) = "ado"
        pubSpaNomen(2) = "aje"
        pubSpaNomen(3) = "cia"
        pubSpaNomen(4) = "cion"
        pubSpaNomen(5) = "dad"
        pubSpaNomen(6) = "dor"
        pubSpaNomen(7) = "ero"
        pubSpaNomen(8) = "ez"
        pubSpaNomen(9) = "miento"
        pubSpaNomen(10) = "sion"
        pubSpaNomen(11) = "tad"
        pubSpaNomen(12) = "tud"
        pubSpaVerb(1) = "ar"
        pubSpaVerb(2) = "er"
        pubSpaVerb(3) = "ir"
        pubSpaVerb(4) = "se"
        pubSpaAdj(1) = "an"
        pubSpaAdj(2) = "ca"
        pubSpaAdj(3) = "co"
        pubSpaAdj(4) = "dor"
        pubSpaAdj(5) = "in"
        pubSpaAdj(6) = "on"

        pubLanguage(5) = "Italiano"
        pubItaNomen(1) = "aio"
        pubItaNomen(2) = "ale"
        pubItaNomen(3) = "ano"
        pubItaNomen(4) = "co"
        pubItaNomen(5) = "ello"
        pubItaNomen(6) = "etto"
        pubItaNomen(7) = "go"
        pubItaNomen(8) = "iere"
        pubItaNomen(9) = "ile"
        pubItaNomen(10) = "me"
        pubItaNomen(11) = "one"
        pubItaNomen(12) = "ore"
        pubItaNomen(13) = "ca"
        pubItaNomen(14) = "etta"
        pubItaNomen(15) = "ga"
        pubItaNomen(16) = "iera"
        pubItaNomen(17) = "ice"
        pubItaNomen(18) = "ione"
        pubItaNomen(19) = "ista"
        pubItaVerb(1) = "are"
        pubItaVerb(2) = "ere"
        pubItaVerb(3) = "ire"
        pubItaVerb(4) = "si"
        pubItaAdj(1) = "ale"
        pubItaAdj(2) = "ante"
        pubItaAdj(3) = "ato"
        pubItaAdj(4) = "co"
        pubItaAdj(5) = "ente"
        pubItaAdj(6) = "go"
        pubItaAdj(7) = "ile"
        pubItaAdj(8) = "neo"
        pubItaAdj(9) = "oso"
        pubItaAdj(10) = "sto"
        pubItaAdj(11) = "ivo"
        pubItaAdj(12) = "vole"

        pubLanguage(6) = "Portoguese"
        pubPorNomen(1) = "ade"
        pubPorNomen(2) = "gem"
        pubPorNomen(3) = "ção"
        pubPorNomen(4) = "ice"
        pubPorVerb(1) = "ar"
        pubPorVerb(2) = "er"
        pubPorVerb(3) = "ir"
        pubPorVerb(4) = "se"
        pubPorAdj(1) = "or"
        pubPorAdj(2) = "ol"
        pubPorAdj(3) = "uz"
        pubPorAdj(4) = "ês"
        pubPorAdj(5) = "ão"
        pubPorAdj(6) = "eu"

        pubLanguage(7) = "Dansk"
        pubDanNomen(1) = "hed"
        pubDanNomen(2) = "ing"
        pubDanNomen(3) = "isme"
        pubDanNomen(4) = "ling"
        pubDanNomen(5) = "skab"
        pubDanNomen(6) = "tet"
        pubDanVerb(1) = "be"
        pubDanVerb(2) = "er"
        pubDanVerb(3) = "for"
        pubDanVerb(4) = "mis"
        pubDanVerb(5) = "op"
        pubDanVerb(6) = "til"
        pubDanVerb(7) = "ud"
        pubDanAdj(1) = "bar"
        pubDanAdj(2) = "ig"
        pubDanAdj(3) = "lig"
        pubDanAdj(4) = "løs"
        pubDanAdj(5) = "som"
        pubDanAdj(6) = "tig"

        pubLanguage(8) = "Sveska"
        pubSweNomen(1) = "het"
        pubSweNomen(2) = "ing"
        pubSweNomen(3) = "ism"
        pubSweNomen(4) = "ling"
        pubSweNomen(5) = "skap"
        pubSweNomen(6) = "tik"
        pubSweVerb(1) = "be"
        pubSweVerb(2) = "er"
        pubSweVerb(3) = "för"
        pubSweVerb(4) = "miss"
        pubSweVerb(5) = "om"
        pubSweVerb(6) = "till"
        pubSweAdj(1) = "bar"
        pubSweAdj(2) = "ig"
        pubSweAdj(3) = "lig"
        pubSweAdj(4) = "lös"
        pubSweAdj(5) = "sam"
        pubSweAdj(6) = "tig"

        pubLanguage(9) = "Ellenika"
        pubGreNomen(1) = "ης"
        pubGreNomen(2) = "ας"
        pubGreNomen(3) = "ος"
        pubGreNomen(4) = "εας"
        pubGreNomen(5) = "η"
        pubGreNomen(6) = "α"
        pubGreNomen(7) = "μα"
        pubGreVerb(1) = "ώ"
        pubGreVerb(2) = "ω"
        pubGreVerb(3) = "μαι"
        pubGreAdj(1) = "ος"

        pubLanguage(10) = "Russkij"
        pubRusNomen(1) = "о"
        pubRusNomen(2) = "е"
        pubRusNomen(3) = "ё"
        pubRusNomen(4) = "а"
        pubRusNomen(5) = "я"
        pubRusNomen(6) = "ь"
        pubRusNomen(7) = "й"
        pubRusNomen(8) = "ство"
        pubRusNomen(9) = "ник"
        pubRusNomen(10) = "ность"
        pubRusVerb(1) = "ть"
        pubRusVerb(2) = "ти"
        pubRusVerb(3) = "чь"
        pubRusVerb(4) = "ся"
        pubRusAdj(1) = "ий"
        pubRusAdj(2) = "ый"

        pubLanguage(11) = "Polski"
        pubPolNomen(1) = "nie"
        pubPolNomen(2) = "nik"
        pubPolNomen(3) = "ość"
        pubPolVerb(1) = "ć"
        pubPolVerb(2) = "się"
        pubPolAdj(1) = "y"
        pubPolAdj(2) = "i"

        pubLanguage(12) = "Hrvatski"
        pubCroNomen(1) = "ak"
        pubCroNomen(2) = "ka"
        pubCroNomen(3) = "nik"
        pubCroNomen(4) = "ost"
        pubCroVerb(1) = "ati"
        pubCroVerb(2) = "eti"
        pubCroVerb(3) = "iti"
        pubCroVerb(4) = "uti"
        pubCroVerb(5) = "sti"
        pubCroVerb(6) = "ći"
        pubCroAdj(1) = "an"
        pubCroAdj(2) = "i"

        ' Counters start at zero on every call and then total matches over the whole text, not per
        ' sentence.
        numDeu = 0
        numEng = 0
        numFra = 0
        numSpa = 0
        numIta = 0
        numPor = 0
        numDan = 0
        numSwe = 0
        numGre = 0
        numRus = 0
        numPol = 0
        numCro = 0

        'check categories sub, obj, praed
        With pubDataGrammar
            ' Sentences are numbered from 1. A text with countSentence 0 leaves all counters at 0,
            ' which ends in -1 below.
            For S = 1 To .countSentence
                ' Subjects of all sentences share one flat array, and sentence S owns the slots
                ' after _cumNumSubjects. For example, cum 3 and num 2 give slots 4 and 5. A
                ' sentence with no subjects makes this range empty.
                For i = ._Sentence(S)._cumNumSubjects + 1 To ._Sentence(S)._cumNumSubjects + ._Sentence(S)._numSubjects
                    scanWord = ._Subject(i)._Nominativ
                    ' Slots 1 to 20 are read from every noun table, so each table needs at least
                    ' 20 slots; empty slots add nothing because checkSuffix ignores empty affixes.
                    ' One word can score in several languages and several times in one: "meeting"
                    ' adds 1 each to English, Danish and Swedish through "ing", and "nazione" adds
                    ' 2 to Italian through "one" and "ione".
                    For k = 1 To 20
                        numDeu += checkSuffix(scanWord, pubDeuNomen(k))
                        numEng += checkSuffix(scanWord, pubEngNomen(k))
                        numFra += checkSuffix(scanWord, pubFraNomen(k))
                        numSpa += checkSuffix(scanWord, pubSpaNomen(k))
                        numIta += checkSuffix(scanWord, pubItaNomen(k))
                        numPor += checkSuffix(scanWord, pubPorNomen(k))
                        numDan += checkSuffix(scanWord, pubDanNomen(k))
                        numSwe += checkSuffix(scanWord, pubSweNomen(k))
                        numGre += checkSuffix(scanWord, pubGreNomen(k))
                        numRus += checkSuffix(scanWord, pubRusNomen(k))
                        numPol += checkSuffix(scanWord, pubPolNomen(k))
                        numCro += checkSuffix(scanWord, pubCroNomen(k))
                    Next k
                    ' The same subject's adjective is scored against the adjective tables in the
                    ' same way. An empty adjective matches no non-empty affix and adds 0.
                    scanWord = ._Subject(i)._Adjective
                    For k = 1 To 20
                        numDeu += checkSuffix(scanWord, pubDeuAdj(k))
                        numEng += checkSuffix(scanWord, pubEngAdj(k))
                        numFra += checkSuffix(scanWord, pubFraAdj(k))
                        numSpa += checkSuffix(scanWord, pubSpaAdj(k))
                        numIta += checkSuffix(scanWord, pubItaAdj(k))
                        numPor += checkSuffix(scanWord, pubPorAdj(k))
                        numDan += checkSuffix(scanWord, pubDanAdj(k))
                        numSwe += checkSuffix(scanWord, pubSweAdj(k))
                        numGre += checkSuffix(scanWord, pubGreAdj(k))
                        numRus += checkSuffix(scanWord, pubRusAdj(k))
                        numPol += checkSuffix(scanWord, pubPolAdj(k))
                        numCro += checkSuffix(scanWord, pubCroAdj(k))
                    Next k
                Next i
                ' Objects use the same flat cumulative layout and the same noun-then-adjective
                ' scoring as subjects.
                For i = ._Sentence(S)._cumNumObjects + 1 To ._Sentence(S)._cumNumObjects + ._Sentence(S)._numObjects
                    scanWord = ._Object(i)._Nominativ
                    For k = 1 To 20
                        numDeu += checkSuffix(scanWord, pubDeuNomen(k))
                        numEng += checkSuffix(scanWord, pubEngNomen(k))
                        numFra += checkSuffix(scanWord, pubFraNomen(k))
                        numSpa += checkSuffix(scanWord, pubSpaNomen(k))
                        numIta += checkSuffix(scanWord, pubItaNomen(k))
                        numPor += checkSuffix(scanWord, pubPorNomen(k))
                        numDan += checkSuffix(scanWord, pubDanNomen(k))
                        numSwe += checkSuffix(scanWord, pubSweNomen(k))
                        numGre += checkSuffix(scanWord, pubGreNomen(k))
                        numRus += checkSuffix(scanWord, pubRusNomen(k))
                        numPol += checkSuffix(scanWord, pubPolNomen(k))
                        numCro += checkSuffix(scanWord, pubCroNomen(k))
                    Next k
                    scanWord = ._Object(i)._Adjective
                    For k = 1 To 20
                        numDeu += checkSuffix(scanWord, pubDeuAdj(k))
                        numEng += checkSuffix(scanWord, pubEngAdj(k))
                        numFra += checkSuffix(scanWord, pubFraAdj(k))
                        numSpa += checkSuffix(scanWord, pubSpaAdj(k))
                        numIta += checkSuffix(scanWord, pubItaAdj(k))
                        numPor += checkSuffix(scanWord, pubPorAdj(k))
                        numDan += checkSuffix(scanWord, pubDanAdj(k))
                        numSwe += checkSuffix(scanWord, pubSweAdj(k))
                        numGre += checkSuffix(scanWord, pubGreAdj(k))
                        numRus += checkSuffix(scanWord, pubRusAdj(k))
                        numPol += checkSuffix(scanWord, pubPolAdj(k))
                        numCro += checkSuffix(scanWord, pubCroAdj(k))
                    Next k
                Next i
                ' Only each predicate's infinitive is scored, and only against the verb tables.
                For i = ._Sentence(S)._cumNumPredicates + 1 To ._Sentence(S)._cumNumPredicates + ._Sentence(S)._numPredicates
                    scanWord = ._Predicate(i)._Infinitiv
                    ' Only slots 1 to 10 of the verb tables are read, so a verb table may hold at
                    ' most 10 entries. The first, second, seventh and eighth verb tables are
                    ' matched as prefixes, the rest as suffixes.
                    For k = 1 To 10
                        numDeu += checkPrefix(scanWord, pubDeuVerb(k))
                        numEng += checkPrefix(scanWord, pubEngVerb(k))
                        numFra += checkSuffix(scanWord, pubFraVerb(k))
                        numSpa += checkSuffix(scanWord, pubSpaVerb(k))
                        numIta += checkSuffix(scanWord, pubItaVerb(k))
                        numPor += checkSuffix(scanWord, pubPorVerb(k))
                        numDan += checkPrefix(scanWord, pubDanVerb(k))
                        numSwe += checkPrefix(scanWord, pubSweVerb(k))
                        numGre += checkSuffix(scanWord, pubGreVerb(k))
                        numRus += checkSuffix(scanWord, pubRusVerb(k))
                        numPol += checkSuffix(scanWord, pubPolVerb(k))
                        numCro += checkSuffix(scanWord, pubCroVerb(k))
                    Next k
                Next i
            Next S
        End With
        ' This order must match the pubLanguage indices above, because the position of the single
        ' maximum becomes the return value.
        nums(1) = numDeu
        nums(2) = numEng
        nums(3) = numFra
        nums(4) = numSpa
        nums(5) = numIta
        nums(6) = numPor
        nums(7) = numDan
        nums(8) = numSwe
        nums(9) = numGre
        nums(10) = numRus
        nums(11) = numPol
        nums(12) = numCro

        ' The returned array holds 1 at every position equal to the highest count and 0 elsewhere.
        ' For example, Deutsch 3, English 3 and all others lower flags positions 1 and 2.
        category = indexOfMaxOfPositivVector(nums, 12)
        numCategories = 0
        ' j keeps the last flagged position, and it is returned only when exactly one position is
        ' flagged. For example, German 4 and English 3 returns 1, while German 3 and English 3
        ' gives two flags.
        j = -1
        For i = 1 To 12
            If category(i) > 0 Then
                numCategories += 1
                j = i
            End If
        Next i
        ' A tie returns -1. All counters at 0 also returns -1, because every position then equals
        ' the maximum 0 and is flagged.
        If numCategories = 1 Then 'one category max
            checkLanguage = j
            Exit Function
        Else : checkLanguage = -1
        End If
    End Function
    ''' <summary>
    ''' Returns 1 when dictWord begins with prefix, else 0, so results can be summed as match
    ''' counts. An empty prefix always gives 0. StartsWith without a comparison argument is
    ''' case-sensitive, so "Verstehen" does not match "ver".
    ''' </summary>
    Private Function checkPrefix(dictWord As String, prefix As String) As Integer
        '=1 if prefix is a start-letters of dictWord
        checkPrefix = 0
        If (prefix <> "") Then
            If (dictWord.StartsWith(prefix)) Then
                checkPrefix = 1
            End If
        End If
    End Function
    ''' <summary>
    ''' Returns 1 when dictWord ends with suffix, else 0, and gives 0 for an empty suffix so that
    ''' unused table slots count for nothing. The test is case-sensitive: "Zeitung" matches "ung"
    ''' but "ZEITUNG" does not.
    ''' </summary>
    Private Function checkSuffix(dictWord As String, suffix As String) As Integer
        '=1 if suffix is a end-letters of dictWord
        checkSuffix = 0
        If suffix <> "" Then
            If (dictWord.EndsWith(suffix)) Then
                checkSuffix = 1
            End If
        End If
    End Function
    ''' <summary>
    ''' Returns a 0/1 array, 1-based like the input, with 1 at every position in 1..size whose value
    ''' equals the largest value there. Slot 0 of the input is never read. size may be at most 12,
    ''' the last index of the result array.
    ''' </summary>
    Public Function indexOfMaxOfPositivVector(ByVal vector() As Integer, ByVal size As Long) As Integer()
        '0: indexVector small than 0, else 1 on max index positions
        Dim max As Integer
        Dim i As Long
        Dim index(12) As Integer

        ' max starts at 0 rather than at vector(1), so negative entries never raise it. If no
        ' entry is positive, every entry equal to 0 is flagged and negative ones are not. For
        ' example, 0,2,2,1 flags positions 2 and 3, while all zeros flags every position.
        max = 0
        For i = 1 To size
            If vector(i) > max Then
                max = vector(i)
            End If
        Next i
        ' The second pass flags all tied positions, not just the first, which lets the caller
        ' detect ties.
        For i = 1 To size
            If vector(i) = max Then
                index(i) = 1
            End If
        Next i
        indexOfMaxOfPositivVector = index
    End Function
    ''' <summary>
    ''' Asks the user to pick one of VSyn's alternatives, numbered 1 to _num, and returns the
    ''' Esperanto word of the chosen entry. Empty input picks the first alternative.
    ''' </summary>
    Public Function checkMultiples(dictWord As String, VSyn As VSynonym) As String
        'liste mit Ambiguities checkMultiples
        Dim S, msg As String
        Dim k, l As Integer
        S = ""

        ' Only language 1 gets a German header, and 2 to 13 get the English one. Any other value
        ' leaves the header empty, so the prompt then opens with the line breaks below.
        If pubFromLanguage = 1 Then S = "Bitte Alternative wählen für " + dictWord
        If pubFromLanguage = 2 Then S = "Please select Alternative for " + dictWord
        If pubFromLanguage = 4 Then S = "Please select Alternative for " + dictWord
        If pubFromLanguage = 3 Then S = "Please select Alternative for " + dictWord
        If pubFromLanguage = 5 Then S = "Please select Alternative for " + dictWord
        If pubFromLanguage = 6 Then S = "Please select Alternative for " + dictWord
        If pubFromLanguage = 7 Then S = "Please select Alternative for " + dictWord
        If pubFromLanguage = 8 Then S = "Please select Alternative for " + dictWord
        If pubFromLanguage = 9 Then S = "Please select Alternative for " + dictWord
        If pubFromLanguage = 10 Then S = "Please select Alternative for " + dictWord
        If pubFromLanguage = 11 Then S = "Please select Alternative for " + dictWord
        If pubFromLanguage = 12 Then S = "Please select Alternative for " + dictWord
        If pubFromLanguage = 13 Then S = "Please select Alternative for " + dictWord

        ' The legend names the three columns of each listed alternative: Esperanto word, synonyms
        ' and context.
        S = S + vbCrLf + " " + vbCrLf + "No Esperanto: Synonyme / Context"
        ' Each alternative is listed as "(k) Esp: Syn / Kon", so the number the user types is the
        ' same k used to index VSyn.
        For k = 1 To VSyn._num
            S = S + vbCrLf & "(" & k.ToString & ") " &
                VSyn._Esp(k) & ": " & VSyn._Syn(k) & " / " & VSyn._Kon(k)
        Next k
        ' l starts at -1 so the loop runs at least once. It repeats until l lies between 1 and
        ' _num.
        l = -1
        Do While l < 1 Or l > VSyn._num
            msg = InputBox(S, "Ambiguities", "", -1, -1)
            ' InputBox returns an empty string both for empty input and for Cancel, so either one
            ' selects the first alternative.
            If msg = "" Then
                l = 1         'default
                Exit Do
            End If
            ' Val reads the leading number and gives 0 for non-numeric text, and Int drops the
            ' fraction. For example, "2abc" becomes 2 and "2.9" becomes 2, while "abc" becomes 0
            ' and asks again.
            l = Int(Val(msg))
        Loop
        msg = VSyn._Syn(l)
        ' The chosen alternative's Esperanto entry is the value handed back to the caller.
        msg = VSyn._Esp(l)
        checkMultiples = msg
    End Function
    '--------------  End of Validate -----------------------------------------------
End Module
