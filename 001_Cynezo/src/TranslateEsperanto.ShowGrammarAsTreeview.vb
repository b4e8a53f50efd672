' Builds a grammar tree view of the parsed sentences in frmEsperanto.TreeViewGrammatik, with its
' labels in the language chosen by pubFromLanguage. showGrammarAsTreeview first fills the pubTerm*
' label tables, each holding one entry per language in slots 1 to 13. It then walks pubDataGrammar
' sentence by sentence. For each sentence it adds junction, particle, subject, predicate, object
' and interpunct nodes, in that order. Each sentence stores its parts in flat global arrays, and
' the function finds them through the sentence's count and cumulative offset fields. Node Tags
' carry the kind and the global array index, and node Names carry a running number across the
' whole tree, so other code can map a clicked node back to its data.
Partial Module TranslateEsperanto

    ''' <summary>
    ''' The par argument is not read anywhere in this body. The result is True on every path that
    ''' finishes. The label tables are rewritten on each call before any node is built, so they must
    ''' be filled before the first lookup by pubFromLanguage below.
    ''' </summary>
    Public Function showGrammarAsTreeview(ByVal par As Integer) As Boolean
        ' Every pubTerm* table is filled only in slots 1 to 13. Every lookup below indexes them
        ' with pubFromLanguage, so that value has to lie in 1..13 to pick one of these strings.
        pubTermSentence(1) = "Satz" : pubTermSentence(2) = "Sentence" : pubTermSentence(3) = "Phrase"
        pubTermSentence(4) = "Oracion" : pubTermSentence(5) = "Frase" : pubTermSentence(6) = "Frase"
        pubTermSentence(7) = "Sætning" : pubTermSentence(8) = "Sats" : pubTermSentence(9) = "Προταση"
        pubTermSentence(10) = "Предложение" : pubTermSentence(11) = "Zdanie" : pubTermSentence(12) = "Rečenica" : pubTermSentence(13) = "Sentence"

        pubTermJunction(1) = "Junktion" : pubTermJunction(2) = "Junction" : pubTermJunction(3) = "Jonction"
        pubTermJunction(4) = "Juncion" : pubTermJunction(5) = "Giunzione" : pubTermJunction(6) = "Junção"
        pubTermJunction(7) = "Junktion" : pubTermJunction(8) = "Junktion" : pubTermJunction(9) = "Συνδεσμος"
        ' Slots 2 and 13 hold the same text in this table and in the tables after it.
        pubTermJunction(10) = "Соиоз" : pubTermJunction(11) = "Spójnik" : pubTermJunction(12) = "Veznik" : pubTermJunction(13) = "Junction"

        pubTermParticle(1) = "Partikel" : pubTermParticle(2) = "Particle" : pubTermParticle(3) = "Particule"
        pubTermParticle(4) = "Particulo" : pubTermParticle(5) = "Particola" : pubTermParticle(6) = "Partícula"
        pubTermParticle(7) = "Småord" : pubTermParticle(8) = "Partikel" : pubTermParticle(9) = "Μοριο"
        pubTermParticle(10) = "Частица" : pubTermParticle(11) = "Particle" : pubTermParticle(12) = "Čestica" : pubTermParticle(13) = "Particle"

        pubTermSubject(1) = "Subjekt" : pubTermSubject(2) = "Subject" : pubTermSubject(3) = "Sujet"
        pubTermSubject(4) = "Sujeto" : pubTermSubject(5) = "Soggetto" : pubTermSubject(6) = "Sujeito"
        pubTermSubject(7) = "Subjekt" : pubTermSubject(8) = "Subjekt" : pubTermSubject(9) = "Υποκειμενο"
        pubTermSubject(10) = "Подлежащее" : pubTermSubject(11) = "Podmiot" : pubTermSubject(12) = "Podmet" : pubTermSubject(13) = "Subject"

        pubTermPredicate(1) = "Prädikat" : pubTermPredicate(2) = "Predicate" : pubTermPredicate(3) = "Verbe"
        pubTermPredicate(4) = "Predicado" : pubTermPredicate(5) = "Predicato" : pubTermPredicate(6) = "Predicado"
        pubTermPredicate(7) = "Prædikat" : pubTermPredicate(8) = "Predikat" : pubTermPredicate(9) = "Predicate"
        pubTermPredicate(10) = "Сказуемое" : pubTermPredicate(11) = "Orzeczenie" : pubTermPredicate(12) = "Prirok" : pubTermPredicate(13) = "Predicate"

        pubTermObject(1) = "Objekt" : pubTermObject(2) = "Object" : pubTermObject(3) = "Complement"
        pubTermObject(4) = "Objeto" : pubTermObject(5) = "Oggetto" : pubTermObject(6) = "Objeto"
        pubTermObject(7) = "Objekt" : pubTermObject(8) = "Objekt" : pubTermObject(9) = "Αντικειμενο"
        pubTermObject(10) = "Дополнение" : pubTermObject(11) = "Dopełnienie" : pubTermObject(12) = "Predmet" : pubTermObject(13) = "Object"

        pubTermInterpunction(1) = "Interpunktion" : pubTermInterpunction(2) = "Interpunction" : pubTermInterpunction(3) = "Ponctuation"
        pubTermInterpunction(4) = "Interpuncion" : pubTermInterpunction(5) = "Interpunzione" : pubTermInterpunction(6) = "Signal de Pontuação"
        pubTermInterpunction(7) = "Handler Maerker" : pubTermInterpunction(8) = "Interpunktion" : pubTermInterpunction(9) = "Σημειο Στιξης"
        pubTermInterpunction(10) = "Знак Препинания" : pubTermInterpunction(11) = "Interpunkcja" : pubTermInterpunction(12) = "Interpunkcija" : pubTermInterpunction(13) = "Interpunction"

        pubTermQualities(1) = "Eigenschaften" : pubTermQualities(2) = "Qualities" : pubTermQualities(3) = "Qualites"
        pubTermQualities(4) = "Propiedads" : pubTermQualities(5) = "Qualite" : pubTermQualities(6) = "Qualidades"
        pubTermQualities(7) = "Egenskaber" : pubTermQualities(8) = "Egenskaper" : pubTermQualities(9) = "Ιδιοτητες"
        pubTermQualities(10) = "Качества" : pubTermQualities(11) = "Wartość" : pubTermQualities(12) = "Osobine" : pubTermQualities(13) = "Qualities"

        pubTermType(1) = "Typ" : pubTermType(2) = "Type" : pubTermType(3) = "Type"
        pubTermType(4) = "Tipo" : pubTermType(5) = "Tipo" : pubTermType(6) = "Tipo"
        pubTermType(7) = "Type" : pubTermType(8) = "Typ" : pubTermType(9) = "Τυπος"
        pubTermType(10) = "Тип" : pubTermType(11) = "Typ" : pubTermType(12) = "Tip" : pubTermType(13) = "Type"

        pubTermGender(1) = "Genus" : pubTermGender(2) = "Gender" : pubTermGender(3) = "Sexe"
        pubTermGender(4) = "Sexo" : pubTermGender(5) = "Genere" : pubTermGender(6) = "Género"
        pubTermGender(7) = "Fælleskøn" : pubTermGender(8) = "Genus" : pubTermGender(9) = "Γενος"
        pubTermGender(10) = "Род" : pubTermGender(11) = "Rodzaj" : pubTermGender(12) = "Rod" : pubTermGender(13) = "Gender"

        pubTermNumber(1) = "Numerus" : pubTermNumber(2) = "Number" : pubTermNumber(3) = "Nombre"
        pubTermNumber(4) = "Numero" : pubTermNumber(5) = "Numero" : pubTermNumber(6) = "Numerus"
        pubTermNumber(7) = "Antal" : pubTermNumber(8) = "Antal" : pubTermNumber(9) = "Αριθμος"
        pubTermNumber(10) = "Число" : pubTermNumber(11) = "Liczba" : pubTermNumber(12) = "Broj" : pubTermNumber(13) = "Number"

        pubTermCase(1) = "Kasus" : pubTermCase(2) = "Case" : pubTermCase(3) = "Cas"
        pubTermCase(4) = "Caso" : pubTermCase(5) = "Caso" : pubTermCase(6) = "Caso"
        pubTermCase(7) = "Ejefald" : pubTermCase(8) = "Kasus" : pubTermCase(9) = "Πτωση"
        pubTermCase(10) = "Падеж" : pubTermCase(11) = "Przypadek" : pubTermCase(12) = "Padež" : pubTermCase(13) = "Case"

        pubTermArticle(1) = "Artikel" : pubTermArticle(2) = "Article" : pubTermArticle(3) = "Article"
        pubTermArticle(4) = "Articulo" : pubTermArticle(5) = "Articolo" : pubTermArticle(6) = "Artigo"
        pubTermArticle(7) = "Artikel" : pubTermArticle(8) = "Artikel" : pubTermArticle(9) = "Αρθρο"
        pubTermArticle(10) = "Артикль" : pubTermArticle(11) = "Rodzajnik" : pubTermArticle(12) = "Član" : pubTermArticle(13) = "Article"

        pubTermPreposition(1) = "Präposition" : pubTermPreposition(2) = "Preposition" : pubTermPreposition(3) = "Preposition"
        pubTermPreposition(4) = "Preposicion" : pubTermPreposition(5) = "Preposizione" : pubTermPreposition(6) = "Preposiçion"
        pubTermPreposition(7) = "Præposition" : pubTermPreposition(8) = "Preposition" : pubTermPreposition(9) = "Προθεση"
        pubTermPreposition(10) = "Предлог" : pubTermPreposition(11) = "Przyimek" : pubTermPreposition(12) = "Prijedlog" : pubTermPreposition(13) = "Preposition"

        ' The Duplicate, or Double, label is reused for the _Duplicate field of subjects,
        ' predicates and objects alike.
        pubTermDouble(1) = "Duplikat" : pubTermDouble(2) = "Double" : pubTermDouble(3) = "Double"
        pubTermDouble(4) = "Duplicado" : pubTermDouble(5) = "Duplicato" : pubTermDouble(6) = "Duplicado"
        pubTermDouble(7) = "Dobbelt" : pubTermDouble(8) = "Dublikat" : pubTermDouble(9) = "Διπλος"
        pubTermDouble(10) = "Дубликат" : pubTermDouble(11) = "Odpis" : pubTermDouble(12) = "Duplikat" : pubTermDouble(13) = "Double"

        pubTermAdjective(1) = "Adjektiv" : pubTermAdjective(2) = "Adjective" : pubTermAdjective(3) = "Adjectif"
        pubTermAdjective(4) = "Adjetivo" : pubTermAdjective(5) = "Aggettivo" : pubTermAdjective(6) = "Adjectivo"
        pubTermAdjective(7) = "Adjektiv" : pubTermAdjective(8) = "Adjektiv" : pubTermAdjective(9) = "Επιθετο"
        pubTermAdjective(10) = "Прилагательное" : pubTermAdjective(11) = "Przymiotnik" : pubTermAdjective(12) = "Pridjev" : pubTermAdjective(13) = "Adjective"

        pubTermAdverb(1) = "Adverb" : pubTermAdverb(2) = "Adverb" : pubTermAdverb(3) = "Adverbe"
        pubTermAdverb(4) = "Adverbio" : pubTermAdverb(5) = "Avverbio" : pubTermAdverb(6) = "Advérbio"
        pubTermAdverb(7) = "Adverbium" : pubTermAdverb(8) = "Adverb" : pubTermAdverb(9) = "Επιρρημα"
        pubTermAdverb(10) = "Наречие" : pubTermAdverb(11) = "Przysłówek" : pubTermAdverb(12) = "Prilog" : pubTermAdverb(13) = "Adverb"

        pubTermComparison(1) = "Komparation" : pubTermComparison(2) = "Comparison" : pubTermComparison(3) = "Degres"
        pubTermComparison(4) = "Comparacion" : pubTermComparison(5) = "Comparativo" : pubTermComparison(6) = "Comparação"
        pubTermComparison(7) = "Komparation" : pubTermComparison(8) = "Komparera" : pubTermComparison(9) = "Σχηματισμος των Παραθετικων"
        pubTermComparison(10) = "Образование" : pubTermComparison(11) = "Stopniowanie" : pubTermComparison(12) = "Stupnjevanje" : pubTermComparison(13) = "Comparison"

        pubTermParticipe(1) = "Partizip" : pubTermParticipe(2) = "Participe" : pubTermParticipe(3) = "Participe"
        pubTermParticipe(4) = "Participe" : pubTermParticipe(5) = "Participio" : pubTermParticipe(6) = "Particípio"
        pubTermParticipe(7) = "Participle" : pubTermParticipe(8) = "Particip" : pubTermParticipe(9) = "Μετοχη"
        pubTermParticipe(10) = "Причастие" : pubTermParticipe(11) = "Imiesłów" : pubTermParticipe(12) = "Particip" : pubTermParticipe(13) = "Participe"

        pubTermPerson(1) = "Person" : pubTermPerson(2) = "Person" : pubTermPerson(3) = "Personne"
        pubTermPerson(4) = "Persona" : pubTermPerson(5) = "Persona" : pubTermPerson(6) = "Pessoa"
        pubTermPerson(7) = "Person" : pubTermPerson(8) = "Person" : pubTermPerson(9) = "Προσωπο"
        pubTermPerson(10) = "Персона" : pubTermPerson(11) = "Osoba" : pubTermPerson(12) = "Lice" : pubTermPerson(13) = "Person"

        pubTermTime(1) = "Tempus" : pubTermTime(2) = "Time" : pubTermTime(3) = "Temps"
        pubTermTime(4) = "Tiempo" : pubTermTime(5) = "Time" : pubTermTime(6) = "Tempo"
        pubTermTime(7) = "Tid" : pubTermTime(8) = "Tid" : pubTermTime(9) = "Χρονος"
        pubTermTime(10) = "Время" : pubTermTime(11) = "Czas" : pubTermTime(12) = "Vrijeme" : pubTermTime(13) = "Time"

        pubTermMode(1) = "Modus" : pubTermMode(2) = "Mode" : pubTermMode(3) = "Mode"
        pubTermMode(4) = "Modo" : pubTermMode(5) = "Modo" : pubTermMode(6) = "Modo"
        pubTermMode(7) = "Mode" : pubTermMode(8) = "Modus" : pubTermMode(9) = "Εγκλιση"
        pubTermMode(10) = "Наклонение" : pubTermMode(11) = "Modus" : pubTermMode(12) = "Modus" : pubTermMode(13) = "Mode"

        ' Most slots here repeat the same term, and only a few languages get their own wording.
        pubTermGenusVerbi(1) = "Genus Verbi" : pubTermGenusVerbi(2) = "Genus Verbi" : pubTermGenusVerbi(3) = "Genus Verbi"
        pubTermGenusVerbi(4) = "Genus Verbi" : pubTermGenusVerbi(5) = "Genus Verbi" : pubTermGenusVerbi(6) = "Genus Verbi"
        pubTermGenusVerbi(7) = "Genus Verbi" : pubTermGenusVerbi(8) = "Genus Verbi" : pubTermGenusVerbi(9) = "Γενος"
        pubTermGenusVerbi(10) = "Залог" : pubTermGenusVerbi(11) = "Strona" : pubTermGenusVerbi(12) = "Genus Verbi" : pubTermGenusVerbi(13) = "Genus Verbi"

        ' Apart from slot 1, every slot of this table holds the same abbreviated text.
        pubTermSpecValence(1) = "Spez. Valenz" : pubTermSpecValence(2) = "Spec. Valence" : pubTermSpecValence(3) = "Spec. Valence"
        pubTermSpecValence(4) = "Spec. Valence" : pubTermSpecValence(5) = "Spec. Valence" : pubTermSpecValence(6) = "Spec. Valence"
        pubTermSpecValence(7) = "Spec. Valence" : pubTermSpecValence(8) = "Spec. Valence" : pubTermSpecValence(9) = "Spec. Valence"
        pubTermSpecValence(10) = "Spec. Valence" : pubTermSpecValence(11) = "Spec. Valence" : pubTermSpecValence(12) = "Spec. Valence" : pubTermSpecValence(13) = "Spec. Valence"

        ' In Visual Basic .NET all three of these names are declared As Integer. The counter i
        ' walks sentences, k counts a part within the current sentence, and j is that part's
        ' global index in the flat arrays.
        Dim i, j, k As Integer
        ' Running counter that is never reset between sentences, so each top-level part node gets
        ' a distinct Name across the whole tree.
        Dim intcount As Integer = 0
        Dim s1 As String

        ' When countSentence is 0 the loop body never runs, no nodes are added, and the function
        ' still returns True.
        For i = 1 To pubDataGrammar.countSentence
            ' The sentence number is appended without a separator. For example, sentence 3 with
            ' pubFromLanguage = 2 gets the label "Sentence3".
            sentenceNode(i) = frmEsperanto.TreeViewGrammatik.Nodes.Add(pubTermSentence(pubFromLanguage) & i.ToString)
            ' Format with "00" pads to at least two digits, so sentence 3 gives "sentence03" and
            ' sentence 12 gives "sentence12". Sentence 100 would give "sentence100", because the
            ' format pads but never truncates.
            sentenceNode(i).Tag = "sentence" & Format(i, "00")

            ' A sentence with _numJunctions = 0 simply gets no junction nodes. The same holds for
            ' every part loop below.
            For k = 1 To pubDataGrammar._Sentence(i)._numJunctions
                ' _cumNumJunctions is taken as the number of junctions stored before this
                ' sentence. If sentence 2 has _cumNumJunctions = 3 and _numJunctions = 2, then j
                ' runs over 4 and 5 of _Junction.
                j = k + pubDataGrammar._Sentence(i)._cumNumJunctions
                s1 = pubDataGrammar._Junction(j)._Text
                intcount += 1
                ' gJunctionNode is indexed by the per-sentence position k. Each sentence therefore
                ' overwrites the slots of the one before, and after the loop they refer to the
                ' nodes of the last sentence that had junctions.
                gJunctionNode(k) = sentenceNode(i).Nodes.Add(pubTermJunction(pubFromLanguage) & ": " & s1)
                ' The Tag uses the global index j, not k, so it points straight at the matching
                ' _Junction entry. For example, j = 4 gives "junction04".
                gJunctionNode(k).Tag = "junction" & Format(j, "00")
                ' Names number all top-level part nodes in the order they are added. If sentence 1
                ' has two junctions and one particle, those get "1", "2" and "3", and the first
                ' part of sentence 2 continues with "4". Sentence nodes and subnodes are not
                ' counted.
                gJunctionNode(k).Name = intcount.ToString
            Next

            For k = 1 To pubDataGrammar._Sentence(i)._numParticles
                ' Particles follow the same offset scheme as junctions, with their own
                ' _cumNumParticles base into _Particle.
                j = k + pubDataGrammar._Sentence(i)._cumNumParticles
                s1 = pubDataGrammar._Particle(j)._Text
                intcount += 1
                gParticleNode(k) = sentenceNode(i).Nodes.Add(pubTermParticle(pubFromLanguage) & ": " & s1)
                gParticleNode(k).Tag = "particle" & Format(j, "00")
                gParticleNode(k).Name = intcount.ToString
            Next

            For k = 1 To pubDataGrammar._Sentence(i)._numSubjects
                ' The subject's global slot j also indexes the first dimension of sComponentNode.
                ' Unlike subjectNode, these component references therefore stay distinct across
                ' sentences.
                j = k + pubDataGrammar._Sentence(i)._cumNumSubjects
                s1 = pubDataGrammar._Subject(j)._Nominativ
                intcount += 1
                ' The visible label numbers the subject by its position k within the sentence,
                ' while the Tag below uses the global j. For example, the first subject of a
                ' sentence whose offset is 4 shows "…1: …" but has the tag "subject05".
                subjectNode(k) = sentenceNode(i).Nodes.Add(pubTermSubject(pubFromLanguage) & k.ToString & ": " & s1)
                subjectNode(k).Tag = "subject" & Format(j, "00")
                subjectNode(k).Name = intcount.ToString
                subjectNode(k).ForeColor = Color.DarkRed
                '1 Qualities subnode
                '------------------------------------------------------------------
                sComponentNode(j, 1) = subjectNode(k).Nodes.Add(pubTermQualities(pubFromLanguage))
                ' Slot 1 of sComponentNode is the qualities group. Its Tag reuses the subject's
                ' global index, so it can be paired with the "subject" tag of its parent.
                sComponentNode(j, 1).Tag = "subjProperties" & Format(j, "00")
                sComponentNode(j, 1).ForeColor = Color.DarkGoldenrod
                ' Each field value is appended after ": " as it stands. An empty field leaves the
                ' label ending in ": ".
                sComponentNode(j, 1).Nodes.Add(pubTermType(pubFromLanguage) & ": " & pubDataGrammar._Subject(j)._Type)
                sComponentNode(j, 1).Nodes.Add(pubTermGender(pubFromLanguage) & ": " & pubDataGrammar._Subject(j)._Genus)
                sComponentNode(j, 1).Nodes.Add(pubTermNumber(pubFromLanguage) & ": " & pubDataGrammar._Subject(j)._Number)
                sComponentNode(j, 1).Nodes.Add(pubTermArticle(pubFromLanguage) & ": " & pubDataGrammar._Subject(j)._Article)
                ' Only the qualities group and the component nodes in slots 2 to 4 receive Tags.
                ' These leaf nodes get neither a Tag nor a Name.
                sComponentNode(j, 1).Nodes.Add(pubTermDouble(pubFromLanguage) & ": " & pubDataGrammar._Subject(j)._Duplicate)
                '2 Adjective subnode
                '------------------------------------------------------------------
                s1 = pubDataGrammar._Subject(j)._Adjective
                ' The adjective node is added for every subject, whether or not _Adjective holds
                ' text. Slot 2 of sComponentNode always refers to it.
                sComponentNode(j, 2) = subjectNode(k).Nodes.Add(pubTermAdjective(pubFromLanguage) & k.ToString & ": " & s1)
                sComponentNode(j, 2).Tag = "subjAdjective" & Format(j, "00")
                sComponentNode(j, 2).Nodes.Add(pubTermType(pubFromLanguage) & ": " & pubDataGrammar._Subject(j)._AdjType)
                sComponentNode(j, 2).Nodes.Add(pubTermComparison(pubFromLanguage) & ": " & pubDataGrammar._Subject(j)._AdjKomp)
                '3 Adverb subnode
                '------------------------------------------------------------------
                s1 = pubDataGrammar._Subject(j)._Adverb
                ' Slot 3 is the adverb node, again added unconditionally, with its type and
                ' comparison values as children.
                sComponentNode(j, 3) = subjectNode(k).Nodes.Add(pubTermAdverb(pubFromLanguage) & k.ToString & ": " & s1)
                sComponentNode(j, 3).Tag = "subjAdverb" & Format(j, "00")
                sComponentNode(j, 3).Nodes.Add(pubTermType(pubFromLanguage) & ": " & pubDataGrammar._Subject(j)._AdvType)
                sComponentNode(j, 3).Nodes.Add(pubTermComparison(pubFromLanguage) & ": " & pubDataGrammar._Subject(j)._AdvKomp)
                '4 Participe subnode
                '------------------------------------------------------------------
                s1 = pubDataGrammar._Subject(j)._Participe
                ' Slot 4 is the participle node, with time, mode and voice fields as children.
                ' Subjects use all four sComponentNode slots.
                sComponentNode(j, 4) = subjectNode(k).Nodes.Add(pubTermParticipe(pubFromLanguage) & k.ToString & ": " & s1)
                sComponentNode(j, 4).Tag = "subjParticipe" & Format(j, "00")
                sComponentNode(j, 4).Nodes.Add(pubTermTime(pubFromLanguage) & ": " & pubDataGrammar._Subject(j)._ParTemp)
                sComponentNode(j, 4).Nodes.Add(pubTermMode(pubFromLanguage) & ": " & pubDataGrammar._Subject(j)._ParMod)
                sComponentNode(j, 4).Nodes.Add(pubTermGenusVerbi(pubFromLanguage) & ": " & pubDataGrammar._Subject(j)._ParGenV)
            Next

            For k = 1 To pubDataGrammar._Sentence(i)._numPredicates
                ' Predicates are located in _Predicate through _cumNumPredicates, exactly like the
                ' other parts. Their label shows _Infinitiv rather than a nominative form.
                j = k + pubDataGrammar._Sentence(i)._cumNumPredicates
                s1 = pubDataGrammar._Predicate(j)._Infinitiv
                intcount += 1
                predicateNode(k) = sentenceNode(i).Nodes.Add(pubTermPredicate(pubFromLanguage) & k.ToString & ": " & s1)
                predicateNode(k).Tag = "predicate" & Format(j, "00")
                predicateNode(k).Name = intcount.ToString
                ' Dark green marks predicates, while subjects are dark red and objects dark blue.
                ' All three qualities groups share dark goldenrod.
                predicateNode(k).ForeColor = Color.DarkGreen
                '1 Qualities subnode
                '------------------------------------------------------------------
                pComponentNode(j, 1) = predicateNode(k).Nodes.Add(pubTermQualities(pubFromLanguage))
                ' Predicates use only slots 1 and 2 of pComponentNode: qualities, then adverb.
                ' They have no adjective or participle nodes.
                pComponentNode(j, 1).Tag = "predProperties" & Format(j, "00")
                pComponentNode(j, 1).ForeColor = Color.DarkGoldenrod
                pComponentNode(j, 1).Nodes.Add(pubTermPerson(pubFromLanguage) & ": " & pubDataGrammar._Predicate(j)._Person)
                pComponentNode(j, 1).Nodes.Add(pubTermNumber(pubFromLanguage) & ": " & pubDataGrammar._Predicate(j)._Number)
                pComponentNode(j, 1).Nodes.Add(pubTermTime(pubFromLanguage) & ": " & pubDataGrammar._Predicate(j)._Tempus)
                pComponentNode(j, 1).Nodes.Add(pubTermMode(pubFromLanguage) & ": " & pubDataGrammar._Predicate(j)._Modus)
                pComponentNode(j, 1).Nodes.Add(pubTermGenusVerbi(pubFromLanguage) & ": " & pubDataGrammar._Predicate(j)._GenusVerbi)
                ' The valence field appears only in the predicate qualities group, labelled from
                ' pubTermSpecValence.
                pComponentNode(j, 1).Nodes.Add(pubTermSpecValence(pubFromLanguage) & ": " & pubDataGrammar._Predicate(j)._SpezValenz)
                pComponentNode(j, 1).Nodes.Add(pubTermDouble(pubFromLanguage) & ": " & pubDataGrammar._Predicate(j)._Duplicate)
                '2 Adverb subnode
                '------------------------------------------------------------------
                s1 = pubDataGrammar._Predicate(j)._Adverb
                ' The predicate adverb sits in slot 2, while for subjects and objects the adverb
                ' sits in slot 3. Code that reads these arrays must use the slot that matches the
                ' kind of part.
                pComponentNode(j, 2) = predicateNode(k).Nodes.Add(pubTermAdverb(pubFromLanguage) & k.ToString & ": " & s1)
                pComponentNode(j, 2).Tag = "predAdverb" & Format(j, "00")
                pComponentNode(j, 2).Nodes.Add(pubTermType(pubFromLanguage) & ": " & pubDataGrammar._Predicate(j)._AdvType)
                pComponentNode(j, 2).Nodes.Add(pubTermComparison(pubFromLanguage) & ": " & pubDataGrammar._Predicate(j)._AdvKomp)
            Next

            For k = 1 To pubDataGrammar._Sentence(i)._numObjects
                ' Objects are located in _Object through _cumNumObjects, and their label shows
                ' _Nominativ like subjects.
                j = k + pubDataGrammar._Sentence(i)._cumNumObjects
                s1 = pubDataGrammar._Object(j)._Nominativ
                intcount += 1
                objectNode(k) = sentenceNode(i).Nodes.Add(pubTermObject(pubFromLanguage) & k.ToString & ": " & s1)
                objectNode(k).Tag = "object" & Format(j, "00")
                objectNode(k).Name = intcount.ToString
                objectNode(k).ForeColor = Color.DarkBlue
                '1 Qualities subnode
                '------------------------------------------------------------------
                oComponentNode(j, 1) = objectNode(k).Nodes.Add(pubTermQualities(pubFromLanguage))
                oComponentNode(j, 1).Tag = "objProperties" & Format(j, "00")
                oComponentNode(j, 1).ForeColor = Color.DarkGoldenrod
                oComponentNode(j, 1).Nodes.Add(pubTermType(pubFromLanguage) & ": " & pubDataGrammar._Object(j)._Type)
                ' Object qualities carry the same fields as subject qualities, plus _Case and
                ' _Preposition. The child order is type, case, gender, number, article,
                ' preposition and duplicate.
                oComponentNode(j, 1).Nodes.Add(pubTermCase(pubFromLanguage) & ": " & pubDataGrammar._Object(j)._Case)
                oComponentNode(j, 1).Nodes.Add(pubTermGender(pubFromLanguage) & ": " & pubDataGrammar._Object(j)._Genus)
                oComponentNode(j, 1).Nodes.Add(pubTermNumber(pubFromLanguage) & ": " & pubDataGrammar._Object(j)._Number)
                oComponentNode(j, 1).Nodes.Add(pubTermArticle(pubFromLanguage) & ": " & pubDataGrammar._Object(j)._Article)
                oComponentNode(j, 1).Nodes.Add(pubTermPreposition(pubFromLanguage) & ": " & pubDataGrammar._Object(j)._Preposition)
                oComponentNode(j, 1).Nodes.Add(pubTermDouble(pubFromLanguage) & ": " & pubDataGrammar._Object(j)._Duplicate)
                '2 Adjective subnode
                '------------------------------------------------------------------
                s1 = pubDataGrammar._Object(j)._Adjective
                ' oComponentNode mirrors sComponentNode, with slot 2 for the adjective, slot 3 for
                ' the adverb and slot 4 for the participle. It is indexed by the object's global
                ' j.
                oComponentNode(j, 2) = objectNode(k).Nodes.Add(pubTermAdjective(pubFromLanguage) & k.ToString & ": " & s1)
                oComponentNode(j, 2).Tag = "objAdjective" & Format(j, "00")
                oComponentNode(j, 2).Nodes.Add(pubTermType(pubFromLanguage) & ": " & pubDataGrammar._Object(j)._AdjType)
                oComponentNode(j, 2).Nodes.Add(pubTermComparison(pubFromLanguage) & ": " & pubDataGrammar._Object(j)._AdjKomp)
                '3 Adverb subnode
                '------------------------------------------------------------------
                s1 = pubDataGrammar._Object(j)._Adverb
                oComponentNode(j, 3) = objectNode(k).Nodes.Add(pubTermAdverb(pubFromLanguage) & k.ToString & ": " & s1)
                oComponentNode(j, 3).Tag = "objAdverb" & Format(j, "00")
                oComponentNode(j, 3).Nodes.Add(pubTermType(pubFromLanguage) & ": " & pubDataGrammar._Object(j)._AdvType)
                oComponentNode(j, 3).Nodes.Add(pubTermComparison(pubFromLanguage) & ": " & pubDataGrammar._Object(j)._AdvKomp)
                '4 Participe subnode
                '------------------------------------------------------------------
                s1 = pubDataGrammar._Object(j)._Participe
                oComponentNode(j, 4) = objectNode(k).Nodes.Add(pubTermParticipe(pubFromLanguage) & k.ToString & ": " & s1)
                oComponentNode(j, 4).Tag = "objParticipe" & Format(j, "00")
                oComponentNode(j, 4).Nodes.Add(pubTermTime(pubFromLanguage) & ": " & pubDataGrammar._Object(j)._ParTemp)
                oComponentNode(j, 4).Nodes.Add(pubTermMode(pubFromLanguage) & ": " & pubDataGrammar._Object(j)._ParMod)
                oComponentNode(j, 4).Nodes.Add(pubTermGenusVerbi(pubFromLanguage) & ": " & pubDataGrammar._Object(j)._ParGenV)
            Next

            ' Interpuncts come last under each sentence. They are located in _Interpunct through
            ' _cumNumInterpuncts and carry only their text, with no subnodes.
            For k = 1 To pubDataGrammar._Sentence(i)._numInterpuncts
                j = k + pubDataGrammar._Sentence(i)._cumNumInterpuncts
                s1 = pubDataGrammar._Interpunct(j)._Text
                intcount += 1
                ' The interpunct label has no position number, unlike subjects, predicates and
                ' objects.
                interpunctNode(k) = sentenceNode(i).Nodes.Add(pubTermInterpunction(pubFromLanguage) & ": " & s1)
                interpunctNode(k).Tag = "interpunct" & Format(j, "00")
                ' This is the final increment for the sentence, so the next sentence's first part
                ' continues the Name sequence from here.
                interpunctNode(k).Name = intcount.ToString
            Next

            ' Only the sentence node is opened, so its part nodes are visible while their
            ' qualities and component subnodes stay collapsed.
            sentenceNode(i).Expand()
        Next i
        ' True is returned whatever data was shown, including when no sentence exists.
        Return True
    End Function
End Module
