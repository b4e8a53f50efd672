Partial Module TranslateEsperanto


    ''' <summary>
    ''' Finds every dictionary entry of the given part of speech whose column for the given language
    ''' equals dictWord. For each match it returns the entry's table position with its synonym,
    ''' conjugation and Esperanto fields. The count is in _num, and matches fill slots 1 to _num in
    ''' table order. When nothing matches, or Type is none of the tested values, _num is 0.
    ''' </summary>
    Public Function lookForMultiples(ByVal language As Globals.LangName, ByVal dictWord As String, ByVal Type As WordType) As VSynonym

        ' Position of the current entry in the table chosen by Type, starting at 1. The position
        ' of each match is stored as-is in Indices.
        Dim Vocabulary As Integer

        ' Number of matches so far. It is raised before each write, so slot 0 is never filled and
        ' matches occupy slots 1 to Stack. If no branch below runs, it keeps the Integer default
        ' of 0.
        Dim Stack As Integer

        ' Dim (12) gives 13 slots, 0 to 12. Slot 0 stays unused, so at most 12 matches fit. A 13th
        ' match raises Stack to 13 and the write throws IndexOutOfRangeException. With 3 matches,
        ' slots 1 to 3 are filled and slots 4 to 12 stay 0.
        Dim Indices(12) As Integer
        ' Syn, Kon and Esp run parallel to Indices: slot k in all four arrays describes the same
        ' entry. Slots that are never filled stay Nothing.
        Dim Syn(12) As String
        ' Kon has the same bounds as Indices, 0 to 12, so every slot that Stack can reach in
        ' Indices also exists here. If one of the four arrays were resized on its own, a match
        ' that fits the others could throw on this one, or its slots would stop lining up with
        ' theirs.
        Dim Kon(12) As String
        ' Esp completes the set of four parallel arrays. In each match it is written last, after
        ' Indices, Syn and Kon, so all four slots for one entry are set before the loop moves on
        ' to the next position.
        Dim Esp(12) As String
        ' All four arrays are declared inside this function, so each call returns new arrays that
        ' no earlier result shares.
        Dim returnValue As VSynonym


        ' Each branch scans only one part-of-speech table with its own count. If Type matches none
        ' of these tests, no table is searched and an empty result is returned.
        If (Type = WordType.Pronomen) Then

            ' Each branch starts its own count from 0. Only one branch runs per call, so counts
            ' never mix across tables.
            Stack = 0

            ' The scan runs from 1 to countVocPronomen, so element 0 of pubVocabularyPro is never
            ' compared. A count of 0 skips the loop and leaves Stack at 0.
            For Vocabulary = 1 To countVocPronomen

                ' The language value selects exactly one column per entry, so at most one test in
                ' this chain can be true and an entry is counted at most once. VB's And evaluates
                ' both sides, so the field is read for every entry whatever the language. The test
                ' is whole-string equality, not a prefix or substring match, and case sensitivity
                ' follows the project's Option Compare setting. A language value with no test here
                ' finds nothing.
                If ((language = LangName.Deutsch) And (pubVocabularyPro(Vocabulary)._GerPronomen) = dictWord) Then
                    ' The increment comes before the writes, which turns the running count into
                    ' the slot to fill. With Stack at 0, the first pronoun match raises it to 1
                    ' and writes slot 1, and the next match writes slot 2. After the loop, Stack
                    ' is the number of pronoun entries whose tested column equals dictWord.
                    Stack = Stack + 1
                    ' This is a position in pubVocabularyPro. It identifies an entry only together
                    ' with WordType.Pronomen, because each part of speech has its own numbering.
                    Indices(Stack) = Vocabulary
                    ' Synonym, conjugation and Esperanto come from the same entry that matched,
                    ' which keeps the four arrays aligned by slot.
                    Syn(Stack) = pubVocabularyPro(Vocabulary)._SynPronomen
                    ' Vocabulary has not changed since the test, so _KonPronomen is read from the
                    ' entry that matched. Kon(Stack) therefore lines up with Indices(Stack) and
                    ' Syn(Stack).
                    Kon(Stack) = pubVocabularyPro(Vocabulary)._KonPronomen
                    ' .NET strings are immutable, so reassigning _EspPronomen in the table after
                    ' this call does not change the string already held in this slot. The result
                    ' reflects the table as it was during the scan.
                    Esp(Stack) = pubVocabularyPro(Vocabulary)._EspPronomen
                ElseIf ((language = LangName.English) And (pubVocabularyPro(Vocabulary)._EngPronomen) = dictWord) Then
                    ' The English block repeats the Deutsch block with _EngPronomen in the test.
                    ' When language is English, an entry counts only if _EngPronomen equals
                    ' dictWord; a match in any other column of that entry adds nothing.
                    Stack = Stack + 1
                    ' Positions are stored in ascending order because the loop counts upward.
                    ' Example: English matches at positions 4 and 9 give Indices(1) = 4 and
                    ' Indices(2) = 9, and the fields in slot 1 come from position 4.
                    Indices(Stack) = Vocabulary
                    Syn(Stack) = pubVocabularyPro(Vocabulary)._SynPronomen
                    Kon(Stack) = pubVocabularyPro(Vocabulary)._KonPronomen
                    Esp(Stack) = pubVocabularyPro(Vocabulary)._EspPronomen
                ElseIf ((language = LangName.Francais) And (pubVocabularyPro(Vocabulary)._FraPronomen) = dictWord) Then
                    ' Every block in this table repeats the same four writes and differs only in
                    ' the column tested. Any change to what a match stores must be repeated in
                    ' each of the thirteen blocks here and in the blocks of the other seven
                    ' tables.
                    Stack = Stack + 1
                    Indices(Stack) = Vocabulary
                    Syn(Stack) = pubVocabularyPro(Vocabulary)._SynPronomen
                    Kon(Stack) = pubVocabularyPro(Vocabulary)._KonPronomen
                    Esp(Stack) = pubVocabularyPro(Vocabulary)._EspPronomen
                ElseIf ((language = LangName.Espanol) And (pubVocabularyPro(Vocabulary)._SpaPronomen) = dictWord) Then
                    ' Two pronoun entries with the same _SpaPronomen value both match and take
                    ' separate slots, because nothing merges duplicates. Example: entries 3 and 7
                    ' both equal dictWord, so the count becomes 2 with Indices(1) = 3 and
                    ' Indices(2) = 7.
                    Stack = Stack + 1
                    Indices(Stack) = Vocabulary
                    Syn(Stack) = pubVocabularyPro(Vocabulary)._SynPronomen
                    Kon(Stack) = pubVocabularyPro(Vocabulary)._KonPronomen
                    Esp(Stack) = pubVocabularyPro(Vocabulary)._EspPronomen
                ElseIf ((language = LangName.Italiano) And (pubVocabularyPro(Vocabulary)._ItaPronomen) = dictWord) Then
                    Stack = Stack + 1
                    Indices(Stack) = Vocabulary
                    Syn(Stack) = pubVocabularyPro(Vocabulary)._SynPronomen
                    Kon(Stack) = pubVocabularyPro(Vocabulary)._KonPronomen
                    Esp(Stack) = pubVocabularyPro(Vocabulary)._EspPronomen
                ElseIf ((language = LangName.Portoguese) And (pubVocabularyPro(Vocabulary)._PorPronomen) = dictWord) Then
                    ' The Portoguese test uses _PorPronomen. Nothing trims either side before the
                    ' comparison, so an entry whose _PorPronomen differs from dictWord only by
                    ' leading or trailing spaces does not match.
                    Stack = Stack + 1
                    Indices(Stack) = Vocabulary
                    Syn(Stack) = pubVocabularyPro(Vocabulary)._SynPronomen
                    Kon(Stack) = pubVocabularyPro(Vocabulary)._KonPronomen
                    Esp(Stack) = pubVocabularyPro(Vocabulary)._EspPronomen
                ElseIf ((language = LangName.Dansk) And (pubVocabularyPro(Vocabulary)._DanPronomen) = dictWord) Then
                    Stack = Stack + 1
                    Indices(Stack) = Vocabulary
                    Syn(Stack) = pubVocabularyPro(Vocabulary)._SynPronomen
                    Kon(Stack) = pubVocabularyPro(Vocabulary)._KonPronomen
                    Esp(Stack) = pubVocabularyPro(Vocabulary)._EspPronomen
                ElseIf ((language = LangName.Svenska) And (pubVocabularyPro(Vocabulary)._SwePronomen) = dictWord) Then
                    ' When language is Svenska, only _SwePronomen is compared. A word stored only
                    ' in _DanPronomen of the same entry is not found, because no block falls back
                    ' to another column.
                    Stack = Stack + 1
                    Indices(Stack) = Vocabulary
                    Syn(Stack) = pubVocabularyPro(Vocabulary)._SynPronomen
                    Kon(Stack) = pubVocabularyPro(Vocabulary)._KonPronomen
                    Esp(Stack) = pubVocabularyPro(Vocabulary)._EspPronomen
                ElseIf ((language = LangName.Ellenika) And (pubVocabularyPro(Vocabulary)._GrePronomen) = dictWord) Then
                    Stack = Stack + 1
                    Indices(Stack) = Vocabulary
                    Syn(Stack) = pubVocabularyPro(Vocabulary)._SynPronomen
                    Kon(Stack) = pubVocabularyPro(Vocabulary)._KonPronomen
                    Esp(Stack) = pubVocabularyPro(Vocabulary)._EspPronomen
                ElseIf ((language = LangName.Russkij) And (pubVocabularyPro(Vocabulary)._RusPronomen) = dictWord) Then
                    ' Russkij uses _RusPronomen. The language does not change during the loop, so
                    ' within one call only one block of this chain can ever fire. Every slot in
                    ' the result therefore comes from the same column.
                    Stack = Stack + 1
                    Indices(Stack) = Vocabulary
                    Syn(Stack) = pubVocabularyPro(Vocabulary)._SynPronomen
                    Kon(Stack) = pubVocabularyPro(Vocabulary)._KonPronomen
                    Esp(Stack) = pubVocabularyPro(Vocabulary)._EspPronomen
                ElseIf ((language = LangName.Polski) And (pubVocabularyPro(Vocabulary)._PolPronomen) = dictWord) Then
                    Stack = Stack + 1
                    Indices(Stack) = Vocabulary
                    Syn(Stack) = pubVocabularyPro(Vocabulary)._SynPronomen
                    Kon(Stack) = pubVocabularyPro(Vocabulary)._KonPronomen
                    Esp(Stack) = pubVocabularyPro(Vocabulary)._EspPronomen
                ElseIf ((language = LangName.Hrvatski) And (pubVocabularyPro(Vocabulary)._CroPronomen) = dictWord) Then
                    ' Hrvatski compares _CroPronomen. A match here, as in every block, leaves
                    ' Vocabulary untouched. The loop continues at the next position, so later
                    ' entries can still match.
                    Stack = Stack + 1
                    Indices(Stack) = Vocabulary
                    Syn(Stack) = pubVocabularyPro(Vocabulary)._SynPronomen
                    Kon(Stack) = pubVocabularyPro(Vocabulary)._KonPronomen
                    Esp(Stack) = pubVocabularyPro(Vocabulary)._EspPronomen
                ElseIf ((language = LangName.AnyLang) And (pubVocabularyPro(Vocabulary)._AnyPronomen) = dictWord) Then
                    ' LangName.AnyLang does not search all columns; it compares only _AnyPronomen.
                    ' A word present in _GerPronomen but not in _AnyPronomen is not found when
                    ' language is AnyLang.
                    Stack = Stack + 1
                    ' The stored position comes from the same loop counter whichever block fired.
                    ' The result therefore holds no record of which column matched; that follows
                    ' only from the language the caller passed.
                    Indices(Stack) = Vocabulary
                    Syn(Stack) = pubVocabularyPro(Vocabulary)._SynPronomen
                    Kon(Stack) = pubVocabularyPro(Vocabulary)._KonPronomen
                    ' This is the last write of the last pronoun block. When the loop ends, Stack
                    ' and the four arrays hold the pronoun result, and the ElseIf branches for the
                    ' other types are skipped entirely.
                    Esp(Stack) = pubVocabularyPro(Vocabulary)._EspPronomen
                End If

            Next Vocabulary


        ElseIf (Type = WordType.Nomen) Then

            ' Same scan as for pronouns, over the noun table. Restarting at 0 keeps noun matches
            ' in slots 1 to Stack.
            Stack = 0

            ' The loop is bounded by countVocNomen, starting at 1. Element 0 of pubVocabularyNom
            ' is not searched.
            For Vocabulary = 1 To countVocNomen

                ' One column is compared per entry, chosen by language. Only one test can succeed
                ' per entry.
                If ((language = LangName.Deutsch) And (pubVocabularyNom(Vocabulary)._GerNomen) = dictWord) Then
                    ' The noun count starts fresh, so this increment makes the first noun match
                    ' slot 1. Example: Deutsch matches at noun positions 2 and 11 end the loop
                    ' with Stack = 2, Indices(1) = 2 and Indices(2) = 11.
                    Stack = Stack + 1
                    ' This is a position in pubVocabularyNom, meaningful only with WordType.Nomen.
                    Indices(Stack) = Vocabulary
                    ' The fields read for nouns are the noun table's own _SynNomen, _KonNomen and
                    ' _EspNomen. The result has the same shape as for pronouns, so a caller reads
                    ' it the same way whatever Type it passed.
                    Syn(Stack) = pubVocabularyNom(Vocabulary)._SynNomen
                    Kon(Stack) = pubVocabularyNom(Vocabulary)._KonNomen
                    ' Each read indexes pubVocabularyNom at Vocabulary, which runs up to
                    ' countVocNomen. The table therefore needs an element at every position from 1
                    ' to countVocNomen, and the test reads that element before any match is
                    ' recorded.
                    Esp(Stack) = pubVocabularyNom(Vocabulary)._EspNomen
                ElseIf ((language = LangName.English) And (pubVocabularyNom(Vocabulary)._EngNomen) = dictWord) Then
                    ' When language is English, this block compares _EngNomen. The Deutsch test on
                    ' the same entry is evaluated first and fails because its language check is
                    ' false. Each entry passes through every test above the one whose language
                    ' matches.
                    Stack = Stack + 1
                    Indices(Stack) = Vocabulary
                    Syn(Stack) = pubVocabularyNom(Vocabulary)._SynNomen
                    Kon(Stack) = pubVocabularyNom(Vocabulary)._KonNomen
                    Esp(Stack) = pubVocabularyNom(Vocabulary)._EspNomen
                ElseIf ((language = LangName.Francais) And (pubVocabularyNom(Vocabulary)._FraNomen) = dictWord) Then
                    Stack = Stack + 1
                    Indices(Stack) = Vocabulary
                    Syn(Stack) = pubVocabularyNom(Vocabulary)._SynNomen
                    Kon(Stack) = pubVocabularyNom(Vocabulary)._KonNomen
                    Esp(Stack) = pubVocabularyNom(Vocabulary)._EspNomen
                ElseIf ((language = LangName.Espanol) And (pubVocabularyNom(Vocabulary)._SpaNomen) = dictWord) Then
                    Stack = Stack + 1
                    Indices(Stack) = Vocabulary
                    Syn(Stack) = pubVocabularyNom(Vocabulary)._SynNomen
                    Kon(Stack) = pubVocabularyNom(Vocabulary)._KonNomen
                    Esp(Stack) = pubVocabularyNom(Vocabulary)._EspNomen
                ElseIf ((language = LangName.Italiano) And (pubVocabularyNom(Vocabulary)._ItaNomen) = dictWord) Then
                    Stack = Stack + 1
                    Indices(Stack) = Vocabulary
                    Syn(Stack) = pubVocabularyNom(Vocabulary)._SynNomen
                    Kon(Stack) = pubVocabularyNom(Vocabulary)._KonNomen
                    Esp(Stack) = pubVocabularyNom(Vocabulary)._EspNomen
                ElseIf ((language = LangName.Portoguese) And (pubVocabularyNom(Vocabulary)._PorNomen) = dictWord) Then
                    ' Portoguese nouns compare _PorNomen. The function uses only local variables
                    ' and reads the tables, so it keeps no state between calls. Two calls with the
                    ' same arguments over an unchanged table return equal results.
                    Stack = Stack + 1
                    Indices(Stack) = Vocabulary
                    Syn(Stack) = pubVocabularyNom(Vocabulary)._SynNomen
                    Kon(Stack) = pubVocabularyNom(Vocabulary)._KonNomen
                    Esp(Stack) = pubVocabularyNom(Vocabulary)._EspNomen
                ElseIf ((language = LangName.Dansk) And (pubVocabularyNom(Vocabulary)._DanNomen) = dictWord) Then
                    Stack = Stack + 1
                    Indices(Stack) = Vocabulary
                    Syn(Stack) = pubVocabularyNom(Vocabulary)._SynNomen
                    Kon(Stack) = pubVocabularyNom(Vocabulary)._KonNomen
                    Esp(Stack) = pubVocabularyNom(Vocabulary)._EspNomen
                ElseIf ((language = LangName.Svenska) And (pubVocabularyNom(Vocabulary)._SweNomen) = dictWord) Then
                    Stack = Stack + 1
                    Indices(Stack) = Vocabulary
                    Syn(Stack) = pubVocabularyNom(Vocabulary)._SynNomen
                    Kon(Stack) = pubVocabularyNom(Vocabulary)._KonNomen
                    Esp(Stack) = pubVocabularyNom(Vocabulary)._EspNomen
                ElseIf ((language = LangName.Ellenika) And (pubVocabularyNom(Vocabulary)._GreNomen) = dictWord) Then
                    Stack = Stack + 1
                    Indices(Stack) = Vocabulary
                    Syn(Stack) = pubVocabularyNom(Vocabulary)._SynNomen
                    Kon(Stack) = pubVocabularyNom(Vocabulary)._KonNomen
                    Esp(Stack) = pubVocabularyNom(Vocabulary)._EspNomen
                ElseIf ((language = LangName.Russkij) And (pubVocabularyNom(Vocabulary)._RusNomen) = dictWord) Then
                    ' Russkij nouns compare _RusNomen. The position stored next is the noun
                    ' entry's index, not a match count, so it can be larger than 12. The arrays
                    ' limit only the number of matches, not how far into the table a match lies.
                    Stack = Stack + 1
                    Indices(Stack) = Vocabulary
                    Syn(Stack) = pubVocabularyNom(Vocabulary)._SynNomen
                    Kon(Stack) = pubVocabularyNom(Vocabulary)._KonNomen
                    Esp(Stack) = pubVocabularyNom(Vocabulary)._EspNomen
                ElseIf ((language = LangName.Polski) And (pubVocabularyNom(Vocabulary)._PolNomen) = dictWord) Then
                    Stack = Stack + 1
                    Indices(Stack) = Vocabulary
                    Syn(Stack) = pubVocabularyNom(Vocabulary)._SynNomen
                    Kon(Stack) = pubVocabularyNom(Vocabulary)._KonNomen
                    Esp(Stack) = pubVocabularyNom(Vocabulary)._EspNomen
                ElseIf ((language = LangName.Hrvatski) And (pubVocabularyNom(Vocabulary)._CroNomen) = dictWord) Then
                    Stack = Stack + 1
                    Indices(Stack) = Vocabulary
                    Syn(Stack) = pubVocabularyNom(Vocabulary)._SynNomen
                    Kon(Stack) = pubVocabularyNom(Vocabulary)._KonNomen
                    Esp(Stack) = pubVocabularyNom(Vocabulary)._EspNomen
                ElseIf ((language = LangName.AnyLang) And (pubVocabularyNom(Vocabulary)._AnyNomen) = dictWord) Then
                    ' AnyLang on nouns compares only _AnyNomen, the same rule as for pronouns. An
                    ' entry whose _AnyNomen never equals dictWord cannot be reached through
                    ' AnyLang at all.
                    Stack = Stack + 1
                    Indices(Stack) = Vocabulary
                    Syn(Stack) = pubVocabularyNom(Vocabulary)._SynNomen
                    Kon(Stack) = pubVocabularyNom(Vocabulary)._KonNomen
                    ' This is the last write for a noun match. Once the loop ends, control goes
                    ' straight to filling returnValue. No other table is searched in the same
                    ' call, even when the noun scan found nothing.
                    Esp(Stack) = pubVocabularyNom(Vocabulary)._EspNomen
                End If

            Next Vocabulary

        ElseIf (Type = WordType.Verb) Then

            ' Same scan, over the verb table.
            Stack = 0

            ' The loop is bounded by countVocVerb, starting at 1. Element 0 of pubVocabularyVer is
            ' not searched.
            For Vocabulary = 1 To countVocVerb

                ' One column is compared per entry, chosen by language. Only one test can succeed
                ' per entry.
                If ((language = LangName.Deutsch) And (pubVocabularyVer(Vocabulary)._GerVerb) = dictWord) Then
                    ' Verb matches again start in slot 1. Example: with countVocVerb = 0 the loop
                    ' body never runs and this line is never reached, so the result reports a
                    ' count of 0 for verbs.
                    Stack = Stack + 1
                    ' This is a position in pubVocabularyVer, meaningful only with WordType.Verb.
                    Indices(Stack) = Vocabulary
                    ' VB evaluates the end value of a For loop once, on entry, so countVocVerb is
                    ' read once per call. The scan covers positions 1 to the value countVocVerb
                    ' had when the loop began.
                    Syn(Stack) = pubVocabularyVer(Vocabulary)._SynVerb
                    Kon(Stack) = pubVocabularyVer(Vocabulary)._KonVerb
                    ' _EspVerb goes into the same slot as the entry's position. Example: if
                    ' dictWord matches verb entries 5 and 20, Esp(1) holds _EspVerb of entry 5 and
                    ' Esp(2) holds that of entry 20.
                    Esp(Stack) = pubVocabularyVer(Vocabulary)._EspVerb
                ElseIf ((language = LangName.English) And (pubVocabularyVer(Vocabulary)._EngVerb) = dictWord) Then
                    ' English verbs compare _EngVerb. Only whole-string equality counts, so a
                    ' dictWord that differs from the stored _EngVerb by any character is not
                    ' found.
                    Stack = Stack + 1
                    Indices(Stack) = Vocabulary
                    Syn(Stack) = pubVocabularyVer(Vocabulary)._SynVerb
                    Kon(Stack) = pubVocabularyVer(Vocabulary)._KonVerb
                    Esp(Stack) = pubVocabularyVer(Vocabulary)._EspVerb
                ElseIf ((language = LangName.Francais) And (pubVocabularyVer(Vocabulary)._FraVerb) = dictWord) Then
                    Stack = Stack + 1
                    Indices(Stack) = Vocabulary
                    Syn(Stack) = pubVocabularyVer(Vocabulary)._SynVerb
                    Kon(Stack) = pubVocabularyVer(Vocabulary)._KonVerb
                    Esp(Stack) = pubVocabularyVer(Vocabulary)._EspVerb
                ElseIf ((language = LangName.Espanol) And (pubVocabularyVer(Vocabulary)._SpaVerb) = dictWord) Then
                    Stack = Stack + 1
                    Indices(Stack) = Vocabulary
                    Syn(Stack) = pubVocabularyVer(Vocabulary)._SynVerb
                    Kon(Stack) = pubVocabularyVer(Vocabulary)._KonVerb
                    Esp(Stack) = pubVocabularyVer(Vocabulary)._EspVerb
                ElseIf ((language = LangName.Italiano) And (pubVocabularyVer(Vocabulary)._ItaVerb) = dictWord) Then
                    Stack = Stack + 1
                    Indices(Stack) = Vocabulary
                    Syn(Stack) = pubVocabularyVer(Vocabulary)._SynVerb
                    Kon(Stack) = pubVocabularyVer(Vocabulary)._KonVerb
                    Esp(Stack) = pubVocabularyVer(Vocabulary)._EspVerb
                ElseIf ((language = LangName.Portoguese) And (pubVocabularyVer(Vocabulary)._PorVerb) = dictWord) Then
                    ' Portoguese verbs compare _PorVerb. No block in any table tests _EspVerb,
                    ' _SynVerb or _KonVerb; these are only read into the result. A dictWord equal
                    ' to an entry's _EspVerb but not to its tested column is therefore not found.
                    Stack = Stack + 1
                    Indices(Stack) = Vocabulary
                    Syn(Stack) = pubVocabularyVer(Vocabulary)._SynVerb
                    Kon(Stack) = pubVocabularyVer(Vocabulary)._KonVerb
                    Esp(Stack) = pubVocabularyVer(Vocabulary)._EspVerb
                ElseIf ((language = LangName.Dansk) And (pubVocabularyVer(Vocabulary)._DanVerb) = dictWord) Then
                    Stack = Stack + 1
                    Indices(Stack) = Vocabulary
                    Syn(Stack) = pubVocabularyVer(Vocabulary)._SynVerb
                    Kon(Stack) = pubVocabularyVer(Vocabulary)._KonVerb
                    Esp(Stack) = pubVocabularyVer(Vocabulary)._EspVerb
                ElseIf ((language = LangName.Svenska) And (pubVocabularyVer(Vocabulary)._SweVerb) = dictWord) Then
                    Stack = Stack + 1
                    Indices(Stack) = Vocabulary
                    Syn(Stack) = pubVocabularyVer(Vocabulary)._SynVerb
                    Kon(Stack) = pubVocabularyVer(Vocabulary)._KonVerb
                    Esp(Stack) = pubVocabularyVer(Vocabulary)._EspVerb
                ElseIf ((language = LangName.Ellenika) And (pubVocabularyVer(Vocabulary)._GreVerb) = dictWord) Then
                    Stack = Stack + 1
                    Indices(Stack) = Vocabulary
                    Syn(Stack) = pubVocabularyVer(Vocabulary)._SynVerb
                    Kon(Stack) = pubVocabularyVer(Vocabulary)._KonVerb
                    Esp(Stack) = pubVocabularyVer(Vocabulary)._EspVerb
                ElseIf ((language = LangName.Russkij) And (pubVocabularyVer(Vocabulary)._RusVerb) = dictWord) Then
                    Stack = Stack + 1
                    Indices(Stack) = Vocabulary
                    Syn(Stack) = pubVocabularyVer(Vocabulary)._SynVerb
                    Kon(Stack) = pubVocabularyVer(Vocabulary)._KonVerb
                    Esp(Stack) = pubVocabularyVer(Vocabulary)._EspVerb
                ElseIf ((language = LangName.Polski) And (pubVocabularyVer(Vocabulary)._PolVerb) = dictWord) Then
                    Stack = Stack + 1
                    Indices(Stack) = Vocabulary
                    Syn(Stack) = pubVocabularyVer(Vocabulary)._SynVerb
                    Kon(Stack) = pubVocabularyVer(Vocabulary)._KonVerb
                    Esp(Stack) = pubVocabularyVer(Vocabulary)._EspVerb
                ElseIf ((language = LangName.Hrvatski) And (pubVocabularyVer(Vocabulary)._CroVerb) = dictWord) Then
                    Stack = Stack + 1
                    Indices(Stack) = Vocabulary
                    Syn(Stack) = pubVocabularyVer(Vocabulary)._SynVerb
                    Kon(Stack) = pubVocabularyVer(Vocabulary)._KonVerb
                    Esp(Stack) = pubVocabularyVer(Vocabulary)._EspVerb
                ElseIf ((language = LangName.AnyLang) And (pubVocabularyVer(Vocabulary)._AnyVerb) = dictWord) Then
                    ' AnyLang verbs compare only _AnyVerb. As in every table, AnyLang is one more
                    ' column with its own values, not a search across the others.
                    Stack = Stack + 1
                    Indices(Stack) = Vocabulary
                    Syn(Stack) = pubVocabularyVer(Vocabulary)._SynVerb
                    Kon(Stack) = pubVocabularyVer(Vocabulary)._KonVerb
                    ' This ends verb matching. After Next, Stack holds the verb count, and control
                    ' passes to the result assignment, skipping all remaining type tests.
                    Esp(Stack) = pubVocabularyVer(Vocabulary)._EspVerb
                End If

            Next Vocabulary


        ElseIf (Type = WordType.Adverb) Then

            ' Same scan, over the adverb table.
            Stack = 0

            ' The loop is bounded by countVocAdverb, starting at 1. Element 0 of pubVocabularyAdv
            ' is not searched.
            For Vocabulary = 1 To countVocAdverb

                ' One column is compared per entry, chosen by language. Only one test can succeed
                ' per entry.
                If ((language = LangName.Deutsch) And (pubVocabularyAdv(Vocabulary)._GerAdverb) = dictWord) Then
                    ' The adverb count starts at 0 and rises by one per matching entry. Example:
                    ' three Deutsch matches at adverb entries 1, 6 and 8 leave Stack = 3, with
                    ' slots 1 to 3 filled and slots 4 to 12 at their defaults.
                    Stack = Stack + 1
                    ' This is a position in pubVocabularyAdv, meaningful only with
                    ' WordType.Adverb.
                    Indices(Stack) = Vocabulary
                    ' _SynAdverb is read only after the test has passed. For entries that do not
                    ' match, none of the three fields read below is touched.
                    Syn(Stack) = pubVocabularyAdv(Vocabulary)._SynAdverb
                    Kon(Stack) = pubVocabularyAdv(Vocabulary)._KonAdverb
                    ' With Esp(Stack) written, the adverb match is complete. The arrays are
                    ' written only at the current Stack, and Stack only rises, so earlier slots
                    ' keep the values from their own match.
                    Esp(Stack) = pubVocabularyAdv(Vocabulary)._EspAdverb
                ElseIf ((language = LangName.English) And (pubVocabularyAdv(Vocabulary)._EngAdverb) = dictWord) Then
                    ' English adverbs compare _EngAdverb. The order of the blocks in this chain
                    ' does not change the result, because language can satisfy only one of them.
                    ' It changes only how many failing tests run before the matching one.
                    Stack = Stack + 1
                    Indices(Stack) = Vocabulary
                    Syn(Stack) = pubVocabularyAdv(Vocabulary)._SynAdverb
                    Kon(Stack) = pubVocabularyAdv(Vocabulary)._KonAdverb
                    Esp(Stack) = pubVocabularyAdv(Vocabulary)._EspAdverb
                ElseIf ((language = LangName.Francais) And (pubVocabularyAdv(Vocabulary)._FraAdverb) = dictWord) Then
                    Stack = Stack + 1
                    Indices(Stack) = Vocabulary
                    Syn(Stack) = pubVocabularyAdv(Vocabulary)._SynAdverb
                    Kon(Stack) = pubVocabularyAdv(Vocabulary)._KonAdverb
                    Esp(Stack) = pubVocabularyAdv(Vocabulary)._EspAdverb
                ElseIf ((language = LangName.Espanol) And (pubVocabularyAdv(Vocabulary)._SpaAdverb) = dictWord) Then
                    Stack = Stack + 1
                    Indices(Stack) = Vocabulary
                    Syn(Stack) = pubVocabularyAdv(Vocabulary)._SynAdverb
                    Kon(Stack) = pubVocabularyAdv(Vocabulary)._KonAdverb
                    Esp(Stack) = pubVocabularyAdv(Vocabulary)._EspAdverb
                ElseIf ((language = LangName.Italiano) And (pubVocabularyAdv(Vocabulary)._ItaAdverb) = dictWord) Then
                    Stack = Stack + 1
                    Indices(Stack) = Vocabulary
                    Syn(Stack) = pubVocabularyAdv(Vocabulary)._SynAdverb
                    Kon(Stack) = pubVocabularyAdv(Vocabulary)._KonAdverb
                    Esp(Stack) = pubVocabularyAdv(Vocabulary)._EspAdverb
                ElseIf ((language = LangName.Portoguese) And (pubVocabularyAdv(Vocabulary)._PorAdverb) = dictWord) Then
                    Stack = Stack + 1
                    Indices(Stack) = Vocabulary
                    Syn(Stack) = pubVocabularyAdv(Vocabulary)._SynAdverb
                    Kon(Stack) = pubVocabularyAdv(Vocabulary)._KonAdverb
                    Esp(Stack) = pubVocabularyAdv(Vocabulary)._EspAdverb
                ElseIf ((language = LangName.Dansk) And (pubVocabularyAdv(Vocabulary)._DanAdverb) = dictWord) Then
                    Stack = Stack + 1
                    Indices(Stack) = Vocabulary
                    Syn(Stack) = pubVocabularyAdv(Vocabulary)._SynAdverb
                    Kon(Stack) = pubVocabularyAdv(Vocabulary)._KonAdverb
                    Esp(Stack) = pubVocabularyAdv(Vocabulary)._EspAdverb
                ElseIf ((language = LangName.Svenska) And (pubVocabularyAdv(Vocabulary)._SweAdverb) = dictWord) Then
                    ' Svenska adverbs compare _SweAdverb. The loop has no early exit, so every
                    ' adverb entry is visited even when the first one already matches. The work
                    ' grows with countVocAdverb.
                    Stack = Stack + 1
                    Indices(Stack) = Vocabulary
                    Syn(Stack) = pubVocabularyAdv(Vocabulary)._SynAdverb
                    Kon(Stack) = pubVocabularyAdv(Vocabulary)._KonAdverb
                    Esp(Stack) = pubVocabularyAdv(Vocabulary)._EspAdverb
                ElseIf ((language = LangName.Ellenika) And (pubVocabularyAdv(Vocabulary)._GreAdverb) = dictWord) Then
                    Stack = Stack + 1
                    Indices(Stack) = Vocabulary
                    Syn(Stack) = pubVocabularyAdv(Vocabulary)._SynAdverb
                    Kon(Stack) = pubVocabularyAdv(Vocabulary)._KonAdverb
                    Esp(Stack) = pubVocabularyAdv(Vocabulary)._EspAdverb
                ElseIf ((language = LangName.Russkij) And (pubVocabularyAdv(Vocabulary)._RusAdverb) = dictWord) Then
                    Stack = Stack + 1
                    Indices(Stack) = Vocabulary
                    Syn(Stack) = pubVocabularyAdv(Vocabulary)._SynAdverb
                    Kon(Stack) = pubVocabularyAdv(Vocabulary)._KonAdverb
                    Esp(Stack) = pubVocabularyAdv(Vocabulary)._EspAdverb
                ElseIf ((language = LangName.Polski) And (pubVocabularyAdv(Vocabulary)._PolAdverb) = dictWord) Then
                    Stack = Stack + 1
                    Indices(Stack) = Vocabulary
                    Syn(Stack) = pubVocabularyAdv(Vocabulary)._SynAdverb
                    Kon(Stack) = pubVocabularyAdv(Vocabulary)._KonAdverb
                    Esp(Stack) = pubVocabularyAdv(Vocabulary)._EspAdverb
                ElseIf ((language = LangName.Hrvatski) And (pubVocabularyAdv(Vocabulary)._CroAdverb) = dictWord) Then
                    Stack = Stack + 1
                    Indices(Stack) = Vocabulary
                    Syn(Stack) = pubVocabularyAdv(Vocabulary)._SynAdverb
                    Kon(Stack) = pubVocabularyAdv(Vocabulary)._KonAdverb
                    Esp(Stack) = pubVocabularyAdv(Vocabulary)._EspAdverb
                ElseIf ((language = LangName.AnyLang) And (pubVocabularyAdv(Vocabulary)._AnyAdverb) = dictWord) Then
                    ' AnyLang adverbs compare only _AnyAdverb, following the same pattern as the
                    ' other tables.
                    Stack = Stack + 1
                    Indices(Stack) = Vocabulary
                    Syn(Stack) = pubVocabularyAdv(Vocabulary)._SynAdverb
                    Kon(Stack) = pubVocabularyAdv(Vocabulary)._KonAdverb
                    ' This is the last write for adverbs. The branch ends with Stack and the four
                    ' arrays ready for the result.
                    Esp(Stack) = pubVocabularyAdv(Vocabulary)._EspAdverb
                End If

            Next Vocabulary

        ElseIf (Type = WordType.Adjective) Then

            ' Same scan, over the adjective table.
            Stack = 0

            ' The loop is bounded by countVocAdjective, starting at 1. Element 0 of
            ' pubVocabularyAdj is not searched.
            For Vocabulary = 1 To countVocAdjective

                ' One column is compared per entry, chosen by language. Only one test can succeed
                ' per entry.
                If ((language = LangName.Deutsch) And (pubVocabularyAdj(Vocabulary)._GerAdjective) = dictWord) Then
                    ' Adjective matches again start in slot 1. Example: a single Deutsch match at
                    ' entry 14 gives a count of 1 and Indices(1) = 14, with every other slot at
                    ' its default.
                    Stack = Stack + 1
                    ' This is a position in pubVocabularyAdj, meaningful only with
                    ' WordType.Adjective.
                    Indices(Stack) = Vocabulary
                    ' Syn receives whatever _SynAdjective holds, including Nothing if that field
                    ' was never set, because nothing here checks the value before storing it.
                    Syn(Stack) = pubVocabularyAdj(Vocabulary)._SynAdjective
                    Kon(Stack) = pubVocabularyAdj(Vocabulary)._KonAdjective
                    ' Indices(Stack) and Esp(Stack) come from the same adjective entry. The
                    ' position reaches the entry only through pubVocabularyAdj, while the string
                    ' is already in hand.
                    Esp(Stack) = pubVocabularyAdj(Vocabulary)._EspAdjective
                ElseIf ((language = LangName.English) And (pubVocabularyAdj(Vocabulary)._EngAdjective) = dictWord) Then
                    Stack = Stack + 1
                    Indices(Stack) = Vocabulary
                    Syn(Stack) = pubVocabularyAdj(Vocabulary)._SynAdjective
                    Kon(Stack) = pubVocabularyAdj(Vocabulary)._KonAdjective
                    Esp(Stack) = pubVocabularyAdj(Vocabulary)._EspAdjective
                ElseIf ((language = LangName.Francais) And (pubVocabularyAdj(Vocabulary)._FraAdjective) = dictWord) Then
                    Stack = Stack + 1
                    Indices(Stack) = Vocabulary
                    Syn(Stack) = pubVocabularyAdj(Vocabulary)._SynAdjective
                    Kon(Stack) = pubVocabularyAdj(Vocabulary)._KonAdjective
                    Esp(Stack) = pubVocabularyAdj(Vocabulary)._EspAdjective
                ElseIf ((language = LangName.Espanol) And (pubVocabularyAdj(Vocabulary)._SpaAdjective) = dictWord) Then
                    Stack = Stack + 1
                    Indices(Stack) = Vocabulary
                    Syn(Stack) = pubVocabularyAdj(Vocabulary)._SynAdjective
                    Kon(Stack) = pubVocabularyAdj(Vocabulary)._KonAdjective
                    Esp(Stack) = pubVocabularyAdj(Vocabulary)._EspAdjective
                ElseIf ((language = LangName.Italiano) And (pubVocabularyAdj(Vocabulary)._ItaAdjective) = dictWord) Then
                    Stack = Stack + 1
                    Indices(Stack) = Vocabulary
                    Syn(Stack) = pubVocabularyAdj(Vocabulary)._SynAdjective
                    Kon(Stack) = pubVocabularyAdj(Vocabulary)._KonAdjective
                    Esp(Stack) = pubVocabularyAdj(Vocabulary)._EspAdjective
                ElseIf ((language = LangName.Portoguese) And (pubVocabularyAdj(Vocabulary)._PorAdjective) = dictWord) Then
                    Stack = Stack + 1
                    Indices(Stack) = Vocabulary
                    Syn(Stack) = pubVocabularyAdj(Vocabulary)._SynAdjective
                    Kon(Stack) = pubVocabularyAdj(Vocabulary)._KonAdjective
                    Esp(Stack) = pubVocabularyAdj(Vocabulary)._EspAdjective
                ElseIf ((language = LangName.Dansk) And (pubVocabularyAdj(Vocabulary)._DanAdjective) = dictWord) Then
                    Stack = Stack + 1
                    Indices(Stack) = Vocabulary
                    Syn(Stack) = pubVocabularyAdj(Vocabulary)._SynAdjective
                    Kon(Stack) = pubVocabularyAdj(Vocabulary)._KonAdjective
                    Esp(Stack) = pubVocabularyAdj(Vocabulary)._EspAdjective
                ElseIf ((language = LangName.Svenska) And (pubVocabularyAdj(Vocabulary)._SweAdjective) = dictWord) Then
                    ' Svenska adjectives compare _SweAdjective. Entries with identical
                    ' _SweAdjective text but different _EspAdjective all come back in table order,
                    ' each slot carrying its own entry's fields.
                    Stack = Stack + 1
                    Indices(Stack) = Vocabulary
                    Syn(Stack) = pubVocabularyAdj(Vocabulary)._SynAdjective
                    Kon(Stack) = pubVocabularyAdj(Vocabulary)._KonAdjective
                    Esp(Stack) = pubVocabularyAdj(Vocabulary)._EspAdjective
                ElseIf ((language = LangName.Ellenika) And (pubVocabularyAdj(Vocabulary)._GreAdjective) = dictWord) Then
                    Stack = Stack + 1
                    Indices(Stack) = Vocabulary
                    Syn(Stack) = pubVocabularyAdj(Vocabulary)._SynAdjective
                    Kon(Stack) = pubVocabularyAdj(Vocabulary)._KonAdjective
                    Esp(Stack) = pubVocabularyAdj(Vocabulary)._EspAdjective
                ElseIf ((language = LangName.Russkij) And (pubVocabularyAdj(Vocabulary)._RusAdjective) = dictWord) Then
                    Stack = Stack + 1
                    Indices(Stack) = Vocabulary
                    Syn(Stack) = pubVocabularyAdj(Vocabulary)._SynAdjective
                    Kon(Stack) = pubVocabularyAdj(Vocabulary)._KonAdjective
                    Esp(Stack) = pubVocabularyAdj(Vocabulary)._EspAdjective
                ElseIf ((language = LangName.Polski) And (pubVocabularyAdj(Vocabulary)._PolAdjective) = dictWord) Then
                    Stack = Stack + 1
                    Indices(Stack) = Vocabulary
                    Syn(Stack) = pubVocabularyAdj(Vocabulary)._SynAdjective
                    Kon(Stack) = pubVocabularyAdj(Vocabulary)._KonAdjective
                    Esp(Stack) = pubVocabularyAdj(Vocabulary)._EspAdjective
                ElseIf ((language = LangName.Hrvatski) And (pubVocabularyAdj(Vocabulary)._CroAdjective) = dictWord) Then
                    Stack = Stack + 1
                    Indices(Stack) = Vocabulary
                    Syn(Stack) = pubVocabularyAdj(Vocabulary)._SynAdjective
                    Kon(Stack) = pubVocabularyAdj(Vocabulary)._KonAdjective
                    Esp(Stack) = pubVocabularyAdj(Vocabulary)._EspAdjective
                ElseIf ((language = LangName.AnyLang) And (pubVocabularyAdj(Vocabulary)._AnyAdjective) = dictWord) Then
                    ' AnyLang adjectives compare only _AnyAdjective.
                    Stack = Stack + 1
                    Indices(Stack) = Vocabulary
                    Syn(Stack) = pubVocabularyAdj(Vocabulary)._SynAdjective
                    Kon(Stack) = pubVocabularyAdj(Vocabulary)._KonAdjective
                    ' This is the last write for adjectives. The adjective branch ends here and
                    ' the result is assembled below.
                    Esp(Stack) = pubVocabularyAdj(Vocabulary)._EspAdjective
                End If

            Next Vocabulary

        ElseIf (Type = WordType.Preposition) Then

            ' Same scan, over the preposition table.
            Stack = 0

            ' The loop is bounded by countVocPreposition, starting at 1. Element 0 of
            ' pubVocabularyPre is not searched.
            For Vocabulary = 1 To countVocPreposition

                ' One column is compared per entry, chosen by language. Only one test can succeed
                ' per entry.
                If ((language = LangName.Deutsch) And (pubVocabularyPre(Vocabulary)._GerPreposition) = dictWord) Then
                    ' The preposition count restarts at 0. Example: with language Polski and
                    ' matches at entries 7 and 30, Stack goes from 0 to 1 to 2, and Indices ends
                    ' with 7 in slot 1 and 30 in slot 2.
                    Stack = Stack + 1
                    ' This is a position in pubVocabularyPre, meaningful only with
                    ' WordType.Preposition.
                    Indices(Stack) = Vocabulary
                    ' _SynPreposition and the other two fields are read into the result at match
                    ' time. The strings stay valid if table entries are later replaced, but
                    ' Indices names positions and would then point at whatever sits there.
                    Syn(Stack) = pubVocabularyPre(Vocabulary)._SynPreposition
                    Kon(Stack) = pubVocabularyPre(Vocabulary)._KonPreposition
                    ' returnValue is built only after the branch finishes. If an exception left
                    ' the loop part-way, a half-written slot would never reach a caller.
                    Esp(Stack) = pubVocabularyPre(Vocabulary)._EspPreposition
                ElseIf ((language = LangName.English) And (pubVocabularyPre(Vocabulary)._EngPreposition) = dictWord) Then
                    ' English prepositions compare _EngPreposition. As in every block, the test
                    ' must pass for this entry before any slot is claimed.
                    Stack = Stack + 1
                    Indices(Stack) = Vocabulary
                    Syn(Stack) = pubVocabularyPre(Vocabulary)._SynPreposition
                    Kon(Stack) = pubVocabularyPre(Vocabulary)._KonPreposition
                    Esp(Stack) = pubVocabularyPre(Vocabulary)._EspPreposition
                ElseIf ((language = LangName.Francais) And (pubVocabularyPre(Vocabulary)._FraPreposition) = dictWord) Then
                    Stack = Stack + 1
                    Indices(Stack) = Vocabulary
                    Syn(Stack) = pubVocabularyPre(Vocabulary)._SynPreposition
                    Kon(Stack) = pubVocabularyPre(Vocabulary)._KonPreposition
                    Esp(Stack) = pubVocabularyPre(Vocabulary)._EspPreposition
                ElseIf ((language = LangName.Espanol) And (pubVocabularyPre(Vocabulary)._SpaPreposition) = dictWord) Then
                    Stack = Stack + 1
                    Indices(Stack) = Vocabulary
                    Syn(Stack) = pubVocabularyPre(Vocabulary)._SynPreposition
                    Kon(Stack) = pubVocabularyPre(Vocabulary)._KonPreposition
                    Esp(Stack) = pubVocabularyPre(Vocabulary)._EspPreposition
                ElseIf ((language = LangName.Italiano) And (pubVocabularyPre(Vocabulary)._ItaPreposition) = dictWord) Then
                    Stack = Stack + 1
                    Indices(Stack) = Vocabulary
                    Syn(Stack) = pubVocabularyPre(Vocabulary)._SynPreposition
                    Kon(Stack) = pubVocabularyPre(Vocabulary)._KonPreposition
                    Esp(Stack) = pubVocabularyPre(Vocabulary)._EspPreposition
                ElseIf ((language = LangName.Portoguese) And (pubVocabularyPre(Vocabulary)._PorPreposition) = dictWord) Then
                    Stack = Stack + 1
                    Indices(Stack) = Vocabulary
                    Syn(Stack) = pubVocabularyPre(Vocabulary)._SynPreposition
                    Kon(Stack) = pubVocabularyPre(Vocabulary)._KonPreposition
                    Esp(Stack) = pubVocabularyPre(Vocabulary)._EspPreposition
                ElseIf ((language = LangName.Dansk) And (pubVocabularyPre(Vocabulary)._DanPreposition) = dictWord) Then
                    Stack = Stack + 1
                    Indices(Stack) = Vocabulary
                    Syn(Stack) = pubVocabularyPre(Vocabulary)._SynPreposition
                    Kon(Stack) = pubVocabularyPre(Vocabulary)._KonPreposition
                    Esp(Stack) = pubVocabularyPre(Vocabulary)._EspPreposition
                ElseIf ((language = LangName.Svenska) And (pubVocabularyPre(Vocabulary)._SwePreposition) = dictWord) Then
                    Stack = Stack + 1
                    Indices(Stack) = Vocabulary
                    Syn(Stack) = pubVocabularyPre(Vocabulary)._SynPreposition
                    Kon(Stack) = pubVocabularyPre(Vocabulary)._KonPreposition
                    Esp(Stack) = pubVocabularyPre(Vocabulary)._EspPreposition
                ElseIf ((language = LangName.Ellenika) And (pubVocabularyPre(Vocabulary)._GrePreposition) = dictWord) Then
                    Stack = Stack + 1
                    Indices(Stack) = Vocabulary
                    Syn(Stack) = pubVocabularyPre(Vocabulary)._SynPreposition
                    Kon(Stack) = pubVocabularyPre(Vocabulary)._KonPreposition
                    Esp(Stack) = pubVocabularyPre(Vocabulary)._EspPreposition
                ElseIf ((language = LangName.Russkij) And (pubVocabularyPre(Vocabulary)._RusPreposition) = dictWord) Then
                    ' Russkij prepositions compare _RusPreposition. The position recorded next is
                    ' meaningful only in pubVocabularyPre, even though the number may also exist
                    ' in the other tables.
                    Stack = Stack + 1
                    Indices(Stack) = Vocabulary
                    Syn(Stack) = pubVocabularyPre(Vocabulary)._SynPreposition
                    Kon(Stack) = pubVocabularyPre(Vocabulary)._KonPreposition
                    Esp(Stack) = pubVocabularyPre(Vocabulary)._EspPreposition
                ElseIf ((language = LangName.Polski) And (pubVocabularyPre(Vocabulary)._PolPreposition) = dictWord) Then
                    Stack = Stack + 1
                    Indices(Stack) = Vocabulary
                    Syn(Stack) = pubVocabularyPre(Vocabulary)._SynPreposition
                    Kon(Stack) = pubVocabularyPre(Vocabulary)._KonPreposition
                    Esp(Stack) = pubVocabularyPre(Vocabulary)._EspPreposition
                ElseIf ((language = LangName.Hrvatski) And (pubVocabularyPre(Vocabulary)._CroPreposition) = dictWord) Then
                    Stack = Stack + 1
                    Indices(Stack) = Vocabulary
                    Syn(Stack) = pubVocabularyPre(Vocabulary)._SynPreposition
                    Kon(Stack) = pubVocabularyPre(Vocabulary)._KonPreposition
                    Esp(Stack) = pubVocabularyPre(Vocabulary)._EspPreposition
                ElseIf ((language = LangName.AnyLang) And (pubVocabularyPre(Vocabulary)._AnyPreposition) = dictWord) Then
                    ' AnyLang prepositions compare only _AnyPreposition.
                    Stack = Stack + 1
                    Indices(Stack) = Vocabulary
                    Syn(Stack) = pubVocabularyPre(Vocabulary)._SynPreposition
                    Kon(Stack) = pubVocabularyPre(Vocabulary)._KonPreposition
                    ' This is the last write for prepositions. After this branch, Stack holds the
                    ' number of matching preposition entries.
                    Esp(Stack) = pubVocabularyPre(Vocabulary)._EspPreposition
                End If

            Next Vocabulary

        ElseIf (Type = WordType.Particle) Then

            ' Same scan, over the particle table.
            Stack = 0

            ' The loop is bounded by countVocParticle, starting at 1. Element 0 of
            ' pubVocabularyPar is not searched.
            For Vocabulary = 1 To countVocParticle

                ' One column is compared per entry, chosen by language. Only one test can succeed
                ' per entry.
                If ((language = LangName.Deutsch) And (pubVocabularyPar(Vocabulary)._GerParticle) = dictWord) Then
                    ' The particle count starts fresh. Example: an Ellenika match at particle
                    ' entry 4 followed by one at entry 9 gives Stack = 2, with slots 1 and 2
                    ' holding those entries.
                    Stack = Stack + 1
                    ' This is a position in pubVocabularyPar, meaningful only with
                    ' WordType.Particle.
                    Indices(Stack) = Vocabulary
                    ' The particle table supplies the same three kinds of field as the other
                    ' tables, _SynParticle, _KonParticle and _EspParticle. That lets one VSynonym
                    ' shape carry results for all eight types.
                    Syn(Stack) = pubVocabularyPar(Vocabulary)._SynParticle
                    Kon(Stack) = pubVocabularyPar(Vocabulary)._KonParticle
                    ' Esp(Stack) is the fourth write for this particle match. The slot number
                    ' matches the one used for Indices, Syn and Kon just above.
                    Esp(Stack) = pubVocabularyPar(Vocabulary)._EspParticle
                ElseIf ((language = LangName.English) And (pubVocabularyPar(Vocabulary)._EngParticle) = dictWord) Then
                    ' English particles compare _EngParticle. An entry whose _EngParticle equals
                    ' dictWord is counted once, whatever its other columns contain.
                    Stack = Stack + 1
                    Indices(Stack) = Vocabulary
                    Syn(Stack) = pubVocabularyPar(Vocabulary)._SynParticle
                    Kon(Stack) = pubVocabularyPar(Vocabulary)._KonParticle
                    Esp(Stack) = pubVocabularyPar(Vocabulary)._EspParticle
                ElseIf ((language = LangName.Francais) And (pubVocabularyPar(Vocabulary)._FraParticle) = dictWord) Then
                    Stack = Stack + 1
                    Indices(Stack) = Vocabulary
                    Syn(Stack) = pubVocabularyPar(Vocabulary)._SynParticle
                    Kon(Stack) = pubVocabularyPar(Vocabulary)._KonParticle
                    Esp(Stack) = pubVocabularyPar(Vocabulary)._EspParticle
                ElseIf ((language = LangName.Espanol) And (pubVocabularyPar(Vocabulary)._SpaParticle) = dictWord) Then
                    Stack = Stack + 1
                    Indices(Stack) = Vocabulary
                    Syn(Stack) = pubVocabularyPar(Vocabulary)._SynParticle
                    Kon(Stack) = pubVocabularyPar(Vocabulary)._KonParticle
                    Esp(Stack) = pubVocabularyPar(Vocabulary)._EspParticle
                ElseIf ((language = LangName.Italiano) And (pubVocabularyPar(Vocabulary)._ItaParticle) = dictWord) Then
                    Stack = Stack + 1
                    Indices(Stack) = Vocabulary
                    Syn(Stack) = pubVocabularyPar(Vocabulary)._SynParticle
                    Kon(Stack) = pubVocabularyPar(Vocabulary)._KonParticle
                    Esp(Stack) = pubVocabularyPar(Vocabulary)._EspParticle
                ElseIf ((language = LangName.Portoguese) And (pubVocabularyPar(Vocabulary)._PorParticle) = dictWord) Then
                    Stack = Stack + 1
                    Indices(Stack) = Vocabulary
                    Syn(Stack) = pubVocabularyPar(Vocabulary)._SynParticle
                    Kon(Stack) = pubVocabularyPar(Vocabulary)._KonParticle
                    Esp(Stack) = pubVocabularyPar(Vocabulary)._EspParticle
                ElseIf ((language = LangName.Dansk) And (pubVocabularyPar(Vocabulary)._DanParticle) = dictWord) Then
                    ' Dansk particles compare _DanParticle. If several particle entries share that
                    ' text, each adds one slot, so the count can exceed one for a single dictWord.
                    Stack = Stack + 1
                    Indices(Stack) = Vocabulary
                    Syn(Stack) = pubVocabularyPar(Vocabulary)._SynParticle
                    Kon(Stack) = pubVocabularyPar(Vocabulary)._KonParticle
                    Esp(Stack) = pubVocabularyPar(Vocabulary)._EspParticle
                ElseIf ((language = LangName.Svenska) And (pubVocabularyPar(Vocabulary)._SweParticle) = dictWord) Then
                    Stack = Stack + 1
                    Indices(Stack) = Vocabulary
                    Syn(Stack) = pubVocabularyPar(Vocabulary)._SynParticle
                    Kon(Stack) = pubVocabularyPar(Vocabulary)._KonParticle
                    Esp(Stack) = pubVocabularyPar(Vocabulary)._EspParticle
                ElseIf ((language = LangName.Ellenika) And (pubVocabularyPar(Vocabulary)._GreParticle) = dictWord) Then
                    Stack = Stack + 1
                    Indices(Stack) = Vocabulary
                    Syn(Stack) = pubVocabularyPar(Vocabulary)._SynParticle
                    Kon(Stack) = pubVocabularyPar(Vocabulary)._KonParticle
                    Esp(Stack) = pubVocabularyPar(Vocabulary)._EspParticle
                ElseIf ((language = LangName.Russkij) And (pubVocabularyPar(Vocabulary)._RusParticle) = dictWord) Then
                    Stack = Stack + 1
                    Indices(Stack) = Vocabulary
                    Syn(Stack) = pubVocabularyPar(Vocabulary)._SynParticle
                    Kon(Stack) = pubVocabularyPar(Vocabulary)._KonParticle
                    Esp(Stack) = pubVocabularyPar(Vocabulary)._EspParticle
                ElseIf ((language = LangName.Polski) And (pubVocabularyPar(Vocabulary)._PolParticle) = dictWord) Then
                    Stack = Stack + 1
                    Indices(Stack) = Vocabulary
                    Syn(Stack) = pubVocabularyPar(Vocabulary)._SynParticle
                    Kon(Stack) = pubVocabularyPar(Vocabulary)._KonParticle
                    Esp(Stack) = pubVocabularyPar(Vocabulary)._EspParticle
                ElseIf ((language = LangName.Hrvatski) And (pubVocabularyPar(Vocabulary)._CroParticle) = dictWord) Then
                    Stack = Stack + 1
                    Indices(Stack) = Vocabulary
                    Syn(Stack) = pubVocabularyPar(Vocabulary)._SynParticle
                    Kon(Stack) = pubVocabularyPar(Vocabulary)._KonParticle
                    Esp(Stack) = pubVocabularyPar(Vocabulary)._EspParticle
                ElseIf ((language = LangName.AnyLang) And (pubVocabularyPar(Vocabulary)._AnyParticle) = dictWord) Then
                    ' AnyLang particles compare only _AnyParticle.
                    Stack = Stack + 1
                    Indices(Stack) = Vocabulary
                    Syn(Stack) = pubVocabularyPar(Vocabulary)._SynParticle
                    Kon(Stack) = pubVocabularyPar(Vocabulary)._KonParticle
                    ' This is the last write for particles. The particle branch ends with its own
                    ' count in Stack.
                    Esp(Stack) = pubVocabularyPar(Vocabulary)._EspParticle
                End If

            Next Vocabulary

        ElseIf (Type = WordType.Junction) Then

            ' Same scan, over the junction table.
            Stack = 0

            ' The loop is bounded by countVocJunction, starting at 1. Element 0 of
            ' pubVocabularyJun is not searched.
            For Vocabulary = 1 To countVocJunction

                ' One column is compared per entry, chosen by language. Only one test can succeed
                ' per entry.
                If ((language = LangName.Deutsch) And (pubVocabularyJun(Vocabulary)._GerJunction) = dictWord) Then
                    ' The Junction branch is the last ElseIf. Any Type value other than these
                    ' eight falls through to the result with Stack untouched at its default of 0.
                    ' Here the junction count starts in slot 1.
                    Stack = Stack + 1
                    ' This is a position in pubVocabularyJun, meaningful only with
                    ' WordType.Junction.
                    Indices(Stack) = Vocabulary
                    ' _SynJunction is read from the matching entry only, as for every other table.
                    ' Unmatched entries contribute nothing to any of the four arrays.
                    Syn(Stack) = pubVocabularyJun(Vocabulary)._SynJunction
                    Kon(Stack) = pubVocabularyJun(Vocabulary)._KonJunction
                    ' After this write, the four slots at index Stack describe one junction entry.
                    ' The next match, if any, moves on to Stack + 1.
                    Esp(Stack) = pubVocabularyJun(Vocabulary)._EspJunction
                ElseIf ((language = LangName.English) And (pubVocabularyJun(Vocabulary)._EngJunction) = dictWord) Then
                    ' English junctions compare _EngJunction. Example: matches at junction entries
                    ' 2, 5 and 8 give Indices(1) = 2, Indices(2) = 5 and Indices(3) = 8, in that
                    ' order.
                    Stack = Stack + 1
                    Indices(Stack) = Vocabulary
                    Syn(Stack) = pubVocabularyJun(Vocabulary)._SynJunction
                    Kon(Stack) = pubVocabularyJun(Vocabulary)._KonJunction
                    Esp(Stack) = pubVocabularyJun(Vocabulary)._EspJunction
                ElseIf ((language = LangName.Francais) And (pubVocabularyJun(Vocabulary)._FraJunction) = dictWord) Then
                    Stack = Stack + 1
                    Indices(Stack) = Vocabulary
                    Syn(Stack) = pubVocabularyJun(Vocabulary)._SynJunction
                    Kon(Stack) = pubVocabularyJun(Vocabulary)._KonJunction
                    Esp(Stack) = pubVocabularyJun(Vocabulary)._EspJunction
                ElseIf ((language = LangName.Espanol) And (pubVocabularyJun(Vocabulary)._SpaJunction) = dictWord) Then
                    Stack = Stack + 1
                    Indices(Stack) = Vocabulary
                    Syn(Stack) = pubVocabularyJun(Vocabulary)._SynJunction
                    Kon(Stack) = pubVocabularyJun(Vocabulary)._KonJunction
                    Esp(Stack) = pubVocabularyJun(Vocabulary)._EspJunction
                ElseIf ((language = LangName.Italiano) And (pubVocabularyJun(Vocabulary)._ItaJunction) = dictWord) Then
                    Stack = Stack + 1
                    Indices(Stack) = Vocabulary
                    Syn(Stack) = pubVocabularyJun(Vocabulary)._SynJunction
                    Kon(Stack) = pubVocabularyJun(Vocabulary)._KonJunction
                    Esp(Stack) = pubVocabularyJun(Vocabulary)._EspJunction
                ElseIf ((language = LangName.Portoguese) And (pubVocabularyJun(Vocabulary)._PorJunction) = dictWord) Then
                    Stack = Stack + 1
                    Indices(Stack) = Vocabulary
                    Syn(Stack) = pubVocabularyJun(Vocabulary)._SynJunction
                    Kon(Stack) = pubVocabularyJun(Vocabulary)._KonJunction
                    Esp(Stack) = pubVocabularyJun(Vocabulary)._EspJunction
                ElseIf ((language = LangName.Dansk) And (pubVocabularyJun(Vocabulary)._DanJunction) = dictWord) Then
                    Stack = Stack + 1
                    Indices(Stack) = Vocabulary
                    Syn(Stack) = pubVocabularyJun(Vocabulary)._SynJunction
                    Kon(Stack) = pubVocabularyJun(Vocabulary)._KonJunction
                    Esp(Stack) = pubVocabularyJun(Vocabulary)._EspJunction
                ElseIf ((language = LangName.Svenska) And (pubVocabularyJun(Vocabulary)._SweJunction) = dictWord) Then
                    Stack = Stack + 1
                    Indices(Stack) = Vocabulary
                    Syn(Stack) = pubVocabularyJun(Vocabulary)._SynJunction
                    Kon(Stack) = pubVocabularyJun(Vocabulary)._KonJunction
                    Esp(Stack) = pubVocabularyJun(Vocabulary)._EspJunction
                ElseIf ((language = LangName.Ellenika) And (pubVocabularyJun(Vocabulary)._GreJunction) = dictWord) Then
                    ' Ellenika junctions compare _GreJunction. The column used for each language
                    ' follows the same pairing in all eight tables, with only the suffix changing
                    ' per type.
                    Stack = Stack + 1
                    Indices(Stack) = Vocabulary
                    Syn(Stack) = pubVocabularyJun(Vocabulary)._SynJunction
                    Kon(Stack) = pubVocabularyJun(Vocabulary)._KonJunction
                    Esp(Stack) = pubVocabularyJun(Vocabulary)._EspJunction
                ElseIf ((language = LangName.Russkij) And (pubVocabularyJun(Vocabulary)._RusJunction) = dictWord) Then
                    Stack = Stack + 1
                    Indices(Stack) = Vocabulary
                    Syn(Stack) = pubVocabularyJun(Vocabulary)._SynJunction
                    Kon(Stack) = pubVocabularyJun(Vocabulary)._KonJunction
                    Esp(Stack) = pubVocabularyJun(Vocabulary)._EspJunction
                ElseIf ((language = LangName.Polski) And (pubVocabularyJun(Vocabulary)._PolJunction) = dictWord) Then
                    Stack = Stack + 1
                    Indices(Stack) = Vocabulary
                    Syn(Stack) = pubVocabularyJun(Vocabulary)._SynJunction
                    Kon(Stack) = pubVocabularyJun(Vocabulary)._KonJunction
                    Esp(Stack) = pubVocabularyJun(Vocabulary)._EspJunction
                ElseIf ((language = LangName.Hrvatski) And (pubVocabularyJun(Vocabulary)._CroJunction) = dictWord) Then
                    Stack = Stack + 1
                    Indices(Stack) = Vocabulary
                    Syn(Stack) = pubVocabularyJun(Vocabulary)._SynJunction
                    Kon(Stack) = pubVocabularyJun(Vocabulary)._KonJunction
                    Esp(Stack) = pubVocabularyJun(Vocabulary)._EspJunction
                ElseIf ((language = LangName.AnyLang) And (pubVocabularyJun(Vocabulary)._AnyJunction) = dictWord) Then
                    ' AnyLang junctions compare only _AnyJunction. This is the last test in the
                    ' last table.
                    Stack = Stack + 1
                    Indices(Stack) = Vocabulary
                    Syn(Stack) = pubVocabularyJun(Vocabulary)._SynJunction
                    Kon(Stack) = pubVocabularyJun(Vocabulary)._KonJunction
                    ' This is the final write of the whole scan. When the loop ends, Stack holds
                    ' the junction count and the function goes on to build returnValue.
                    Esp(Stack) = pubVocabularyJun(Vocabulary)._EspJunction
                End If

            Next Vocabulary

        End If


        'Initialize return parameters
        returnValue._num = Stack
        ' The arrays always have 13 slots whatever the match count, so callers must use _num as
        ' the bound. Slot 0 and slots past _num hold 0 or Nothing, not matches.
        returnValue._Indices = Indices
        ' Syn, Kon and Esp go out with the same slot numbering as _Indices. Slot k in each refers
        ' to the entry at _Indices(k).
        returnValue._Syn = Syn
        ' Assigning an array in VB hands over its reference, so _Kon is the array this call
        ' filled. The function keeps no other reference to it once it returns.
        returnValue._Kon = Kon
        ' _Esp is the last field set. After this line, _num and all four arrays are assigned, and
        ' returnValue is complete for any Type, including one that searched no table.
        returnValue._Esp = Esp

        ' An empty result still carries all four arrays, each with 13 default slots and _num set
        ' to 0.
        Return returnValue

    End Function

End Module
