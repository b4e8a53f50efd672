' Translates one source-language word of a known part of speech into Esperanto by linear search of
' global vocabulary tables. lookForExpr first asks lookForMultiples how many synonym entries the
' word has. If there is more than one, it returns whatever checkMultiples picks from that result.
' Otherwise it selects one of eight tables by the WordType value, walks its rows from 1 up to that
' table's countVoc counter, and compares the column chosen by the language number (1 to 13) with
' the word. The tables and counters are shared state that must be filled before any call, and a
' word that matches nothing yields an empty string.
Partial Module TranslateEsperanto

    ''' <summary>
    ''' language selects which source column is compared. The numbers 1 to 13 map to the columns in
    ''' the same order in every table, and any other value matches no branch, so the result is "".
    ''' type picks the table, and only Pronomen, Nomen, Verb, Adverb, Adjective, Preposition,
    ''' Particle and Junction are handled, so any other WordType also returns "". dictWord is
    ''' compared whole, with no trimming or case folding in this method.
    ''' </summary>
    Public Function lookForExpr(language As Integer, dictWord As String, ByVal type As Globals.WordType) As String
        ' Stays empty unless some row matches, so an empty string is the not-found result that
        ' callers receive.
        Dim EspWord As String = ""
        ' The synonym lookup runs before any table scan and is passed the global source-language
        ' setting Globals.pubFromLanguage together with the word and its type.
        Dim synonymResult As VSynonym = lookForMultiples(Globals.pubFromLanguage, dictWord, type)
        ' Only the size of _num is used here. The rest of the VSynonym result is passed on
        ' untouched.
        Dim num As Integer = synonymResult._num

        ' Only a count above 1 diverts to checkMultiples. A count of 0 or 1 falls through to the
        ' typed table scan below, so a single synonym hit is looked up again in the table for its
        ' type.
        If num > 1 Then
            ' checkMultiples receives the whole VSynonym result, and its answer is returned
            ' unchanged. All type branches are skipped, even when that answer is empty.
            EspWord = checkMultiples(dictWord, synonymResult)
            Return EspWord
        End If
        ' The branches are exclusive: only the one table matching type is searched. A word stored
        ' only under another part of speech is therefore not found here.
        If type = Globals.WordType.Pronomen Then
            ' Rows run from 1 to countVocPronomen inclusive, so row 0 of the table is never read.
            ' The counter must not exceed the array's upper bound, or indexing throws
            ' IndexOutOfRangeException. A count of 0 skips the loop and leaves EspWord empty.
            For i As Integer = 1 To countVocPronomen
                ' VB's And does not short-circuit, so each condition reads and compares its column
                ' even when the language number differs. The = comparison follows the file's
                ' Option Compare setting, which is Binary and so case-sensitive by default.
                If language = 1 And Globals.pubVocabularyPro(i)._GerPronomen = dictWord Then
                    ' The loop has no Exit For, so a later matching row overwrites an earlier one.
                    ' If rows 4 and 9 both hold the word in the chosen column, the Esperanto form
                    ' from row 9 is returned.
                    EspWord = Globals.pubVocabularyPro(i)._EspPronomen
                ElseIf language = 2 And Globals.pubVocabularyPro(i)._EngPronomen = dictWord Then
                    EspWord = Globals.pubVocabularyPro(i)._EspPronomen
                ElseIf language = 3 And Globals.pubVocabularyPro(i)._FraPronomen = dictWord Then
                    EspWord = Globals.pubVocabularyPro(i)._EspPronomen
                ElseIf language = 4 And Globals.pubVocabularyPro(i)._SpaPronomen = dictWord Then
                    EspWord = Globals.pubVocabularyPro(i)._EspPronomen
                ElseIf language = 5 And Globals.pubVocabularyPro(i)._ItaPronomen = dictWord Then
                    EspWord = Globals.pubVocabularyPro(i)._EspPronomen
                ElseIf language = 6 And Globals.pubVocabularyPro(i)._PorPronomen = dictWord Then
                    EspWord = Globals.pubVocabularyPro(i)._EspPronomen
                ElseIf language = 7 And Globals.pubVocabularyPro(i)._DanPronomen = dictWord Then
                    EspWord = Globals.pubVocabularyPro(i)._EspPronomen
                ElseIf language = 8 And Globals.pubVocabularyPro(i)._SwePronomen = dictWord Then
                    EspWord = Globals.pubVocabularyPro(i)._EspPronomen
                ElseIf language = 9 And Globals.pubVocabularyPro(i)._GrePronomen = dictWord Then
                    EspWord = Globals.pubVocabularyPro(i)._EspPronomen
                ElseIf language = 10 And Globals.pubVocabularyPro(i)._RusPronomen = dictWord Then
                    EspWord = Globals.pubVocabularyPro(i)._EspPronomen
                ElseIf language = 11 And Globals.pubVocabularyPro(i)._PolPronomen = dictWord Then
                    EspWord = Globals.pubVocabularyPro(i)._EspPronomen
                ElseIf language = 12 And Globals.pubVocabularyPro(i)._CroPronomen = dictWord Then
                    EspWord = Globals.pubVocabularyPro(i)._EspPronomen
                ElseIf language = 13 And Globals.pubVocabularyPro(i)._AnyPronomen = dictWord Then
                    EspWord = Globals.pubVocabularyPro(i)._EspPronomen

                End If
            Next
        ElseIf type = Globals.WordType.Nomen Then
            ' Nouns use the same bounds rule, here 1 to countVocNomen, and the same
            ' language-to-column mapping as the pronoun loop.
            For i As Integer = 1 To countVocNomen
                ' With language 2, only the second branch can succeed, and it compares _EngNomen.
                ' The branches for 1 and 3 to 13 fail on their language test, so at most one
                ' column per row can set EspWord.
                If language = 1 And Globals.pubVocabularyNom(i)._GerNomen = dictWord Then
                    ' Only the Esperanto column is copied out. The matched row index is not kept,
                    ' so a caller cannot tell which row supplied the result.
                    EspWord = Globals.pubVocabularyNom(i)._EspNomen
                ElseIf language = 2 And Globals.pubVocabularyNom(i)._EngNomen = dictWord Then
                    EspWord = Globals.pubVocabularyNom(i)._EspNomen
                ElseIf language = 3 And Globals.pubVocabularyNom(i)._FraNomen = dictWord Then
                    EspWord = Globals.pubVocabularyNom(i)._EspNomen
                ElseIf language = 4 And Globals.pubVocabularyNom(i)._SpaNomen = dictWord Then
                    EspWord = Globals.pubVocabularyNom(i)._EspNomen
                ElseIf language = 5 And Globals.pubVocabularyNom(i)._ItaNomen = dictWord Then
                    EspWord = Globals.pubVocabularyNom(i)._EspNomen
                ElseIf language = 6 And Globals.pubVocabularyNom(i)._PorNomen = dictWord Then
                    EspWord = Globals.pubVocabularyNom(i)._EspNomen
                ElseIf language = 7 And Globals.pubVocabularyNom(i)._DanNomen = dictWord Then
                    EspWord = Globals.pubVocabularyNom(i)._EspNomen
                ElseIf language = 8 And Globals.pubVocabularyNom(i)._SweNomen = dictWord Then
                    EspWord = Globals.pubVocabularyNom(i)._EspNomen
                ElseIf language = 9 And Globals.pubVocabularyNom(i)._GreNomen = dictWord Then
                    EspWord = Globals.pubVocabularyNom(i)._EspNomen
                ElseIf language = 10 And Globals.pubVocabularyNom(i)._RusNomen = dictWord Then
                    EspWord = Globals.pubVocabularyNom(i)._EspNomen
                ElseIf language = 11 And Globals.pubVocabularyNom(i)._PolNomen = dictWord Then
                    EspWord = Globals.pubVocabularyNom(i)._EspNomen
                ElseIf language = 12 And Globals.pubVocabularyNom(i)._CroNomen = dictWord Then
                    EspWord = Globals.pubVocabularyNom(i)._EspNomen
                ElseIf language = 13 And Globals.pubVocabularyNom(i)._AnyNomen = dictWord Then
                    EspWord = Globals.pubVocabularyNom(i)._EspNomen
                End If
            Next
        ElseIf type = Globals.WordType.Verb Then
            ' Verbs scan rows 1 to countVocVerb with the same column order and the same rule that
            ' the last match wins.
            For i As Integer = 1 To countVocVerb
                ' If the word appears in the chosen column of rows 2, 5 and 11, EspWord is set
                ' three times and ends with row 11's _EspVerb.
                If language = 1 And Globals.pubVocabularyVer(i)._GerVerb = dictWord Then
                    EspWord = Globals.pubVocabularyVer(i)._EspVerb
                ElseIf language = 2 And Globals.pubVocabularyVer(i)._EngVerb = dictWord Then
                    EspWord = Globals.pubVocabularyVer(i)._EspVerb
                ElseIf language = 3 And Globals.pubVocabularyVer(i)._FraVerb = dictWord Then
                    EspWord = Globals.pubVocabularyVer(i)._EspVerb
                ElseIf language = 4 And Globals.pubVocabularyVer(i)._SpaVerb = dictWord Then
                    EspWord = Globals.pubVocabularyVer(i)._EspVerb
                ElseIf language = 5 And Globals.pubVocabularyVer(i)._ItaVerb = dictWord Then
                    EspWord = Globals.pubVocabularyVer(i)._EspVerb
                ElseIf language = 6 And Globals.pubVocabularyVer(i)._PorVerb = dictWord Then
                    EspWord = Globals.pubVocabularyVer(i)._EspVerb
                ElseIf language = 7 And Globals.pubVocabularyVer(i)._DanVerb = dictWord Then
                    EspWord = Globals.pubVocabularyVer(i)._EspVerb
                ElseIf language = 8 And Globals.pubVocabularyVer(i)._SweVerb = dictWord Then
                    EspWord = Globals.pubVocabularyVer(i)._EspVerb
                ElseIf language = 9 And Globals.pubVocabularyVer(i)._GreVerb = dictWord Then
                    EspWord = Globals.pubVocabularyVer(i)._EspVerb
                ElseIf language = 10 And Globals.pubVocabularyVer(i)._RusVerb = dictWord Then
                    EspWord = Globals.pubVocabularyVer(i)._EspVerb
                ElseIf language = 11 And Globals.pubVocabularyVer(i)._PolVerb = dictWord Then
                    EspWord = Globals.pubVocabularyVer(i)._EspVerb
                ElseIf language = 12 And Globals.pubVocabularyVer(i)._CroVerb = dictWord Then
                    EspWord = Globals.pubVocabularyVer(i)._EspVerb
                ElseIf language = 13 And Globals.pubVocabularyVer(i)._AnyVerb = dictWord Then
                    EspWord = Globals.pubVocabularyVer(i)._EspVerb
                End If
            Next

        ElseIf type = Globals.WordType.Adverb Then
            ' This is the same scan over pubVocabularyAdv up to countVocAdverb, with the same
            ' column order and last-match rule.
            For i As Integer = 1 To countVocAdverb
                If language = 1 And Globals.pubVocabularyAdv(i)._GerAdverb = dictWord Then
                    EspWord = Globals.pubVocabularyAdv(i)._EspAdverb
                ElseIf language = 2 And Globals.pubVocabularyAdv(i)._EngAdverb = dictWord Then
                    EspWord = Globals.pubVocabularyAdv(i)._EspAdverb
                ElseIf language = 3 And Globals.pubVocabularyAdv(i)._FraAdverb = dictWord Then
                    EspWord = Globals.pubVocabularyAdv(i)._EspAdverb
                ElseIf language = 4 And Globals.pubVocabularyAdv(i)._SpaAdverb = dictWord Then
                    EspWord = Globals.pubVocabularyAdv(i)._EspAdverb
                ElseIf language = 5 And Globals.pubVocabularyAdv(i)._ItaAdverb = dictWord Then
                    EspWord = Globals.pubVocabularyAdv(i)._EspAdverb
                ElseIf language = 6 And Globals.pubVocabularyAdv(i)._PorAdverb = dictWord Then
                    EspWord = Globals.pubVocabularyAdv(i)._EspAdverb
                ElseIf language = 7 And Globals.pubVocabularyAdv(i)._DanAdverb = dictWord Then
                    EspWord = Globals.pubVocabularyAdv(i)._EspAdverb
                ElseIf language = 8 And Globals.pubVocabularyAdv(i)._SweAdverb = dictWord Then
                    EspWord = Globals.pubVocabularyAdv(i)._EspAdverb
                ElseIf language = 9 And Globals.pubVocabularyAdv(i)._GreAdverb = dictWord Then
                    EspWord = Globals.pubVocabularyAdv(i)._EspAdverb
                ElseIf language = 10 And Globals.pubVocabularyAdv(i)._RusAdverb = dictWord Then
                    EspWord = Globals.pubVocabularyAdv(i)._EspAdverb
                ElseIf language = 11 And Globals.pubVocabularyAdv(i)._PolAdverb = dictWord Then
                    EspWord = Globals.pubVocabularyAdv(i)._EspAdverb
                ElseIf language = 12 And Globals.pubVocabularyAdv(i)._CroAdverb = dictWord Then
                    EspWord = Globals.pubVocabularyAdv(i)._EspAdverb
                ElseIf language = 13 And Globals.pubVocabularyAdv(i)._AnyAdverb = dictWord Then
                    EspWord = Globals.pubVocabularyAdv(i)._EspAdverb
                End If
            Next

        ElseIf type = Globals.WordType.Adjective Then
            ' Adjectives scan rows 1 to countVocAdjective in the same way. A zero counter means no
            ' adjective can ever be found.
            For i As Integer = 1 To countVocAdjective
                ' A row whose source column equals dictWord but whose _EspAdjective is empty still
                ' overwrites EspWord, so a later empty entry can replace an earlier non-empty
                ' match.
                If language = 1 And Globals.pubVocabularyAdj(i)._GerAdjective = dictWord Then
                    EspWord = Globals.pubVocabularyAdj(i)._EspAdjective
                ElseIf language = 2 And Globals.pubVocabularyAdj(i)._EngAdjective = dictWord Then
                    EspWord = Globals.pubVocabularyAdj(i)._EspAdjective
                ElseIf language = 3 And Globals.pubVocabularyAdj(i)._FraAdjective = dictWord Then
                    EspWord = Globals.pubVocabularyAdj(i)._EspAdjective
                ElseIf language = 4 And Globals.pubVocabularyAdj(i)._SpaAdjective = dictWord Then
                    EspWord = Globals.pubVocabularyAdj(i)._EspAdjective
                ElseIf language = 5 And Globals.pubVocabularyAdj(i)._ItaAdjective = dictWord Then
                    EspWord = Globals.pubVocabularyAdj(i)._EspAdjective
                ElseIf language = 6 And Globals.pubVocabularyAdj(i)._PorAdjective = dictWord Then
                    EspWord = Globals.pubVocabularyAdj(i)._EspAdjective
                ElseIf language = 7 And Globals.pubVocabularyAdj(i)._DanAdjective = dictWord Then
                    EspWord = Globals.pubVocabularyAdj(i)._EspAdjective
                ElseIf language = 8 And Globals.pubVocabularyAdj(i)._SweAdjective = dictWord Then
                    EspWord = Globals.pubVocabularyAdj(i)._EspAdjective
                ElseIf language = 9 And Globals.pubVocabularyAdj(i)._GreAdjective = dictWord Then
                    EspWord = Globals.pubVocabularyAdj(i)._EspAdjective
                ElseIf language = 10 And Globals.pubVocabularyAdj(i)._RusAdjective = dictWord Then
                    EspWord = Globals.pubVocabularyAdj(i)._EspAdjective
                ElseIf language = 11 And Globals.pubVocabularyAdj(i)._PolAdjective = dictWord Then
                    EspWord = Globals.pubVocabularyAdj(i)._EspAdjective
                ElseIf language = 12 And Globals.pubVocabularyAdj(i)._CroAdjective = dictWord Then
                    EspWord = Globals.pubVocabularyAdj(i)._EspAdjective
                ElseIf language = 13 And Globals.pubVocabularyAdj(i)._AnyAdjective = dictWord Then
                    EspWord = Globals.pubVocabularyAdj(i)._EspAdjective
                End If
            Next

        ElseIf type = Globals.WordType.Preposition Then
            ' Prepositions scan rows 1 to countVocPreposition using the same thirteen language
            ' columns.
            For i As Integer = 1 To countVocPreposition
                ' As in every loop, each row costs up to thirteen string comparisons, because And
                ' evaluates both sides. A full scan of n rows may perform about 13n comparisons
                ' before the result is known.
                If language = 1 And Globals.pubVocabularyPre(i)._GerPreposition = dictWord Then
                    EspWord = Globals.pubVocabularyPre(i)._EspPreposition
                ElseIf language = 2 And Globals.pubVocabularyPre(i)._EngPreposition = dictWord Then
                    EspWord = Globals.pubVocabularyPre(i)._EspPreposition
                ElseIf language = 3 And Globals.pubVocabularyPre(i)._FraPreposition = dictWord Then
                    EspWord = Globals.pubVocabularyPre(i)._EspPreposition
                ElseIf language = 4 And Globals.pubVocabularyPre(i)._SpaPreposition = dictWord Then
                    EspWord = Globals.pubVocabularyPre(i)._EspPreposition
                ElseIf language = 5 And Globals.pubVocabularyPre(i)._ItaPreposition = dictWord Then
                    EspWord = Globals.pubVocabularyPre(i)._EspPreposition
                ElseIf language = 6 And Globals.pubVocabularyPre(i)._PorPreposition = dictWord Then
                    EspWord = Globals.pubVocabularyPre(i)._EspPreposition
                ElseIf language = 7 And Globals.pubVocabularyPre(i)._DanPreposition = dictWord Then
                    EspWord = Globals.pubVocabularyPre(i)._EspPreposition
                ElseIf language = 8 And Globals.pubVocabularyPre(i)._SwePreposition = dictWord Then
                    EspWord = Globals.pubVocabularyPre(i)._EspPreposition
                ElseIf language = 9 And Globals.pubVocabularyPre(i)._GrePreposition = dictWord Then
                    EspWord = Globals.pubVocabularyPre(i)._EspPreposition
                ElseIf language = 10 And Globals.pubVocabularyPre(i)._RusPreposition = dictWord Then
                    EspWord = Globals.pubVocabularyPre(i)._EspPreposition
                ElseIf language = 11 And Globals.pubVocabularyPre(i)._PolPreposition = dictWord Then
                    EspWord = Globals.pubVocabularyPre(i)._EspPreposition
                ElseIf language = 12 And Globals.pubVocabularyPre(i)._CroPreposition = dictWord Then
                    EspWord = Globals.pubVocabularyPre(i)._EspPreposition
                ElseIf language = 13 And Globals.pubVocabularyPre(i)._AnyPreposition = dictWord Then
                    EspWord = Globals.pubVocabularyPre(i)._EspPreposition
                End If
            Next

        ElseIf type = Globals.WordType.Particle Then
            ' Particles scan rows 1 to countVocParticle with the same mapping and the same rule
            ' that the last match wins.
            For i As Integer = 1 To countVocParticle
                ' Only _GerParticle is compared for language 1, so a particle stored under another
                ' language's column is ignored for a German lookup.
                If language = 1 And Globals.pubVocabularyPar(i)._GerParticle = dictWord Then
                    EspWord = Globals.pubVocabularyPar(i)._EspParticle
                ElseIf language = 2 And Globals.pubVocabularyPar(i)._EngParticle = dictWord Then
                    EspWord = Globals.pubVocabularyPar(i)._EspParticle
                ElseIf language = 3 And Globals.pubVocabularyPar(i)._FraParticle = dictWord Then
                    EspWord = Globals.pubVocabularyPar(i)._EspParticle
                ElseIf language = 4 And Globals.pubVocabularyPar(i)._SpaParticle = dictWord Then
                    EspWord = Globals.pubVocabularyPar(i)._EspParticle
                ElseIf language = 5 And Globals.pubVocabularyPar(i)._ItaParticle = dictWord Then
                    EspWord = Globals.pubVocabularyPar(i)._EspParticle
                ElseIf language = 6 And Globals.pubVocabularyPar(i)._PorParticle = dictWord Then
                    EspWord = Globals.pubVocabularyPar(i)._EspParticle
                ElseIf language = 7 And Globals.pubVocabularyPar(i)._DanParticle = dictWord Then
                    EspWord = Globals.pubVocabularyPar(i)._EspParticle
                ElseIf language = 8 And Globals.pubVocabularyPar(i)._SweParticle = dictWord Then
                    EspWord = Globals.pubVocabularyPar(i)._EspParticle
                ElseIf language = 9 And Globals.pubVocabularyPar(i)._GreParticle = dictWord Then
                    EspWord = Globals.pubVocabularyPar(i)._EspParticle
                ElseIf language = 10 And Globals.pubVocabularyPar(i)._RusParticle = dictWord Then
                    EspWord = Globals.pubVocabularyPar(i)._EspParticle
                ElseIf language = 11 And Globals.pubVocabularyPar(i)._PolParticle = dictWord Then
                    EspWord = Globals.pubVocabularyPar(i)._EspParticle
                ElseIf language = 12 And Globals.pubVocabularyPar(i)._CroParticle = dictWord Then
                    EspWord = Globals.pubVocabularyPar(i)._EspParticle
                ElseIf language = 13 And Globals.pubVocabularyPar(i)._AnyParticle = dictWord Then
                    EspWord = Globals.pubVocabularyPar(i)._EspParticle
                End If
            Next
        ElseIf type = Globals.WordType.Junction Then
            ' Junctions scan rows 1 to countVocJunction. This is the last branch, so any WordType
            ' not listed above falls past it with EspWord still empty.
            For i As Integer = 1 To countVocJunction
                ' The same overwrite rule applies: the highest-numbered matching row up to
                ' countVocJunction supplies the result.
                If language = 1 And Globals.pubVocabularyJun(i)._GerJunction = dictWord Then
                    EspWord = Globals.pubVocabularyJun(i)._EspJunction
                ElseIf language = 2 And Globals.pubVocabularyJun(i)._EngJunction = dictWord Then
                    EspWord = Globals.pubVocabularyJun(i)._EspJunction
                ElseIf language = 3 And Globals.pubVocabularyJun(i)._FraJunction = dictWord Then
                    EspWord = Globals.pubVocabularyJun(i)._EspJunction
                ElseIf language = 4 And Globals.pubVocabularyJun(i)._SpaJunction = dictWord Then
                    EspWord = Globals.pubVocabularyJun(i)._EspJunction
                ElseIf language = 5 And Globals.pubVocabularyJun(i)._ItaJunction = dictWord Then
                    EspWord = Globals.pubVocabularyJun(i)._EspJunction
                ElseIf language = 6 And Globals.pubVocabularyJun(i)._PorJunction = dictWord Then
                    EspWord = Globals.pubVocabularyJun(i)._EspJunction
                ElseIf language = 7 And Globals.pubVocabularyJun(i)._DanJunction = dictWord Then
                    EspWord = Globals.pubVocabularyJun(i)._EspJunction
                ElseIf language = 8 And Globals.pubVocabularyJun(i)._SweJunction = dictWord Then
                    EspWord = Globals.pubVocabularyJun(i)._EspJunction
                ElseIf language = 9 And Globals.pubVocabularyJun(i)._GreJunction = dictWord Then
                    EspWord = Globals.pubVocabularyJun(i)._EspJunction
                ElseIf language = 10 And Globals.pubVocabularyJun(i)._RusJunction = dictWord Then
                    EspWord = Globals.pubVocabularyJun(i)._EspJunction
                ElseIf language = 11 And Globals.pubVocabularyJun(i)._PolJunction = dictWord Then
                    EspWord = Globals.pubVocabularyJun(i)._EspJunction
                ElseIf language = 12 And Globals.pubVocabularyJun(i)._CroJunction = dictWord Then
                    EspWord = Globals.pubVocabularyJun(i)._EspJunction
                ElseIf language = 13 And Globals.pubVocabularyJun(i)._AnyJunction = dictWord Then
                    EspWord = Globals.pubVocabularyJun(i)._EspJunction
                End If
            Next
        End If
        ' Reached after the chosen branch has finished, or directly when no branch applied. It
        ' returns the last matched Esperanto form, or "" when nothing matched, and callers must
        ' treat "" as not found.
        Return EspWord
    End Function

End Module
