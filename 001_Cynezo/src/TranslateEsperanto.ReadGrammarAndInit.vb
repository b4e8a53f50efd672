' Loads a sentence-grammar XML file into a Grammar record and a co-occurrence XML file into the
' shared vocabulary lists. It also fills the shared tables of language names, vocabulary themes
' and extended-vocabulary fields. readGrammar first counts the parts of each partial sentence and
' turns those counts into running offsets. It then fills flat arrays of subjects, objects,
' predicates, junctions, particles and punctuation marks, pairing field tags with parts purely by
' their position in the document. readCoocLink writes into vocabulary entries by index, so the
' vocabulary lists must already hold each entry the file names. Failures are reported in message
' boxes and through the _Done and _isVocDone flags, and redimGrammar resets the shared grammar
' with the same bounds readGrammar uses.
Imports System.Xml
Partial Module TranslateEsperanto

    '================================================================================
    '*** FILES
    '================================================================================

    Public Function readGrammar(ByVal xmlFile As String) As Grammar
        ' Load Grammatic Units with Sentence Grammar Data
        Dim GrammarDoc As New XmlDocument
        ' The node-list variables are reused from section to section; in the junction, particle
        ' and punctuation sections, Infinitiv and Person carry the text and type lists.
        Dim tmpDoc As XmlNodeList
        Dim Nominativ, Type_, Kasus, Genus As XmlNodeList
        Dim Infinitiv, Modus, Number, Person As XmlNodeList
        Dim Artikel, Adjektiv, AdjType, AdjKomp As XmlNodeList
        Dim Adverb, AdvType, AdvKomp As XmlNodeList
        Dim GenusVerbi, Partizip, ParTemp, ParMod As XmlNodeList
        Dim ParGenV, Praeposition, Duplikat As XmlNodeList
        Dim Tempus As XmlNodeList
        Dim sName, sGrammar As String
        Dim i As Integer
        Dim SpezValenz As XmlNodeList
        ' Every exit path returns this same fresh Grammar with its arrays already dimensioned, so
        ' callers must check _Done to tell a complete read from a failed or partial one.
        Dim SentenceGrammar As Grammar = New Grammar
        ' ReDim sets the upper bound, and the loops below fill slots from 1 upward; a count larger
        ' than a bound raises an out-of-range exception, which the second Catch turns into _Done =
        ' False.
        ReDim SentenceGrammar._Sentence(pubSizeSentence) ' Multisentence cumNumbers
        ReDim SentenceGrammar._Subject(pubSizeSubject) ' Subjects Elements -> Subsentence
        ReDim SentenceGrammar._Predicate(pubSizePredicate) ' Predicate -> Subsentence
        ReDim SentenceGrammar._Object(pubSizeObject) ' Object Elements -> Subsentence
        ReDim SentenceGrammar._Junction(pubSizeGJunction) ' Junctions -> Partial Sentence
        ReDim SentenceGrammar._Particle(pubSizeGParticle) ' Partricles -> Partial Sentence
        ReDim SentenceGrammar._Interpunct(pubSizeInterpunct) ' Punctuation Mark -> Part.S.
        ' With no resolver, Load does not fetch external DTDs or entities that the file refers to.
        GrammarDoc.XmlResolver = Nothing
        ' Read File ------------------------------------------------------------------------------------------------
        Try ' Error Reading Grammar XML File
            ' A missing file or malformed XML lands in the Catch below; _Done is set True here but
            ' is cleared again if reading the elements fails later.
            GrammarDoc.Load(xmlFile) ' Check Syntax and Load File
            SentenceGrammar._Done = True
        Catch ' Error reading File
            SentenceGrammar._Done = False
            ' In a VB Catch block Err.Description holds the message of the caught exception; the
            ' modal box blocks until the user dismisses it.
            MsgBox("File " & xmlFile & " could not be read (XML Syntax: " & Err.Description & ")!", MsgBoxStyle.Critical, "Grammar Parser")
            Return SentenceGrammar
        End Try
        ' Read all Attrbutes of Grammar XML File --------------------------------------------------------------------
        Try ' Error Reading Data of Grammar XML File
            ' XML File is read, assign Grammar Elements
            tmpDoc = GrammarDoc.GetElementsByTagName("Original")
            ' If there is no Original element, Item(0) returns Nothing and InnerText throws, so
            ' the whole read ends in the second Catch.
            SentenceGrammar._Original = tmpDoc.Item(0).InnerText
            sGrammar = ""
            tmpDoc = GrammarDoc.GetElementsByTagName("Sentence")
            ' Sentence elements are counted anywhere in the document, and each one becomes one
            ' partial sentence at slots 1 to countSentence.
            SentenceGrammar.countSentence = tmpDoc.Count
            For i = 1 To SentenceGrammar.countSentence
                Dim xmlSentence As XmlNode = tmpDoc.Item(i - 1)
                ' Only the direct children of a Sentence are counted, and names are compared
                ' exactly and case-sensitively, including the spelling "Preadikat"; children with
                ' any other name are ignored.
                For j = 1 To xmlSentence.ChildNodes.Count
                    sName = xmlSentence.ChildNodes(j - 1).Name
                    If sName = "Subjekt" Then
                        ' Each counter is incremented from whatever the freshly dimensioned slot
                        ' holds, once per matching child.
                        SentenceGrammar._Sentence(i)._numSubjects = SentenceGrammar._Sentence(i)._numSubjects + 1
                    ElseIf sName = "Preadikat" Then
                        SentenceGrammar._Sentence(i)._numPredicates = SentenceGrammar._Sentence(i)._numPredicates + 1
                    ElseIf sName = "Objekt" Then
                        SentenceGrammar._Sentence(i)._numObjects = SentenceGrammar._Sentence(i)._numObjects + 1
                    ElseIf sName = "Junktion" Then
                        SentenceGrammar._Sentence(i)._numJunctions = SentenceGrammar._Sentence(i)._numJunctions + 1
                    ElseIf sName = "Partikel" Then
                        SentenceGrammar._Sentence(i)._numParticles = SentenceGrammar._Sentence(i)._numParticles + 1
                    ElseIf sName = "Interpunktion" Then
                        SentenceGrammar._Sentence(i)._numInterpuncts = SentenceGrammar._Sentence(i)._numInterpuncts + 1
                    End If
                Next
                ' The cumulative fields are prefix sums of the previous sentences' counts; if
                ' sentence 1 has 2 subjects and sentence 2 has 3, sentence 2 gets offset 2 and
                ' sentence 3 gets offset 5, so sentence 2's subjects sit in slots 3 to 5 of the
                ' flat _Subject array filled below in document order.
                If i > 1 Then
                    SentenceGrammar._Sentence(i)._cumNumSubjects = SentenceGrammar._Sentence(i - 1)._cumNumSubjects + SentenceGrammar._Sentence(i - 1)._numSubjects
                    SentenceGrammar._Sentence(i)._cumNumPredicates = SentenceGrammar._Sentence(i - 1)._cumNumPredicates + SentenceGrammar._Sentence(i - 1)._numPredicates
                    SentenceGrammar._Sentence(i)._cumNumObjects = SentenceGrammar._Sentence(i - 1)._cumNumObjects + SentenceGrammar._Sentence(i - 1)._numObjects
                    SentenceGrammar._Sentence(i)._cumNumJunctions = SentenceGrammar._Sentence(i - 1)._cumNumJunctions + SentenceGrammar._Sentence(i - 1)._numJunctions
                    SentenceGrammar._Sentence(i)._cumNumParticles = SentenceGrammar._Sentence(i - 1)._cumNumParticles + SentenceGrammar._Sentence(i - 1)._numParticles
                    SentenceGrammar._Sentence(i)._cumNumInterpuncts = SentenceGrammar._Sentence(i - 1)._cumNumInterpuncts + SentenceGrammar._Sentence(i - 1)._numInterpuncts
                Else
                    ' The first partial sentence starts at offset zero in every part array.
                    SentenceGrammar._Sentence(i)._cumNumSubjects = 0
                    SentenceGrammar._Sentence(i)._cumNumPredicates = 0
                    SentenceGrammar._Sentence(i)._cumNumObjects = 0
                    SentenceGrammar._Sentence(i)._cumNumJunctions = 0
                    SentenceGrammar._Sentence(i)._cumNumParticles = 0
                    SentenceGrammar._Sentence(i)._cumNumInterpuncts = 0
                End If
                ' Adds one summary line per partial sentence, using the counts just gathered.
                sGrammar = sGrammar & i.ToString & ": " & SentenceGrammar._Sentence(i)._numSubjects.ToString & " Subject(s), " & SentenceGrammar._Sentence(i)._numPredicates.ToString & " Predicate(s), " & SentenceGrammar._Sentence(i)._numObjects.ToString & " Object(s), " & SentenceGrammar._Sentence(i)._numJunctions.ToString & " Junction(s), " & SentenceGrammar._Sentence(i)._numParticles.ToString & " Particle(s), " & SentenceGrammar._Sentence(i)._numInterpuncts.ToString & " Punctuation Mark(s) " & vbNewLine
            Next i

            ' This summary box appears on every readable file before any part data is read, and it
            ' blocks until it is dismissed.
            MsgBox("Sentence consisting of " & SentenceGrammar.countSentence & " partial sentence(s)" & vbNewLine & sGrammar, MsgBoxStyle.Information, "Grammar Parser")

            ' Read Subjects
            Nominativ = Nothing
            Type_ = Nothing
            Genus = Nothing
            Number = Nothing
            Artikel = Nothing
            Adjektiv = Nothing
            AdjType = Nothing
            AdjKomp = Nothing
            Adverb = Nothing
            AdvType = Nothing
            AdvKomp = Nothing
            Partizip = Nothing
            ParTemp = Nothing
            ParMod = Nothing
            ParGenV = Nothing
            Duplikat = Nothing
            tmpDoc = Nothing
            ' countSubject counts every Subjekt element in the document, across all partial
            ' sentences, and sets how many _Subject slots are filled.
            tmpDoc = GrammarDoc.GetElementsByTagName("Subjekt")
            SentenceGrammar.countSubject = tmpDoc.Count
            ' Each field list is searched across the whole document, so the nth SubNominativ is
            ' paired with the nth Subjekt by position alone, whatever element it is nested in.
            Nominativ = GrammarDoc.GetElementsByTagName("SubNominativ")
            Type_ = GrammarDoc.GetElementsByTagName("SubType")
            Genus = GrammarDoc.GetElementsByTagName("SubGenus")
            Number = GrammarDoc.GetElementsByTagName("SubNumerus")
            Artikel = GrammarDoc.GetElementsByTagName("SubArtikel")
            Adjektiv = GrammarDoc.GetElementsByTagName("SubAdjektiv")
            ' Although it is marked optional, XmlNodeList.Item returns Nothing past the end of the
            ' list, so if this tag occurs fewer times than Subjekt, the InnerText read below
            ' throws and the read ends with _Done = False.
            AdjType = GrammarDoc.GetElementsByTagName("SubAdjType") ' optional
            AdjKomp = GrammarDoc.GetElementsByTagName("SubAdjKomp") ' optional
            Adverb = GrammarDoc.GetElementsByTagName("SubAdverb")
            AdvType = GrammarDoc.GetElementsByTagName("SubAdvType") ' optional
            AdvKomp = GrammarDoc.GetElementsByTagName("SubAdvKomp") ' optional
            Partizip = GrammarDoc.GetElementsByTagName("SubPartizip") ' optional
            ParTemp = GrammarDoc.GetElementsByTagName("SubParTemp") ' optional
            ParMod = GrammarDoc.GetElementsByTagName("SubParMod") ' optional
            ParGenV = GrammarDoc.GetElementsByTagName("SubParGenV") ' optional
            Duplikat = GrammarDoc.GetElementsByTagName("SubDuplikat")
            ' Fills slots 1 to countSubject; a count above pubSizeSubject raises an out-of-range
            ' exception, which is caught below.
            For i = 1 To SentenceGrammar.countSubject
                SentenceGrammar._Subject(i)._Nominativ = Nominativ.Item(i - 1).InnerText
                SentenceGrammar._Subject(i)._Type = Type_.Item(i - 1).InnerText
                SentenceGrammar._Subject(i)._Genus = Genus.Item(i - 1).InnerText
                SentenceGrammar._Subject(i)._Number = Number.Item(i - 1).InnerText
                SentenceGrammar._Subject(i)._Article = Artikel.Item(i - 1).InnerText
                SentenceGrammar._Subject(i)._Adjective = Adjektiv.Item(i - 1).InnerText
                SentenceGrammar._Subject(i)._AdjType = AdjType.Item(i - 1).InnerText
                SentenceGrammar._Subject(i)._AdjKomp = AdjKomp.Item(i - 1).InnerText
                SentenceGrammar._Subject(i)._Adverb = Adverb.Item(i - 1).InnerText
                SentenceGrammar._Subject(i)._AdvType = AdvType.Item(i - 1).InnerText
                SentenceGrammar._Subject(i)._AdvKomp = AdvKomp.Item(i - 1).InnerText
                SentenceGrammar._Subject(i)._Participe = Partizip.Item(i - 1).InnerText
                SentenceGrammar._Subject(i)._ParTemp = ParTemp.Item(i - 1).InnerText
                SentenceGrammar._Subject(i)._ParMod = ParMod.Item(i - 1).InnerText
                SentenceGrammar._Subject(i)._ParGenV = ParGenV.Item(i - 1).InnerText
                SentenceGrammar._Subject(i)._Duplicate = Duplikat.Item(i - 1).InnerText
            Next
            ' Read Objects
            Nominativ = Nothing
            Type_ = Nothing
            Genus = Nothing
            Kasus = Nothing
            Number = Nothing
            Artikel = Nothing
            Adjektiv = Nothing
            AdjType = Nothing
            AdjKomp = Nothing
            Adverb = Nothing
            AdvType = Nothing
            AdvKomp = Nothing
            Partizip = Nothing
            ParTemp = Nothing
            ParMod = Nothing
            ParGenV = Nothing
            Praeposition = Nothing
            Duplikat = Nothing
            tmpDoc = Nothing
            ' Objects follow the same positional pairing as subjects; they also carry a case and a
            ' preposition list.
            tmpDoc = GrammarDoc.GetElementsByTagName("Objekt")
            SentenceGrammar.countObject = tmpDoc.Count
            Nominativ = GrammarDoc.GetElementsByTagName("ObjNominativ")
            Type_ = GrammarDoc.GetElementsByTagName("ObjType")
            Kasus = GrammarDoc.GetElementsByTagName("ObjKasus")
            Genus = GrammarDoc.GetElementsByTagName("ObjGenus")
            Number = GrammarDoc.GetElementsByTagName("ObjNumerus")
            Artikel = GrammarDoc.GetElementsByTagName("ObjArtikel")
            Adjektiv = GrammarDoc.GetElementsByTagName("ObjAdjektiv")
            AdjType = GrammarDoc.GetElementsByTagName("ObjAdjType") ' optional
            AdjKomp = GrammarDoc.GetElementsByTagName("ObjAdjKomp") ' optional
            Adverb = GrammarDoc.GetElementsByTagName("ObjAdverb")
            AdvType = GrammarDoc.GetElementsByTagName("ObjAdvType") ' optional
            AdvKomp = GrammarDoc.GetElementsByTagName("ObjAdvKomp") ' optional
            ' Unlike the subject section, ObjPartizip has no optional marker, but every field tag
            ' here is read once per object in the same way.
            Partizip = GrammarDoc.GetElementsByTagName("ObjPartizip")
            ParTemp = GrammarDoc.GetElementsByTagName("ObjParTemp") ' optional
            ParMod = GrammarDoc.GetElementsByTagName("ObjParMod") ' optional
            ParGenV = GrammarDoc.GetElementsByTagName("ObjParGenV") ' optional
            ' Like the other lists, the preposition list must have at least countObject entries,
            ' or the loop throws.
            Praeposition = GrammarDoc.GetElementsByTagName("ObjPraeposition") ' optional
            Duplikat = GrammarDoc.GetElementsByTagName("ObjDuplikat")
            For i = 1 To SentenceGrammar.countObject
                SentenceGrammar._Object(i)._Nominativ = Nominativ.Item(i - 1).InnerText
                SentenceGrammar._Object(i)._Type = Type_.Item(i - 1).InnerText
                SentenceGrammar._Object(i)._Case = Kasus.Item(i - 1).InnerText
                SentenceGrammar._Object(i)._Genus = Genus.Item(i - 1).InnerText
                SentenceGrammar._Object(i)._Number = Number.Item(i - 1).InnerText
                SentenceGrammar._Object(i)._Article = Artikel.Item(i - 1).InnerText
                SentenceGrammar._Object(i)._Adjective = Adjektiv.Item(i - 1).InnerText
                SentenceGrammar._Object(i)._AdjType = AdjType.Item(i - 1).InnerText
                SentenceGrammar._Object(i)._AdjKomp = AdjKomp.Item(i - 1).InnerText
                SentenceGrammar._Object(i)._Adverb = Adverb.Item(i - 1).InnerText
                SentenceGrammar._Object(i)._AdvType = AdvType.Item(i - 1).InnerText
                SentenceGrammar._Object(i)._AdvKomp = AdvKomp.Item(i - 1).InnerText
                SentenceGrammar._Object(i)._Participe = Partizip.Item(i - 1).InnerText
                SentenceGrammar._Object(i)._ParTemp = ParTemp.Item(i - 1).InnerText
                SentenceGrammar._Object(i)._ParMod = ParMod.Item(i - 1).InnerText
                SentenceGrammar._Object(i)._ParGenV = ParGenV.Item(i - 1).InnerText
                SentenceGrammar._Object(i)._Preposition = Praeposition.Item(i - 1).InnerText
                SentenceGrammar._Object(i)._Duplicate = Duplikat.Item(i - 1).InnerText
            Next
            ' Read Preadikate
            Infinitiv = Nothing
            Person = Nothing
            Number = Nothing
            Tempus = Nothing
            Modus = Nothing
            GenusVerbi = Nothing
            SpezValenz = Nothing
            Adverb = Nothing
            AdvType = Nothing
            AdvKomp = Nothing
            Duplikat = Nothing
            tmpDoc = Nothing
            ' The predicate element is spelled "Preadikat", the same spelling the counting loop
            ' above matches.
            tmpDoc = GrammarDoc.GetElementsByTagName("Preadikat")
            SentenceGrammar.countPredicate = tmpDoc.Count
            Infinitiv = GrammarDoc.GetElementsByTagName("PreInfinitiv")
            Person = GrammarDoc.GetElementsByTagName("PrePerson")
            Number = GrammarDoc.GetElementsByTagName("PreNumerus")
            Tempus = GrammarDoc.GetElementsByTagName("PreTempus")
            Modus = GrammarDoc.GetElementsByTagName("PreModus")
            GenusVerbi = GrammarDoc.GetElementsByTagName("PreGenusVerbi")
            SpezValenz = GrammarDoc.GetElementsByTagName("PreSpezValenz")
            Adverb = GrammarDoc.GetElementsByTagName("PreAdverb")
            AdvType = GrammarDoc.GetElementsByTagName("PreAdvType") ' optional
            AdvKomp = GrammarDoc.GetElementsByTagName("PreAdvKomp") ' optional
            Duplikat = GrammarDoc.GetElementsByTagName("PreDuplikat")
            ' Fills predicate slots 1 to countPredicate from eleven positional field lists.
            For i = 1 To SentenceGrammar.countPredicate
                SentenceGrammar._Predicate(i)._Infinitiv = Infinitiv.Item(i - 1).InnerText
                SentenceGrammar._Predicate(i)._Person = Person.Item(i - 1).InnerText
                SentenceGrammar._Predicate(i)._Number = Number.Item(i - 1).InnerText
                SentenceGrammar._Predicate(i)._Tempus = Tempus.Item(i - 1).InnerText
                SentenceGrammar._Predicate(i)._Modus = Modus.Item(i - 1).InnerText
                SentenceGrammar._Predicate(i)._GenusVerbi = GenusVerbi.Item(i - 1).InnerText
                SentenceGrammar._Predicate(i)._SpezValenz = SpezValenz.Item(i - 1).InnerText
                SentenceGrammar._Predicate(i)._Adverb = Adverb.Item(i - 1).InnerText
                SentenceGrammar._Predicate(i)._AdvType = AdvType.Item(i - 1).InnerText
                SentenceGrammar._Predicate(i)._AdvKomp = AdvKomp.Item(i - 1).InnerText
                SentenceGrammar._Predicate(i)._Duplicate = Duplikat.Item(i - 1).InnerText
            Next
            ' Read Junctions
            Infinitiv = Nothing
            Person = Nothing
            Number = Nothing
            Tempus = Nothing
            Modus = Nothing
            GenusVerbi = Nothing
            SpezValenz = Nothing
            Adverb = Nothing
            AdvType = Nothing
            AdvKomp = Nothing
            Duplikat = Nothing
            tmpDoc = Nothing
            ' The clears above only drop old references, so this section depends on no earlier
            ' list.
            tmpDoc = GrammarDoc.GetElementsByTagName("Junktion")
            SentenceGrammar.countJunction = tmpDoc.Count
            ' Infinitiv and Person now hold the junction text and type lists, paired with Junktion
            ' elements by position.
            Infinitiv = GrammarDoc.GetElementsByTagName("JunText")
            Person = GrammarDoc.GetElementsByTagName("JunType")
            For i = 1 To SentenceGrammar.countJunction
                SentenceGrammar._Junction(i)._Text = Infinitiv.Item(i - 1).InnerText
                SentenceGrammar._Junction(i)._Type = Person.Item(i - 1).InnerText
            Next
            ' Read Particles
            Infinitiv = Nothing
            Person = Nothing
            Number = Nothing
            Tempus = Nothing
            Modus = Nothing
            GenusVerbi = Nothing
            SpezValenz = Nothing
            Adverb = Nothing
            AdvType = Nothing
            AdvKomp = Nothing
            Duplikat = Nothing
            tmpDoc = Nothing
            tmpDoc = GrammarDoc.GetElementsByTagName("Partikel")
            SentenceGrammar.countParticle = tmpDoc.Count
            ' Particle text and type are paired with Partikel elements by position, in the same
            ' way as junctions.
            Infinitiv = GrammarDoc.GetElementsByTagName("ParText")
            Person = GrammarDoc.GetElementsByTagName("ParType")
            For i = 1 To SentenceGrammar.countParticle
                SentenceGrammar._Particle(i)._Text = Infinitiv.Item(i - 1).InnerText
                SentenceGrammar._Particle(i)._Type = Person.Item(i - 1).InnerText
            Next
            ' Read Punction Mark
            Infinitiv = Nothing
            Person = Nothing
            Number = Nothing
            Tempus = Nothing
            Modus = Nothing
            GenusVerbi = Nothing
            SpezValenz = Nothing
            Adverb = Nothing
            AdvType = Nothing
            AdvKomp = Nothing
            Duplikat = Nothing
            tmpDoc = Nothing
            tmpDoc = GrammarDoc.GetElementsByTagName("Interpunktion")
            SentenceGrammar.countInterpunct = tmpDoc.Count
            ' Punctuation text and type are paired with Interpunktion elements by position.
            Infinitiv = GrammarDoc.GetElementsByTagName("IntText")
            Person = GrammarDoc.GetElementsByTagName("IntType")
            ' Fills slots 1 to countInterpunct; more elements than pubSizeInterpunct raises an
            ' exception, which is caught below.
            For i = 1 To SentenceGrammar.countInterpunct
                SentenceGrammar._Interpunct(i)._Text = Infinitiv.Item(i - 1).InnerText
                SentenceGrammar._Interpunct(i)._Type = Person.Item(i - 1).InnerText
            Next

            ' Release Objects
            Nominativ = Nothing
            Type_ = Nothing
            Kasus = Nothing
            Genus = Nothing
            Number = Nothing
            Artikel = Nothing
            Adjektiv = Nothing
            AdjType = Nothing
            AdjKomp = Nothing
            Adverb = Nothing
            AdvType = Nothing
            AdvKomp = Nothing
            Partizip = Nothing
            ParTemp = Nothing
            ParMod = Nothing
            ParGenV = Nothing
            Praeposition = Nothing
            Duplikat = Nothing
            tmpDoc = Nothing
            Infinitiv = Nothing
            Person = Nothing
            Number = Nothing
            Tempus = Nothing
            Modus = Nothing
            GenusVerbi = Nothing
            SpezValenz = Nothing
            Adverb = Nothing
            AdvType = Nothing
            AdvKomp = Nothing
            Duplikat = Nothing
            Type_ = Nothing
        Catch ex As Exception ' Error Reading Data of Grammar XML File
            ' Counts and any slots filled before the failure stay in the returned Grammar, so
            ' _Done = False is the only sign that the data is incomplete.
            SentenceGrammar._Done = False
            MsgBox("File " & xmlFile & " could not be read (Grammatic Elements: " & Err.Description & ")!", MsgBoxStyle.Critical, "Grammar Parser")
            Return SentenceGrammar
        End Try ' End Error Reading Data of Grammar XML File
        ' Reached only when every section has been read, with _Done still True from the load step.
        Return SentenceGrammar
    End Function ' End Read Grammar XML File ----------------------------------------------------------------------

    ''' <summary>
    ''' Appends co-occurrence words from the linking file to the vocabulary entries of eight word
    ''' classes. It returns False only when the file cannot be loaded.
    ''' </summary>
    Public Function readCoocLink(ByVal arg As Integer) As Boolean
        ' Read the Coocurrency Vocabulary
        Dim CoocDoc As New XmlDocument
        Dim i, n As Integer
        Dim r As Long
        Dim s As String
        Dim cocs As XmlNodeList
        ' With no resolver, Load does not fetch external DTDs or entities named in the linking
        ' file.
        CoocDoc.XmlResolver = Nothing
        Try
            ' The path comes from the shared pubVocaLinkingFile, not from the argument.
            CoocDoc.Load(pubVocaLinkingFile) ' Check Syntax and Load File
            _isVocDone = True
        Catch
            _isVocDone = False
            MsgBox("File " & pubVocaLinkingFile & " could not be read (" & Err.Description & ")", MsgBoxStyle.Critical, "Vocabulary Links")
            Return False
        End Try
        ' The loop is outside any Try, so a bad attribute, a non-numeric index or an index beyond
        ' a list's range raises an exception to the caller, with _isVocDone already set True.
        cocs = CoocDoc.GetElementsByTagName("Kookkurrenz")
        n = cocs.Count
        For i = 1 To n ' Read Coocurrency Relation Vocabulary
            ' Attributes are taken by position, the second as the word class and the third as the
            ' index, so attribute order in the file matters; an element with fewer attributes
            ' yields Nothing here and throws.
            s = cocs.Item(i - 1).Attributes(1).InnerText
            ' The attribute text is converted implicitly to Long, and text that is not numeric
            ' throws.
            r = cocs.Item(i - 1).Attributes(2).InnerText ' Attribute Coocurrency
            ' Word classes are matched exactly and case-sensitively; an element with any other
            ' class is skipped without notice.
            If s = "Pro" Then
                ' A negative index addresses entries after the basic block: r = size - r, so with
                ' a basic size of 100, r = -4 becomes 104.
                If r < 0 Then
                    r = pubSizeBasPronomen - r
                End If
                ' Each word is appended with a trailing semicolon; nothing clears the field first,
                ' so loading the same file twice lists every word twice.
                pubVocabularyPro(r)._CooPronomen = pubVocabularyPro(r)._CooPronomen & cocs.Item(i - 1).InnerText & ";"
            ElseIf s = "Nom" Then
                If r < 0 Then
                    r = pubSizeBasNomen - r
                End If
                pubVocabularyNom(r)._CooNomen = pubVocabularyNom(r)._CooNomen & cocs.Item(i - 1).InnerText & ";"
            ElseIf s = "Ver" Then
                If r < 0 Then
                    r = pubSizeBasVerb - r
                End If
                pubVocabularyVer(r)._CooVerb = pubVocabularyVer(r)._CooVerb & cocs.Item(i - 1).InnerText & ";"
            ElseIf s = "Adj" Then
                If r < 0 Then
                    r = pubSizeBasAdjective - r
                End If
                pubVocabularyAdj(r)._CooAdjective = pubVocabularyAdj(r)._CooAdjective & cocs.Item(i - 1).InnerText & ";"
            ElseIf s = "Adv" Then
                If r < 0 Then
                    r = pubSizeBasAdverb - r
                End If
                pubVocabularyAdv(r)._CooAdverb = pubVocabularyAdv(r)._CooAdverb & cocs.Item(i - 1).InnerText & ";"
            ElseIf s = "Pre" Then
                If r < 0 Then
                    r = pubSizeBasPreposition - r
                End If
                pubVocabularyPre(r)._CooPreposition = pubVocabularyPre(r)._CooPreposition & cocs.Item(i - 1).InnerText & ";"
            ElseIf s = "Par" Then
                If r < 0 Then
                    r = pubSizeBasParticle - r
                End If
                pubVocabularyPar(r)._CooParticle = pubVocabularyPar(r)._CooParticle & cocs.Item(i - 1).InnerText & ";"
            ElseIf s = "Jun" Then
                If r < 0 Then
                    r = pubSizeBasJunction - r
                End If
                pubVocabularyJun(r)._CooJunction = pubVocabularyJun(r)._CooJunction & cocs.Item(i - 1).InnerText & ";"
            End If
        Next i
        ' True means the file loaded, even if it held no Kookkurrenz elements.
        Return True
    End Function

    '================================================================================
    '*** INITIALIZATION
    '================================================================================

    Public Sub initVocabulary(ByVal arg As Integer)
        ' Initialize Global Vocabulary - arg = 0 Basic, 1 Extended Vocabulary
        Dim myPro As New clsVocabularyPro
        ' Each call creates one new default entry per word class and appends it, so the eleven
        ' lists grow by one entry each per call.
        Dim myNom As New clsVocabularyNom
        Dim myVer As New clsVocabularyVer
        Dim myAdv As New clsVocabularyAdv
        Dim myAdj As New clsVocabularyAdj
        Dim myPre As New clsVocabularyPre
        Dim myPar As New clsVocabularyPar
        Dim myJun As New clsVocabularyJun
        Dim myExp As New clsVocabularyExp
        Dim myCoo As New clsVocabularyCoo
        Dim myGrp As New clsVocabularyGrp
        ' Adding the same instances held in locals means nothing else keeps references to these
        ' entries.
        pubVocabularyPro.Add(myPro)
        pubVocabularyNom.Add(myNom)
        pubVocabularyVer.Add(myVer)
        pubVocabularyAdv.Add(myAdv)
        pubVocabularyAdj.Add(myAdj)
        pubVocabularyPre.Add(myPre)
        pubVocabularyPar.Add(myPar)
        pubVocabularyJun.Add(myJun)
        pubVocabularyExp.Add(myExp)
        pubVocabularyCoo.Add(myCoo)
        pubVocabularyGrp.Add(myGrp)
    End Sub

    Public Sub redimGrammar(ByVal arg As Integer)
        ' redimGrammar
        ReDim pubDataGrammar._Sentence(pubSizeSentence) ' Partial Sentence(s) -> Multisentence cumNumbers
        ReDim pubDataGrammar._Subject(pubSizeSubject) ' Subjects Elements
        ReDim pubDataGrammar._Predicate(pubSizePredicate) ' Predicate Elements
        ReDim pubDataGrammar._Object(pubSizeObject) ' Object Elements
        ReDim pubDataGrammar._Junction(pubSizeGJunction) ' Junctions 
        ReDim pubDataGrammar._Particle(pubSizeGParticle) ' Partricles 
        ReDim pubDataGrammar._Interpunct(pubSizeInterpunct) ' Punctuation Mark
    End Sub

    Public Sub initLanguages(ByVal arg As Integer)
        ' Reading primary and active languages
        pubLanguage(0) = "Esperanto"
        pubLanguage(1) = "Deutsch"
        pubLanguage(2) = "English"
        pubLanguage(3) = "Français"
        pubLanguage(4) = "Español"
        pubLanguage(5) = "Italiano"
        pubLanguage(6) = "Português"
        pubLanguage(7) = "Dansk"
        pubLanguage(8) = "Svenska"
        pubLanguage(9) = "Ελληνικά"
        pubLanguage(10) = "Русский"
        pubLanguage(11) = "Polski"
        pubLanguage(12) = "Hrvatski"
        pubLanguage(13) = "My Language"
    End Sub

    Public Sub initThemes(ByVal arg As Integer)
        ' Slot 0 holds the number of theme names that follow, which equals the highest index
        ' filled below.
        pubVocThemes(0) = 26
        pubVocThemes(1) = "Nations/Languages"
        pubVocThemes(2) = "Human Body/Senses"
        pubVocThemes(3) = "Health/Medicine"
        pubVocThemes(4) = "Psych./Brain/Behaviour"
        pubVocThemes(5) = "Food/Clothing"
        pubVocThemes(6) = "Home/Househould"
        pubVocThemes(7) = "Family/Private Life"
        pubVocThemes(8) = "Education/Training"
        pubVocThemes(9) = "Occupation/Tools"
        pubVocThemes(10) = "Leisure/Sports/Events"
        pubVocThemes(11) = "Travelling/Gastronomy"
        pubVocThemes(12) = "Traffic/Transportation"
        pubVocThemes(13) = "State/Law/Society"
        pubVocThemes(14) = "Economy/Financial World"
        pubVocThemes(15) = "Communication/Media"
        pubVocThemes(16) = "Art/Music/Literature"
        pubVocThemes(17) = "History/Religion/Phil."
        pubVocThemes(18) = "Earth/Nature/Biology"
        pubVocThemes(19) = "Nat. Sciences/Technique"
        pubVocThemes(20) = "Space/Time"
        pubVocThemes(21) = "Colors/Forms"
        pubVocThemes(22) = "Quantity/Numbers/Units"
        pubVocThemes(23) = "Properties/Modalities"
        pubVocThemes(24) = "Speech/Grammar"
        pubVocThemes(25) = "Functional Words"
        pubVocThemes(26) = "Expressions(Idioms)"
    End Sub

    Public Sub initExtNames(ByVal arg As Integer)
        ' Initialize Extended Vocabluary Languages
        pubVocExtNames(0) = 20
        pubVocExtNames(1) = "Astronomy"
        pubVocExtNames(2) = "Biology"
        pubVocExtNames(3) = "Chemestry"
        pubVocExtNames(4) = "Medicine"
        pubVocExtNames(5) = "Economy"
        pubVocExtNames(6) = "Geosciences"
        pubVocExtNames(7) = "History"
        pubVocExtNames(8) = "Informatics"
        pubVocExtNames(9) = "Jurisprudence"
        pubVocExtNames(10) = "Art/Culture"
        pubVocExtNames(11) = "Linguistics"
        pubVocExtNames(12) = "Mathematics"
        pubVocExtNames(13) = "Physics"
        pubVocExtNames(14) = "Religion"
        pubVocExtNames(15) = "Social Sciences"
        pubVocExtNames(16) = "Technology"
        pubVocExtNames(17) = "Music"
        pubVocExtNames(18) = "Philosophy"
        pubVocExtNames(19) = "Psychology"
        pubVocExtNames(20) = "Sports"

    End Sub

End Module
