' Turns the parsed sentences held in pubDataGrammar into Esperanto text, one sentence after
' another. Each word is looked up with lookForExpr, and Esperanto articles, plural and case
' endings, comparison words, verb endings and participle endings are added. For every sentence it
' writes junctions, particles, subjects, predicates and objects in that order, then the
' punctuation. One exception: when the first object is a relative pronoun in a case above 1, the
' code jumps to the object code first, writes that pronoun, and then jumps back to the subjects. A
' word missing from the vocabulary appears as "<!notfound!>" in the text and is listed in
' frmEsperanto.TextBoxFehler. An unknown grammar key shows a message box and ends the call with a
' marker string instead of the text.
Partial Module TranslateEsperanto

    ''' <summary>
    ''' Returns the translated text of all sentences for the given language, which is only passed on
    ''' to lookForExpr. The element arrays (_Junction, _Particle, _Subject, _Predicate, _Object,
    ''' _Interpunct) are read as flat lists, and a sentence's items sit right after its _cumNum
    ''' offset. On success the joined text is returned and the error box is refreshed. On an unknown
    ''' key the return is "&lt;!key word error!&gt;" or "&lt;!implementation!&gt;", the text built
    ''' so far is dropped and the error box keeps its old content.
    ''' </summary>
    Function translateToEsperanto(ByVal language As Int32) As String
        ' n is the index into the shared flat arrays: i counts within the current sentence and the
        ' sentence's cumulative count is added. So with _cumNumSubjects = 3 and two subjects,
        ' entries 4 and 5 of _Subject are read for this sentence.
        Dim i, n As Int32
        Dim k As Int32
        Dim expr As String
        ' Holds the article: "la" when the element's _Article value reads as 1, otherwise empty.
        Dim buffer As String
        ' Collects every source word whose lookup came back empty, each with ", " in front. It is
        ' shown in the error box only after all sentences are done.
        Dim error_lines As String
        Dim junction As String
        Dim adverb As String
        Dim adjective As String
        Dim kadj As String
        Dim kadv As String
        Dim participe As String
        Dim particle As String
        Dim puffer As String
        ' The output text. Every part of every sentence is appended here with a leading space, and
        ' nothing is trimmed, so empty parts leave extra spaces.
        Dim concat As String
        ' Word placed before an object: "de" for case 2, "al" for case 3, or the looked-up
        ' preposition, which replaces either of them.
        Dim buffer1 As String
        ' Plural ending "j", set when the _Number value reads as 2. It goes on nouns and
        ' adjectives, and on passive predicate participles.
        Dim buffer2 As String
        ' Translated junction placed before the second and later subjects, predicates or objects
        ' whose _Duplicate field is filled.
        Dim buffer3 As String
        ' Ending that replaces the last letter of a looked-up verb. It holds the tense ending for
        ' active predicates and the participle ending for subjects, objects and passive
        ' predicates.
        Dim buffer4 As String
        ' Auxiliary verb ("estas" or "estus") written in front of a passive predicate.
        Dim buffer5 As String
        ' Accusative ending "n" for object case 4. It is cleared whenever the object has its own
        ' preposition.
        Dim caseSuffix As String
        Dim preposition As String

        ' False only while the early object pass for a fronted relative pronoun runs. The subjects
        ' label sets it True, which marks the normal pass.
        Dim flag As Boolean
        Dim doneObject As Boolean
        ' Raw _Case text of the current object, kept as a string for the Select Case below.
        Dim objectCase As String

        ' Both accumulators start empty once per call. Text and missing words from all sentences
        ' therefore end up together in one result and one error list.
        concat = ""
        error_lines = ""
        ' Sentences are handled from 1 to countSentence. With a count of 0 the loop does nothing,
        ' an empty string is returned and the error box is cleared.
        For k = 1 To pubDataGrammar.countSentence

            ' getting junctions in front of sentence

            expr = ""
            ' Every working string is cleared before each word class (here, and again before
            ' particles, subjects, predicates and objects). This keeps an article, ending or
            ' junction from the previous class or sentence out of the next one when a branch does
            ' not assign it.
            buffer2 = ""
            buffer1 = ""
            caseSuffix = ""
            preposition = ""
            buffer = ""
            buffer3 = ""
            adjective = ""
            kadj = ""
            adverb = ""
            kadv = ""
            buffer4 = ""
            buffer5 = ""
            participe = ""
            junction = ""
            particle = ""

            For i = 1 To pubDataGrammar._Sentence(k)._numJunctions
                ' Position of this sentence's i-th junction in the flat _Junction array.
                n = i + pubDataGrammar._Sentence(k)._cumNumJunctions
                puffer = pubDataGrammar._Junction(n)._Text
                ' Junctions come first in the sentence, and each is looked up as WordType.Junction
                ' for the chosen language.
                expr = lookForExpr(language, puffer, WordType.Junction)
                ' An empty lookup means the word is not in the vocabulary. The marker takes the
                ' word's place in the text and the source word is added to error_lines, so the
                ' translation still completes instead of stopping.
                If (expr = "") Then
                    expr = "<!notfound!>"
                    error_lines = error_lines & ", " & puffer
                End If
                junction = expr
                ' Each junction is appended after one space and without a comma, unlike the
                ' particles below.
                concat = concat & " " & junction
            Next i

            ' getting particles 

            expr = ""
            buffer2 = ""
            buffer1 = ""
            caseSuffix = ""
            preposition = ""
            buffer = ""
            buffer3 = ""
            adjective = ""
            kadj = ""
            adverb = ""
            kadv = ""
            buffer4 = ""
            buffer5 = ""
            participe = ""
            junction = ""
            particle = ""
            For i = 1 To pubDataGrammar._Sentence(k)._numParticles
                n = i + pubDataGrammar._Sentence(k)._cumNumParticles
                puffer = pubDataGrammar._Particle(n)._Text
                ' Particles follow the junctions and use the same not-found handling: the marker
                ' goes in the text and the word goes into error_lines.
                expr = lookForExpr(language, puffer, WordType.Particle)
                If (expr = "") Then
                    expr = "<!notfound!>"
                    error_lines = error_lines & ", " & puffer
                End If
                particle = expr
                ' Each particle is followed by a comma, so a particle translated as "nu" adds "
                ' nu," to the text.
                concat = concat & " " & particle & ","
            Next i

            ' getting subjects

            expr = ""
            buffer2 = ""
            buffer1 = ""
            caseSuffix = ""
            preposition = ""
            buffer = ""
            buffer3 = ""
            adjective = ""
            kadj = ""
            adverb = ""
            kadv = ""
            buffer4 = ""
            buffer5 = ""
            participe = ""
            junction = ""
            particle = ""

            ' flag starts False so the code can tell whether the subjects label was reached yet,
            ' and doneObject starts False for this sentence.
            flag = False
            doneObject = False

            ' Index of the first object of this sentence. It is used only to decide whether that
            ' object must be written before the subjects.
            n = 1 + pubDataGrammar._Sentence(k)._cumNumObjects
            ' A relative pronoun object whose case value is above 1 (2, 3 or 4) goes before the
            ' subjects. Val turns the case text into a number, so an empty or non-numeric case
            ' gives 0 and the normal order is kept.
            If (pubDataGrammar._Object(n)._Type = "Relativpron" And CInt(Val(pubDataGrammar._Object(n)._Case)) > 1) Then
                ' Jumps past the subjects and predicates with flag still False. The object loop
                ' then writes only that pronoun and jumps back to the subjects.
                GoTo objects
            End If

' Reached either by falling through in the normal order or by the jump back after the early object
' pass, so in both cases the subjects are written once per sentence.
subjects:
            ' Setting flag here marks the normal pass. It also keeps the object code from jumping
            ' back here a second time for the same sentence.
            flag = True

            For i = 1 To pubDataGrammar._Sentence(k)._numSubjects
                n = i + pubDataGrammar._Sentence(k)._cumNumSubjects
                ' Subjects are looked up by their nominative form.
                puffer = pubDataGrammar._Subject(n)._Nominativ
                ' Pronouns and relative pronouns both use the pronoun vocabulary. A "Name" is
                ' copied unchanged and counts as missing only when its text is empty.
                If pubDataGrammar._Subject(n)._Type = "Pronomen" Then
                    expr = lookForExpr(language, puffer, WordType.Pronomen)
                ElseIf pubDataGrammar._Subject(n)._Type = "Nomen" Then
                    expr = lookForExpr(language, puffer, WordType.Nomen)
                ElseIf pubDataGrammar._Subject(n)._Type = "Name" Then
                    expr = puffer
                ElseIf pubDataGrammar._Subject(n)._Type = "Relativpron" Then
                    expr = lookForExpr(language, puffer, WordType.Pronomen)
                Else
                    ' An unknown type stops the whole call: after the message box, the marker
                    ' string is returned, the text built so far is discarded and the error box is
                    ' not touched. Every other unknown key below follows the same pattern.
                    MsgBox("Sentence No." & k.ToString & "/Subject No." & i.ToString & ": Type not known: " & pubDataGrammar._Subject(n)._Type, MsgBoxStyle.Critical, "Translator")
                    translateToEsperanto = "<!key word error!>"
                    Exit Function
                End If
                If (expr = "") Then
                    expr = "<!notfound!>"
                    error_lines = error_lines & ", " & puffer
                End If
                ' Val reads the article field as a number, so "1" gives "la" and anything else, an
                ' empty value included, gives no article.
                If (CInt(Val(pubDataGrammar._Subject(n)._Article)) = 1) Then
                    buffer = "la"
                Else
                    buffer = ""
                End If
                ' A number of 2 marks plural. The "j" is added after the noun and after its
                ' adjective, so both agree.
                If (CInt(Val(pubDataGrammar._Subject(n)._Number)) = 2) Then
                    buffer2 = "j"
                Else
                    buffer2 = ""
                End If

                If (pubDataGrammar._Subject(n)._Adjective <> "") Then
                    ' A possessive is looked up as a pronoun and a normal adjective as an
                    ' adjective. Afterwards both get the same comparison and plural handling.
                    If pubDataGrammar._Subject(n)._AdjType = "Possesiv" Then
                        adjective = lookForExpr(language, pubDataGrammar._Subject(n)._Adjective, WordType.Pronomen)
                    ElseIf pubDataGrammar._Subject(n)._AdjType = "Normal" Then
                        adjective = lookForExpr(language, pubDataGrammar._Subject(n)._Adjective, WordType.Adjective)
                    Else
                        MsgBox("Sentence No." & k.ToString & "/Adjective of Subject No." & i.ToString & ": Type not known: " & pubDataGrammar._Subject(n)._AdjType, MsgBoxStyle.Critical, "Translator")
                        translateToEsperanto = "<!key word error!>"
                        Exit Function
                    End If
                    If (adjective = "") Then
                        adjective = "<!notfound!>"
                        error_lines = error_lines & ", " & pubDataGrammar._Subject(n)._Adjective
                    End If
                    ' The comparison degree becomes a separate word in front of the adjective:
                    ' nothing for Positiv, "pli" for Komparativ, "plej" for Superlativ.
                    If (pubDataGrammar._Subject(n)._AdjKomp = "Positiv") Then
                        kadj = ""
                    ElseIf (pubDataGrammar._Subject(n)._AdjKomp = "Komparativ") Then
                        kadj = "pli"
                    ElseIf pubDataGrammar._Subject(n)._AdjKomp = "Superlativ" Then
                        kadj = "plej"
                    Else
                        MsgBox("Sentence No." & k.ToString & "/Adjective of Subject No." & i.ToString & ": Komparativ-Type not known: " & pubDataGrammar._Subject(n)._AdjKomp, MsgBoxStyle.Critical, "Translator")
                        translateToEsperanto = "<!key word error!>"
                        Exit Function
                    End If
                    ' Example: Komparativ "bona" with a plural subject gives "pli bonaj". For
                    ' Positiv the result keeps a leading space, " bona", because kadj is empty.
                    adjective = kadj & " " & adjective & buffer2
                Else
                    adjective = ""
                End If
                ' The subject's adverb is built like its adjective, with a comparison word in
                ' front, but it takes no plural ending.
                If (pubDataGrammar._Subject(n)._Adverb <> "") Then
                    ' Original adverbs come straight from the adverb vocabulary. Derived ones come
                    ' from the adjective vocabulary and have their ending changed.
                    If pubDataGrammar._Subject(n)._AdvType = "Original" Then
                        adverb = lookForExpr(language, pubDataGrammar._Subject(n)._Adverb, WordType.Adverb)
                    ElseIf pubDataGrammar._Subject(n)._AdvType = "Derivat" Then
                        adverb = lookForExpr(language, pubDataGrammar._Subject(n)._Adverb, WordType.Adjective)
                        ' A derived adverb takes the adjective form and swaps its last letter for
                        ' "e": "bona" becomes "bone". An empty lookup stays empty for the
                        ' not-found check below.
                        If (adverb <> "") Then adverb = adverb.Substring(0, Len(adverb) - 1) & "e"
                    Else
                        MsgBox("Sentence No." & k.ToString & "/Adverb of Subject No." & i.ToString & ": Type not known: " & pubDataGrammar._Subject(n)._AdvType, MsgBoxStyle.Critical, "Translator")
                        translateToEsperanto = "<!key word error!>"
                        Exit Function
                    End If
                    If (adverb = "") Then
                        adverb = "<!notfound!>"
                        error_lines = error_lines & ", " & pubDataGrammar._Subject(n)._Adverb
                    End If
                    If (pubDataGrammar._Subject(n)._AdvKomp = "Positiv") Then
                        kadv = ""
                    ElseIf (pubDataGrammar._Subject(n)._AdvKomp = "Komparativ") Then
                        kadv = "pli"
                    ElseIf pubDataGrammar._Subject(n)._AdvKomp = "Superlativ" Then
                        kadv = "plej"
                    Else
                        MsgBox("Sentence No." & k.ToString & "/Adverb of Subject No." & i.ToString & ": Komparativ-Type not known: " & pubDataGrammar._Subject(n)._AdvKomp, MsgBoxStyle.Critical, "Translator")
                        translateToEsperanto = "<!key word error!>"
                        Exit Function
                    End If
                    ' The comparison word goes before the adverb, e.g. Superlativ with "rapide"
                    ' gives "plej rapide".
                    adverb = kadv & " " & adverb
                Else
                    adverb = ""
                End If
                ' A participle attached to the subject is built from the verb's looked-up form:
                ' its last letter is swapped for a participle ending that depends on voice, mood
                ' and tense.
                If (pubDataGrammar._Subject(n)._Participe <> "") Then
                    participe = lookForExpr(language, pubDataGrammar._Subject(n)._Participe, WordType.Verb)
                    If (participe = "") Then
                        participe = "<!notfound!>"
                        error_lines = error_lines & ", " & pubDataGrammar._Subject(n)._Participe
                    End If
                    ' Active indicative participles use "anta", "inta" and "onta" for present,
                    ' past and future.
                    If (pubDataGrammar._Subject(n)._ParGenV = "Aktiv") Then
                        If (pubDataGrammar._Subject(n)._ParMod = "Indikativ") Then
                            If (pubDataGrammar._Subject(n)._ParTemp = "Praesens") Then
                                buffer4 = "anta"
                            ElseIf (pubDataGrammar._Subject(n)._ParTemp = "Praeteritum") Then
                                buffer4 = "inta"
                            ElseIf (pubDataGrammar._Subject(n)._ParTemp = "Futur") Then
                                buffer4 = "onta"
                            Else
                                MsgBox("Sentence No." & k.ToString & "/Participe of Subject No." & i.ToString & ": Tempus not known: " & pubDataGrammar._Subject(n)._ParTemp, MsgBoxStyle.Critical, "Translator")
                                translateToEsperanto = "<!key word error!>"
                                Exit Function
                            End If
                        ElseIf (pubDataGrammar._Subject(n)._ParMod = "Konjunktiv") Then
                            ' Conjunctive participles are refused with their own marker,
                            ' "<!implementation!>", not the key word error, so a caller can tell
                            ' the two outcomes apart.
                            MsgBox("Sentence No." & k.ToString & "/Participe of Subject No." & i.ToString & ": Modus not implemented: " & pubDataGrammar._Subject(n)._ParMod, MsgBoxStyle.Critical, "Translator")
                            translateToEsperanto = "<!implementation!>"
                            Exit Function
                        Else
                            MsgBox("Sentence No." & k.ToString & "/Participe of Subject No." & i.ToString & ": Modus not known: " & pubDataGrammar._Subject(n)._ParMod, MsgBoxStyle.Critical, "Translator")
                            translateToEsperanto = "<!key word error!>"
                            Exit Function
                        End If
                    ElseIf (pubDataGrammar._Subject(n)._ParGenV = "Passiv") Then
                        ' Passive indicative participles use "ata", "ita" and "ota" for present,
                        ' past and future.
                        If (pubDataGrammar._Subject(n)._ParMod = "Indikativ") Then
                            If (pubDataGrammar._Subject(n)._ParTemp = "Praesens") Then
                                buffer4 = "ata"
                            ElseIf (pubDataGrammar._Subject(n)._ParTemp = "Praeteritum") Then
                                buffer4 = "ita"
                            ElseIf (pubDataGrammar._Subject(n)._ParTemp = "Futur") Then
                                buffer4 = "ota"
                            Else
                                MsgBox("Sentence No." & k.ToString & "/Participe of Subject No." & i.ToString & ": Tempus not known: " & pubDataGrammar._Subject(n)._ParTemp, MsgBoxStyle.Critical, "Translator")
                                translateToEsperanto = "<!key word error!>"
                                Exit Function
                            End If
                            buffer5 = "estas"
                        ElseIf (pubDataGrammar._Subject(n)._ParMod = "Konjunktiv") Then
                            MsgBox("Sentence No." & k.ToString & "/Participe of Subject No." & i.ToString & ": Modus not implemented: " & pubDataGrammar._Subject(n)._ParMod, MsgBoxStyle.Critical, "Translator")
                            translateToEsperanto = "<!implementation!>"
                            Exit Function
                        Else
                            MsgBox("Sentence No." & k.ToString & "/Participe of Subject No." & i.ToString & ": Modus not known: " & pubDataGrammar._Subject(n)._ParMod, MsgBoxStyle.Critical, "Translator")
                            translateToEsperanto = "<!key word error!>"
                            Exit Function
                        End If
                    Else
                        MsgBox("Sentence No." & k.ToString & "/Participe of Subject No." & i.ToString & ": GenusVerbi not known: " & pubDataGrammar._Subject(n)._ParGenV, MsgBoxStyle.Critical, "Translator")
                        translateToEsperanto = "<!key word error!>"
                        Exit Function
                    End If
                    ' The last letter of the looked-up verb is dropped and the ending appended, so
                    ' "legi" with Aktiv, Indikativ, Praesens becomes "leganta". No plural "j" is
                    ' added to a subject participle.
                    participe = participe.Substring(0, Len(participe) - 1) & buffer4
                Else
                    participe = ""
                End If
                ' For the second and later subjects, a filled _Duplicate is looked up as a
                ' junction and written before that subject. On the first subject it is ignored
                ' because i is 1.
                If (pubDataGrammar._Subject(n)._Duplicate <> "" And i > 1) Then
                    buffer3 = lookForExpr(language, pubDataGrammar._Subject(n)._Duplicate, WordType.Junction)
                    If (buffer3 = "") Then
                        buffer3 = "<!notfound!>"
                        error_lines = error_lines & ", " & pubDataGrammar._Subject(n)._Duplicate
                    End If
                Else
                    buffer3 = ""
                End If
                ' Parts are joined with single spaces even when empty. So "la" + Positiv "bona" +
                ' plural "hundo" gives "  la  bonaj  hundoj ", with doubled spaces. The participle
                ' comes last.
                concat = concat & " " & buffer3 & " " & buffer & " " & adjective & " " & adverb & " " & expr & buffer2 & " " & participe
            Next i

            ' getting predicates

            expr = ""
            buffer2 = ""
            buffer1 = ""
            caseSuffix = ""
            preposition = ""
            buffer = ""
            buffer3 = ""
            adjective = ""
            kadj = ""
            adverb = ""
            kadv = ""
            buffer4 = ""
            buffer5 = ""
            participe = ""
            junction = ""
            particle = ""
            ' Predicates come after the subjects and are looked up by their infinitive.
            For i = 1 To pubDataGrammar._Sentence(k)._numPredicates
                n = i + pubDataGrammar._Sentence(k)._cumNumPredicates
                puffer = pubDataGrammar._Predicate(n)._Infinitiv

                expr = lookForExpr(language, puffer, WordType.Verb)
                If (expr = "") Then
                    expr = "<!notfound!>"
                    error_lines = error_lines & ", " & puffer
                End If

                ' The plural ending is used only by the passive form below. Active and
                ' Auxiliarcomes predicates ignore it.
                If (CInt(Val(pubDataGrammar._Predicate(n)._Number)) = 2) Then
                    buffer2 = "j"
                Else
                    buffer2 = ""
                End If

                ' The predicate's adverb follows the same rules as a subject's adverb and is
                ' written after the verb.
                If (pubDataGrammar._Predicate(n)._Adverb <> "") Then
                    If pubDataGrammar._Predicate(n)._AdvType = "Original" Then
                        adverb = lookForExpr(language, pubDataGrammar._Predicate(n)._Adverb, WordType.Adverb)
                    ElseIf pubDataGrammar._Predicate(n)._AdvType = "Derivat" Then
                        adverb = lookForExpr(language, pubDataGrammar._Predicate(n)._Adverb, WordType.Adjective)
                        ' The adjective form has its last letter replaced by "e". As with
                        ' subjects, an empty lookup stays empty for the not-found check.
                        If (adverb <> "") Then adverb = adverb.Substring(0, Len(adverb) - 1) & "e"
                    Else
                        MsgBox("Sentence No." & k.ToString & "/Adverb of Predicate No." & i.ToString & ": Type not known: " & pubDataGrammar._Predicate(n)._AdvType, MsgBoxStyle.Critical, "Translator")
                        translateToEsperanto = "<!key word error!>"
                        Exit Function
                    End If
                    If (adverb = "") Then
                        adverb = "<!notfound!>"
                        error_lines = error_lines & ", " & pubDataGrammar._Predicate(n)._Adverb
                    End If
                    If (pubDataGrammar._Predicate(n)._AdvKomp = "Positiv") Then
                        kadv = ""
                    ElseIf (pubDataGrammar._Predicate(n)._AdvKomp = "Komparativ") Then
                        kadv = "pli"
                    ElseIf pubDataGrammar._Predicate(n)._AdvKomp = "Superlativ" Then
                        kadv = "plej"
                    Else
                        MsgBox("Sentence No." & k.ToString & "/Adverb of Subject No." & i.ToString & ": Komparativ-Type not known: " & pubDataGrammar._Predicate(n)._AdvKomp, MsgBoxStyle.Critical, "Translator")
                        translateToEsperanto = "<!key word error!>"
                        Exit Function
                    End If
                    adverb = kadv & " " & adverb
                Else
                    adverb = ""
                End If
                ' The voice decides the verb shape. Aktiv swaps the ending, Passiv writes an
                ' auxiliary plus a participle, and Auxiliarcomes keeps the looked-up form. Any
                ' other value stops the call.
                If pubDataGrammar._Predicate(n)._GenusVerbi = "Aktiv" Then
                    If pubDataGrammar._Predicate(n)._Modus = "Indikativ" Then
                        If pubDataGrammar._Predicate(n)._Tempus = "Praesens" Then
                            ' Active indicative endings: "as" for present, "is" for past, "os" for
                            ' future.
                            buffer4 = "as"
                        ElseIf pubDataGrammar._Predicate(n)._Tempus = "Praeteritum" Then
                            buffer4 = "is"
                        ElseIf pubDataGrammar._Predicate(n)._Tempus = "Futur" Then
                            buffer4 = "os"
                        Else
                            MsgBox("Sentence No." & k.ToString & "/Predicate No." & i.ToString & ": Tempus not known: " & pubDataGrammar._Predicate(n)._Tempus, MsgBoxStyle.Critical, "Translator")
                            translateToEsperanto = "<!key word error!>"
                            Exit Function
                        End If
                    ElseIf pubDataGrammar._Predicate(n)._Modus = "Konjunktiv" Then
                        ' All three conjunctive tenses give the same ending "us". An unknown tense
                        ' still stops the call.
                        If pubDataGrammar._Predicate(n)._Tempus = "Praesens" Then
                            buffer4 = "us"
                        ElseIf pubDataGrammar._Predicate(n)._Tempus = "Praeteritum" Then
                            buffer4 = "us"
                        ElseIf pubDataGrammar._Predicate(n)._Tempus = "Futur" Then
                            buffer4 = "us"
                        Else
                            MsgBox("Sentence No." & k.ToString & "/Predicate No." & i.ToString & ": Tempus not known: " & pubDataGrammar._Predicate(n)._Tempus, MsgBoxStyle.Critical, "Translator")
                            translateToEsperanto = "<!key word error!>"
                            Exit Function
                        End If
                    ElseIf pubDataGrammar._Predicate(n)._Modus = "Imperativ" Then
                        ' The imperative takes "u" and does not look at the tense at all.
                        buffer4 = "u"
                    Else
                        MsgBox("Sentence No." & k.ToString & "/Predicate No." & i.ToString & ": Modus not known: " & pubDataGrammar._Predicate(n)._Modus, MsgBoxStyle.Critical, "Translator")
                        translateToEsperanto = "<!key word error!>"
                        Exit Function
                    End If
                    ' Same junction rule as for subjects: it applies only from the second
                    ' predicate on.
                    If (pubDataGrammar._Predicate(n)._Duplicate <> "" And i > 1) Then
                        buffer3 = lookForExpr(language, pubDataGrammar._Predicate(n)._Duplicate, WordType.Junction)
                        If (buffer3 = "") Then
                            buffer3 = "<!notfound!>"
                            error_lines = error_lines & ", " & pubDataGrammar._Predicate(n)._Duplicate
                        End If
                    Else
                        buffer3 = ""
                    End If
                    ' The last letter of the infinitive is replaced, so "ami" in Praeteritum gives
                    ' "amis", followed by the adverb. The predicate's plural is not used here.
                    concat = concat & " " & buffer3 & " " & expr.Substring(0, Len(expr) - 1) & buffer4 & " " & adverb

                ElseIf pubDataGrammar._Predicate(n)._GenusVerbi = "Passiv" Then
                    ' Passive indicative writes "estas" and passive conjunctive writes "estus".
                    ' Both use the participle endings "ata", "ita" and "ota" for the tense.
                    If pubDataGrammar._Predicate(n)._Modus = "Indikativ" Then
                        If pubDataGrammar._Predicate(n)._Tempus = "Praesens" Then
                            buffer4 = "ata"
                        ElseIf pubDataGrammar._Predicate(n)._Tempus = "Praeteritum" Then
                            buffer4 = "ita"
                        ElseIf pubDataGrammar._Predicate(n)._Tempus = "Futur" Then
                            buffer4 = "ota"
                        Else
                            MsgBox("Sentence No." & k.ToString & "/Predicate No." & i.ToString & ": Tempus not known: " & pubDataGrammar._Predicate(n)._Tempus, MsgBoxStyle.Critical, "Translator")
                            translateToEsperanto = "<!key word error!>"
                            Exit Function
                        End If
                        buffer5 = "estas"
                    ElseIf pubDataGrammar._Predicate(n)._Modus = "Konjunktiv" Then
                        If pubDataGrammar._Predicate(n)._Tempus = "Praesens" Then
                            buffer4 = "ata"
                        ElseIf pubDataGrammar._Predicate(n)._Tempus = "Praeteritum" Then
                            buffer4 = "ita"
                        ElseIf pubDataGrammar._Predicate(n)._Tempus = "Futur" Then
                            buffer4 = "ota"
                        Else
                            MsgBox("Sentence No." & k.ToString & "/Predicate No." & i.ToString & ": Tempus not known: " & pubDataGrammar._Predicate(n)._Tempus, MsgBoxStyle.Critical, "Translator")
                            translateToEsperanto = "<!key word error!>"
                            Exit Function
                        End If
                        buffer5 = "estus"
                    Else
                        MsgBox("Sentence No." & k.ToString & "/Predicate No." & i.ToString & ": Modus not known: " & pubDataGrammar._Predicate(n)._Modus, MsgBoxStyle.Critical, "Translator")
                        translateToEsperanto = "<!key word error!>"
                        Exit Function
                    End If
                    If (pubDataGrammar._Predicate(n)._Duplicate <> "" And i > 1) Then
                        buffer3 = lookForExpr(language, pubDataGrammar._Predicate(n)._Duplicate, WordType.Junction)
                        If (buffer3 = "") Then
                            buffer3 = "<!notfound!>"
                            error_lines = error_lines & ", " & pubDataGrammar._Predicate(n)._Duplicate
                        End If
                    Else
                        buffer3 = ""
                    End If
                    ' Example: Passiv, Indikativ, Praesens, plural, "ami" gives "estas amataj"
                    ' followed by any adverb.
                    concat = concat & " " & buffer3 & " " & buffer5 & " " & expr.Substring(0, Len(expr) - 1) & buffer4 & buffer2 & " " & adverb
                ElseIf pubDataGrammar._Predicate(n)._GenusVerbi = "Auxiliarcomes" Then
                    ' An Auxiliarcomes predicate is written exactly as looked up, with no ending
                    ' change, followed by its adverb.
                    If (pubDataGrammar._Predicate(n)._Duplicate <> "" And i > 1) Then
                        buffer3 = lookForExpr(language, pubDataGrammar._Predicate(n)._Duplicate, WordType.Junction)
                        If (buffer3 = "") Then
                            buffer3 = "<!notfound!>"
                            error_lines = error_lines & ", " & pubDataGrammar._Predicate(n)._Duplicate
                        End If
                    Else
                        buffer3 = ""
                    End If
                    concat = concat & " " & buffer3 & " " & expr & " " & adverb
                Else
                    ' Any other voice stops the call like the other unknown keys, and the text is
                    ' discarded.
                    MsgBox("Sentence No." & k.ToString & "/Predicate No." & i.ToString & ": GenusVerbi not known: " & pubDataGrammar._Predicate(n)._GenusVerbi, MsgBoxStyle.Critical, "Translator")
                    translateToEsperanto = "<!key word error!>"
                    Exit Function
                End If
            Next i

            ' for single objects

            expr = ""
            ' This reset runs only on the normal pass. The early jump lands on the objects label
            ' below it and starts with the values cleared before the subjects.
            buffer2 = ""
            buffer1 = ""
            caseSuffix = ""
            preposition = ""
            buffer = ""
            buffer3 = ""
            adjective = ""
            kadj = ""
            adverb = ""
            kadv = ""
            buffer4 = ""
            buffer5 = ""
            participe = ""
            junction = ""
            particle = ""

' Reached by falling through after the predicates, or directly from the early jump, with flag
' telling which pass this is.
objects:
            ' Set when the early pass wrote an object for this sentence; it is reset to False for
            ' each sentence before any jump, and again before the normal pass.
            If (doneObject = False) Then
                ' Both passes walk all objects of the sentence and build each one fully. Only the
                ' condition before appending decides which objects are written.
                For i = 1 To pubDataGrammar._Sentence(k)._numObjects
                    n = i + pubDataGrammar._Sentence(k)._cumNumObjects
                    ' Objects are also looked up by their nominative form. The case is expressed
                    ' by the words and endings added below.
                    puffer = pubDataGrammar._Object(n)._Nominativ
                    If pubDataGrammar._Object(n)._Type = "Pronomen" Then
                        expr = lookForExpr(language, puffer, WordType.Pronomen)
                    ElseIf pubDataGrammar._Object(n)._Type = "Nomen" Then
                        expr = lookForExpr(language, puffer, WordType.Nomen)
                    ElseIf pubDataGrammar._Object(n)._Type = "Name" Then
                        expr = puffer
                    ElseIf pubDataGrammar._Object(n)._Type = "Relativpron" Then
                        expr = lookForExpr(language, puffer, WordType.Pronomen)
                    Else
                        MsgBox("Sentence No." & k.ToString & "/Object No." & i.ToString & ": Type not known: " & pubDataGrammar._Object(n)._Type, MsgBoxStyle.Critical, "Translator")
                        translateToEsperanto = "<!key word error!>"
                        Exit Function
                    End If
                    If (expr = "") Then
                        expr = "<!notfound!>"
                        error_lines = error_lines & ", " & puffer
                    End If
                    ' Article and plural follow the same Val rules as for subjects: 1 gives "la"
                    ' and 2 gives "j".
                    If (CInt(Val(pubDataGrammar._Object(n)._Article)) = 1) Then
                        buffer = "la"
                    Else
                        buffer = ""
                    End If
                    If (CInt(Val(pubDataGrammar._Object(n)._Number)) = 2) Then
                        buffer2 = "j"
                    Else
                        buffer2 = ""
                    End If
                    objectCase = pubDataGrammar._Object(n)._Case
                    ' objectCase is a string matched against integer cases. Case 1 adds nothing, 2
                    ' puts "de" in front, 3 puts "al" in front, and 4 adds the suffix "n". Any
                    ' other value, an empty one too, adds nothing.
                    Select Case objectCase
                        Case 1
                            buffer1 = ""
                            caseSuffix = ""
                        Case 2
                            buffer1 = "de"
                            caseSuffix = ""
                        Case 3
                            buffer1 = "al"
                            caseSuffix = ""
                        Case 4
                            buffer1 = ""
                            caseSuffix = "n"
                        Case Else
                            buffer1 = ""
                            caseSuffix = ""
                    End Select
                    ' A given preposition replaces "de" or "al" and clears the accusative "n". So
                    ' a case-4 object with a preposition gets no "n".
                    If (pubDataGrammar._Object(n)._Preposition <> "") Then
                        preposition = lookForExpr(language, pubDataGrammar._Object(n)._Preposition, WordType.Preposition)
                        caseSuffix = ""
                        If (preposition = "") Then
                            preposition = "<!notfound!>"
                            error_lines = error_lines & ", " & pubDataGrammar._Object(n)._Preposition
                        End If
                        buffer1 = preposition
                    End If
                    If (pubDataGrammar._Object(n)._Adjective <> "") Then
                        If pubDataGrammar._Object(n)._AdjType = "Possesiv" Then
                            adjective = lookForExpr(language, pubDataGrammar._Object(n)._Adjective, WordType.Pronomen)
                        ElseIf pubDataGrammar._Object(n)._AdjType = "Normal" Then
                            adjective = lookForExpr(language, pubDataGrammar._Object(n)._Adjective, WordType.Adjective)
                        Else
                            MsgBox("Sentence No." & k.ToString & "/Adjective of Object No." & i.ToString & ": Type not known: " & pubDataGrammar._Object(n)._AdjType, MsgBoxStyle.Critical, "Translator")
                            translateToEsperanto = "<!key word error!>"
                            Exit Function
                        End If
                        If (adjective = "") Then
                            adjective = "<!notfound!>"
                            error_lines = error_lines & ", " & pubDataGrammar._Object(n)._Adjective
                        End If
                        If (pubDataGrammar._Object(n)._AdjKomp = "Positiv") Then
                            kadj = ""
                        ElseIf (pubDataGrammar._Object(n)._AdjKomp = "Komparativ") Then
                            kadj = "pli"
                        ElseIf pubDataGrammar._Object(n)._AdjKomp = "Superlativ" Then
                            kadj = "plej"
                        Else
                            MsgBox("Sentence No." & k.ToString & "/Adjective of Object No." & i.ToString & ": Komparativ-Type not known: " & pubDataGrammar._Object(n)._AdjKomp, MsgBoxStyle.Critical, "Translator")
                            translateToEsperanto = "<!key word error!>"
                            Exit Function
                        End If
                        ' The object's adjective takes the plural and accusative endings: "bona",
                        ' plural, case 4 gives "bonajn" (with a leading space for Positiv).
                        adjective = kadj & " " & adjective & buffer2 & caseSuffix
                    Else
                        adjective = ""
                    End If
                    If (pubDataGrammar._Object(n)._Adverb <> "") Then
                        If pubDataGrammar._Object(n)._AdvType = "Original" Then
                            adverb = lookForExpr(language, pubDataGrammar._Object(n)._Adverb, WordType.Adverb)
                        ElseIf pubDataGrammar._Object(n)._AdvType = "Derivat" Then
                            adverb = lookForExpr(language, pubDataGrammar._Object(n)._Adverb, WordType.Adjective)
                            ' The adjective form has its last letter replaced by "e". An empty
                            ' lookup stays empty for the not-found check.
                            If (adverb <> "") Then adverb = adverb.Substring(0, Len(adverb) - 1) & "e"
                        Else
                            MsgBox("Sentence No." & k.ToString & "/Adverb of Object No." & i.ToString & ": Type not known: " & pubDataGrammar._Object(n)._AdvType, MsgBoxStyle.Critical, "Translator")
                            translateToEsperanto = "<!key word error!>"
                            Exit Function
                        End If
                        If (adverb = "") Then
                            adverb = "<!notfound!>"
                            error_lines = error_lines & ", " & pubDataGrammar._Object(n)._Adverb
                        End If
                        If (pubDataGrammar._Object(n)._AdvKomp = "Positiv") Then
                            kadv = ""
                        ElseIf (pubDataGrammar._Object(n)._AdvKomp = "Komparativ") Then
                            kadv = "pli"
                        ElseIf pubDataGrammar._Object(n)._AdvKomp = "Superlativ" Then
                            kadv = "plej"
                        Else
                            MsgBox("Sentence No." & k.ToString & "/Adverb of Object No." & i.ToString & ": Komparativ-Type not known: " & pubDataGrammar._Object(n)._AdvKomp, MsgBoxStyle.Critical, "Translator")
                            translateToEsperanto = "<!key word error!>"
                            Exit Function
                        End If
                        ' Adverb with its comparison word in front, built as for subjects.
                        adverb = kadv & " " & adverb
                    Else
                        adverb = ""
                    End If
                    ' The object's participle uses the same ending rules as the subject's
                    ' participle.
                    If (pubDataGrammar._Object(n)._Participe <> "") Then
                        participe = lookForExpr(language, pubDataGrammar._Object(n)._Participe, WordType.Verb)
                        If (participe = "") Then
                            participe = "<!notfound!>"
                            error_lines = error_lines & ", " & pubDataGrammar._Object(n)._Participe
                        End If
                        If (pubDataGrammar._Object(n)._ParGenV = "Aktiv") Then
                            If (pubDataGrammar._Object(n)._ParMod = "Indikativ") Then
                                If (pubDataGrammar._Object(n)._ParTemp = "Praesens") Then
                                    buffer4 = "anta"
                                ElseIf (pubDataGrammar._Object(n)._ParTemp = "Praeteritum") Then
                                    buffer4 = "inta"
                                ElseIf (pubDataGrammar._Object(n)._ParTemp = "Futur") Then
                                    buffer4 = "onta"
                                Else
                                    MsgBox("Sentence No." & k.ToString & "/Participe of Object No." & i.ToString & ": Tempus not known: " & pubDataGrammar._Object(n)._ParTemp, MsgBoxStyle.Critical, "Translator")
                                    translateToEsperanto = "<!key word error!>"
                                    Exit Function
                                End If
                            ElseIf (pubDataGrammar._Object(n)._ParMod = "Konjunktiv") Then
                                MsgBox("Sentence No." & k.ToString & "/Participe of Object No." & i.ToString & ": Modus not implemented: " & pubDataGrammar._Object(n)._ParMod, MsgBoxStyle.Critical, "Translator")
                                translateToEsperanto = "<!implementation!>"
                                Exit Function
                            Else
                                MsgBox("Sentence No." & k.ToString & "/Participe of Object No." & i.ToString & ": Modus not known: " & pubDataGrammar._Object(n)._ParMod, MsgBoxStyle.Critical, "Translator")
                                translateToEsperanto = "<!key word error!>"
                                Exit Function
                            End If
                        ElseIf (pubDataGrammar._Object(n)._ParGenV = "Passiv") Then
                            If (pubDataGrammar._Object(n)._ParMod = "Indikativ") Then
                                If (pubDataGrammar._Object(n)._ParTemp = "Praesens") Then
                                    buffer4 = "ata"
                                ElseIf (pubDataGrammar._Object(n)._ParTemp = "Praeteritum") Then
                                    buffer4 = "ita"
                                ElseIf (pubDataGrammar._Object(n)._ParTemp = "Futur") Then
                                    buffer4 = "ota"
                                Else
                                    MsgBox("Sentence No." & k.ToString & "/Participe of Object No." & i.ToString & ": Tempus not known: " & pubDataGrammar._Object(n)._ParTemp, MsgBoxStyle.Critical, "Translator")
                                    translateToEsperanto = "<!key word error!>"
                                    Exit Function
                                End If
                                buffer5 = "estas"
                            ElseIf (pubDataGrammar._Object(n)._ParMod = "Konjunktiv") Then
                                MsgBox("Sentence No." & k.ToString & "/Participe of Object No." & i.ToString & ": Modus not implemented: " & pubDataGrammar._Object(n)._ParMod, MsgBoxStyle.Critical, "Translator")
                                translateToEsperanto = "<!implementation!>"
                                Exit Function
                            Else
                                MsgBox("Sentence No." & k.ToString & "/Participe of Object No." & i.ToString & ": Modus not known: " & pubDataGrammar._Object(n)._ParMod, MsgBoxStyle.Critical, "Translator")
                                translateToEsperanto = "<!key word error!>"
                                Exit Function
                            End If
                        Else
                            MsgBox("Sentence No." & k.ToString & "/Participe of Object No." & i.ToString & ": GenusVerbi not known: " & pubDataGrammar._Object(n)._ParGenV, MsgBoxStyle.Critical, "Translator")
                            translateToEsperanto = "<!key word error!>"
                            Exit Function
                        End If
                        ' Ending swap as for subjects. The participle gets no plural or case
                        ' ending.
                        participe = participe.Substring(0, Len(participe) - 1) & buffer4
                    Else
                        participe = ""
                    End If
                    ' Junction before the second and later objects, as for subjects and
                    ' predicates.
                    If (pubDataGrammar._Object(n)._Duplicate <> "" And i > 1) Then
                        buffer3 = lookForExpr(language, pubDataGrammar._Object(n)._Duplicate, WordType.Junction)
                        If (buffer3 = "") Then
                            buffer3 = "<!notfound!>"
                            error_lines = error_lines & ", " & pubDataGrammar._Object(n)._Duplicate
                        End If
                    Else
                        buffer3 = ""
                    End If
                    ' On the normal pass (flag True) every object is written except a relative
                    ' pronoun in a case above 1. On the early pass (flag False) only such a
                    ' pronoun is written. doneObject records that something was written.
                    If ((flag = True And Not (pubDataGrammar._Object(n)._Type = "Relativpron" And CInt(Val(pubDataGrammar._Object(n)._Case)) > 1)) Or (flag = False And (pubDataGrammar._Object(n)._Type = "Relativpron" And CInt(Val(pubDataGrammar._Object(n)._Case)) > 1))) Then
                        ' Example: case 3, article, singular "hundo" gives "  al la   hundo ",
                        ' then the participle. In case 4 with plural, the noun instead ends
                        ' "hundojn".
                        concat = concat & " " & buffer3 & " " & buffer1 & " " & buffer & " " & adjective & " " & adverb & " " & expr & buffer2 & caseSuffix & " " & participe
                        doneObject = True
                    End If
                Next i
            End If

            ' The early pass for a fronted relative pronoun ends here and jumps back to the
            ' subjects; the normal pass then writes the other objects. On that return, flag is
            ' True, so this branch is taken only once per sentence.
            If (flag = False) Then
                ' doneObject is cleared so the object loop runs again on the normal pass and
                ' writes the remaining objects.
                doneObject = False
                ' Goes back to write the subjects and predicates after the fronted pronoun.
                ' Because flag then becomes True, this jump happens at most once per sentence.
                GoTo subjects
            End If
            ' Punctuation ends each sentence and is written only after the normal object pass.
            For i = 1 To pubDataGrammar._Sentence(k)._numInterpuncts
                n = i + pubDataGrammar._Sentence(k)._cumNumInterpuncts
                ' Punctuation is appended with no space, straight after the last part, which
                ' itself usually ends in a space.
                concat = concat & pubDataGrammar._Interpunct(n)._Text
            Next i
        Next k

        ' copying to text boxes

        translateToEsperanto = concat
        ' Reached only when no key error occurred. The box is cleared first so that a list from an
        ' earlier run does not stay behind.
        frmEsperanto.TextBoxFehler.Text = ""
        If (error_lines <> "") Then
            ' error_lines starts with ", ", so two missing words A and B show as "Not in
            ' Vocabulary: , A, B".
            frmEsperanto.TextBoxFehler.Text = "Not in Vocabulary: " & error_lines
        End If

    End Function


End Module
