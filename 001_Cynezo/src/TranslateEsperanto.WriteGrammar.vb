' Exports the grammar analysis held in pubDataGrammar to an XML file for inspection. The file
' holds the original text, then one Sentence element per sentence, listing its junctions,
' particles, subjects, predicates, objects and punctuation in that fixed order. Each category of
' every sentence is stored in one shared array for the whole text. Each sentence keeps a count and
' a cumulative offset per category, and its k-th item is found at index k plus that offset.
' pubDataGrammar must already be filled before writeGrammar runs, since the method only reads it.
Partial Module TranslateEsperanto
#Region "Get Txt from Grammar"
    ''' <summary>
    ''' Writes the whole export in one pass with the classic VB file-number API. It returns True
    ''' once the closing root tag is written and the file is closed. If FileOpen or PrintLine fails,
    ''' the runtime raises an exception and no value is returned.
    ''' </summary>
    Public Function writeGrammar(ByVal xmlFile As String) As Boolean
        ''Create XML-File Just for Information
        Dim iFile As Integer = FreeFile()
        ' OpenMode.Output creates the file or empties an existing one, so each export replaces the
        ' last one instead of appending to it.
        FileOpen(iFile, xmlFile, OpenMode.Output)

        ' The XML declaration must be the very first line of the file, so it is printed before any
        ' other text.
        PrintLine(iFile, "<?xml version='1.0'?>")
        PrintLine(iFile, "<!--Esperanto: Grammatik-->")
        PrintLine(iFile, "<!--Esperanto: export-->")
        ' The root element is opened here and must stay open until every sentence is written; it
        ' is closed after the sentence loop.
        PrintLine(iFile, "<Esperanto xmlns:esp='http://www.esperanto.de'>")
        ' SecurityElement.Escape turns &, <, >, quotes and apostrophes into entities, so special
        ' characters in the original text cannot end the Original element early.
        PrintLine(iFile, vbTab & "<Original>" & System.Security.SecurityElement.Escape(pubDataGrammar._Original) & "</Original>")

        ' If countSentence is 0, the loop body never runs and the file holds only the header,
        ' Original and the closing root tag.
        For iSent As Integer = 1 To pubDataGrammar.countSentence
            ' The No attribute is the sentence's position counted from 1, the same value used to
            ' index _Sentence.
            PrintLine(iFile, vbTab & "<Sentence No='" & iSent.ToString & "'>")

            For i As Integer = 1 To pubDataGrammar._Sentence(iSent)._numJunctions
                ' iNumber maps the local position to the shared array. For example, if sentence 1
                ' has 2 junctions and sentence 2 has 3 with _cumNumJunctions = 2, sentence 2
                ' writes _Junction(3), (4) and (5). Its No attributes still run 1 to 3.
                Dim iNumber As Integer = i + pubDataGrammar._Sentence(iSent)._cumNumJunctions
                PrintLine(iFile, vbTab & vbTab & "<Junktion No='" & i.ToString & "'>")
                PrintLine(iFile, vbTab & vbTab & vbTab & "<JunText>" & pubDataGrammar._Junction(iNumber)._Text & "</JunText>")
                PrintLine(iFile, vbTab & vbTab & vbTab & "<JunType>" & pubDataGrammar._Junction(iNumber)._Type & "</JunType>")
                PrintLine(iFile, vbTab & vbTab & "</Junktion>")
            Next

            ' Particles use the same count-plus-offset scheme. A count of 0 skips the loop, so
            ' that sentence gets no Partikel elements.
            For i As Integer = 1 To pubDataGrammar._Sentence(iSent)._numParticles
                Dim iNumber As Integer = i + pubDataGrammar._Sentence(iSent)._cumNumParticles
                PrintLine(iFile, vbTab & vbTab & "<Partikel No='" & i.ToString & "'>")
                PrintLine(iFile, vbTab & vbTab & vbTab & "<ParText>" & pubDataGrammar._Particle(iNumber)._Text & "</ParText>")
                PrintLine(iFile, vbTab & vbTab & vbTab & "<ParType>" & pubDataGrammar._Particle(iNumber)._Type & "</ParType>")
                PrintLine(iFile, vbTab & vbTab & "</Partikel>")
            Next

            ''Write Subjects (for 0)
            For i As Integer = 1 To pubDataGrammar._Sentence(iSent)._numSubjects
                ' Subjects are read from _Subject at the sentence's own offset. The & operator
                ' turns each field into text, whatever type it has.
                Dim iNumber As Integer = i + pubDataGrammar._Sentence(iSent)._cumNumSubjects
                PrintLine(iFile, vbTab & vbTab & "<Subjekt No='" & i.ToString & "'>")
                PrintLine(iFile, vbTab & vbTab & vbTab & "<SubNominativ>" & pubDataGrammar._Subject(iNumber)._Nominativ & "</SubNominativ>")
                PrintLine(iFile, vbTab & vbTab & vbTab & "<SubType>" & pubDataGrammar._Subject(iNumber)._Type & "</SubType>")
                PrintLine(iFile, vbTab & vbTab & vbTab & "<SubGenus>" & pubDataGrammar._Subject(iNumber)._Genus & "</SubGenus>")
                PrintLine(iFile, vbTab & vbTab & vbTab & "<SubNumerus>" & pubDataGrammar._Subject(iNumber)._Number & "</SubNumerus>")
                PrintLine(iFile, vbTab & vbTab & vbTab & "<SubArtikel>" & pubDataGrammar._Subject(iNumber)._Article & "</SubArtikel>")
                PrintLine(iFile, vbTab & vbTab & vbTab & "<SubAdjektiv>" & pubDataGrammar._Subject(iNumber)._Adjective & "</SubAdjektiv>")
                PrintLine(iFile, vbTab & vbTab & vbTab & "<SubAdjType>" & pubDataGrammar._Subject(iNumber)._AdjType & "</SubAdjType>")
                PrintLine(iFile, vbTab & vbTab & vbTab & "<SubAdjKomp>" & pubDataGrammar._Subject(iNumber)._AdjKomp & "</SubAdjKomp>")
                PrintLine(iFile, vbTab & vbTab & vbTab & "<SubAdverb>" & pubDataGrammar._Subject(iNumber)._Adverb & "</SubAdverb>")
                PrintLine(iFile, vbTab & vbTab & vbTab & "<SubAdvType>" & pubDataGrammar._Subject(iNumber)._AdvType & "</SubAdvType>")
                PrintLine(iFile, vbTab & vbTab & vbTab & "<SubAdvKomp>" & pubDataGrammar._Subject(iNumber)._AdvKomp & "</SubAdvKomp>")
                PrintLine(iFile, vbTab & vbTab & vbTab & "<SubPartizip>" & pubDataGrammar._Subject(iNumber)._Participe & "</SubPartizip>")
                PrintLine(iFile, vbTab & vbTab & vbTab & "<SubParTemp>" & pubDataGrammar._Subject(iNumber)._ParTemp & "</SubParTemp>")
                PrintLine(iFile, vbTab & vbTab & vbTab & "<SubParMod>" & pubDataGrammar._Subject(iNumber)._ParMod & "</SubParMod>")
                PrintLine(iFile, vbTab & vbTab & vbTab & "<SubParGenV>" & pubDataGrammar._Subject(iNumber)._ParGenV & "</SubParGenV>")
                ' The duplicate marker is written as stored. Nothing here reads it back or filters
                ' duplicate entries out.
                PrintLine(iFile, vbTab & vbTab & vbTab & "<SubDuplikat>" & pubDataGrammar._Subject(iNumber)._Duplicate & "</SubDuplikat>")
                PrintLine(iFile, vbTab & vbTab & "</Subjekt>")
            Next

            ''Write Predicates (for V)
            For i As Integer = 1 To pubDataGrammar._Sentence(iSent)._numPredicates
                ' Predicates use _cumNumPredicates, so their index is independent of the subject
                ' and object offsets in the same sentence.
                Dim iNumber As Integer = i + pubDataGrammar._Sentence(iSent)._cumNumPredicates
                PrintLine(iFile, vbTab & vbTab & "<Preadikat No='" & i.ToString & "'>")
                PrintLine(iFile, vbTab & vbTab & vbTab & "<PreInfinitiv>" & pubDataGrammar._Predicate(iNumber)._Infinitiv & "</PreInfinitiv>")
                PrintLine(iFile, vbTab & vbTab & vbTab & "<PrePerson>" & pubDataGrammar._Predicate(iNumber)._Person & "</PrePerson>")
                PrintLine(iFile, vbTab & vbTab & vbTab & "<PreNumerus>" & pubDataGrammar._Predicate(iNumber)._Number & "</PreNumerus>")
                PrintLine(iFile, vbTab & vbTab & vbTab & "<PreTempus>" & pubDataGrammar._Predicate(iNumber)._Tempus & "</PreTempus>")
                PrintLine(iFile, vbTab & vbTab & vbTab & "<PreModus>" & pubDataGrammar._Predicate(iNumber)._Modus & "</PreModus>")
                PrintLine(iFile, vbTab & vbTab & vbTab & "<PreGenusVerbi>" & pubDataGrammar._Predicate(iNumber)._GenusVerbi & "</PreGenusVerbi>")
                PrintLine(iFile, vbTab & vbTab & vbTab & "<PreSpezValenz>" & pubDataGrammar._Predicate(iNumber)._SpezValenz & "</PreSpezValenz>")
                PrintLine(iFile, vbTab & vbTab & vbTab & "<PreAdverb>" & pubDataGrammar._Predicate(iNumber)._Adverb & "</PreAdverb>")
                PrintLine(iFile, vbTab & vbTab & vbTab & "<PreAdvType>" & pubDataGrammar._Predicate(iNumber)._AdvType & "</PreAdvType>")
                PrintLine(iFile, vbTab & vbTab & vbTab & "<PreAdvKomp>" & pubDataGrammar._Predicate(iNumber)._AdvKomp & "</PreAdvKomp>")
                PrintLine(iFile, vbTab & vbTab & vbTab & "<PreDuplikat>" & pubDataGrammar._Predicate(iNumber)._Duplicate & "</PreDuplikat>")
                PrintLine(iFile, vbTab & vbTab & "</Preadikat>")
            Next

            ''Write Objects (for O)
            For i As Integer = 1 To pubDataGrammar._Sentence(iSent)._numObjects
                ' Objects carry more fields than subjects: a case and a preposition as well as the
                ' shared noun, adjective, adverb and participle fields.
                Dim iNumber As Integer = i + pubDataGrammar._Sentence(iSent)._cumNumObjects
                PrintLine(iFile, vbTab & vbTab & "<Objekt No='" & i.ToString & "'>")
                PrintLine(iFile, vbTab & vbTab & vbTab & "<ObjNominativ>" & pubDataGrammar._Object(iNumber)._Nominativ & "</ObjNominativ>")
                PrintLine(iFile, vbTab & vbTab & vbTab & "<ObjType>" & pubDataGrammar._Object(iNumber)._Type & "</ObjType>")
                PrintLine(iFile, vbTab & vbTab & vbTab & "<ObjKasus>" & pubDataGrammar._Object(iNumber)._Case & "</ObjKasus>")
                PrintLine(iFile, vbTab & vbTab & vbTab & "<ObjGenus>" & pubDataGrammar._Object(iNumber)._Genus & "</ObjGenus>")
                PrintLine(iFile, vbTab & vbTab & vbTab & "<ObjNumerus>" & pubDataGrammar._Object(iNumber)._Number & "</ObjNumerus>")
                PrintLine(iFile, vbTab & vbTab & vbTab & "<ObjArtikel>" & pubDataGrammar._Object(iNumber)._Article & "</ObjArtikel>")
                PrintLine(iFile, vbTab & vbTab & vbTab & "<ObjAdjektiv>" & pubDataGrammar._Object(iNumber)._Adjective & "</ObjAdjektiv>")
                PrintLine(iFile, vbTab & vbTab & vbTab & "<ObjAdjType>" & pubDataGrammar._Object(iNumber)._AdjType & "</ObjAdjType>")
                PrintLine(iFile, vbTab & vbTab & vbTab & "<ObjAdjKomp>" & pubDataGrammar._Object(iNumber)._AdjKomp & "</ObjAdjKomp>")
                PrintLine(iFile, vbTab & vbTab & vbTab & "<ObjAdverb>" & pubDataGrammar._Object(iNumber)._Adverb & "</ObjAdverb>")
                PrintLine(iFile, vbTab & vbTab & vbTab & "<ObjAdvType>" & pubDataGrammar._Object(iNumber)._AdvType & "</ObjAdvType>")
                PrintLine(iFile, vbTab & vbTab & vbTab & "<ObjAdvKomp>" & pubDataGrammar._Object(iNumber)._AdvKomp & "</ObjAdvKomp>")
                PrintLine(iFile, vbTab & vbTab & vbTab & "<ObjPartizip>" & pubDataGrammar._Object(iNumber)._Participe & "</ObjPartizip>")
                PrintLine(iFile, vbTab & vbTab & vbTab & "<ObjParTemp>" & pubDataGrammar._Object(iNumber)._ParTemp & "</ObjParTemp>")
                PrintLine(iFile, vbTab & vbTab & vbTab & "<ObjParMod>" & pubDataGrammar._Object(iNumber)._ParMod & "</ObjParMod>")
                PrintLine(iFile, vbTab & vbTab & vbTab & "<ObjParGenV>" & pubDataGrammar._Object(iNumber)._ParGenV & "</ObjParGenV>")
                ' Preposition is written only for objects. Subject elements have no matching
                ' field.
                PrintLine(iFile, vbTab & vbTab & vbTab & "<ObjPraeposition>" & pubDataGrammar._Object(iNumber)._Preposition & "</ObjPraeposition>")
                PrintLine(iFile, vbTab & vbTab & vbTab & "<ObjDuplikat>" & pubDataGrammar._Object(iNumber)._Duplicate & "</ObjDuplikat>")
                PrintLine(iFile, vbTab & vbTab & "</Objekt>")
            Next

            ''Write Interpuncts (for ,.;:!?)
            For i As Integer = 1 To pubDataGrammar._Sentence(iSent)._numInterpuncts
                ' Punctuation marks use the same offset scheme as the other categories, and they
                ' are written last inside each sentence.
                Dim iNumber As Integer = i + pubDataGrammar._Sentence(iSent)._cumNumInterpuncts
                PrintLine(iFile, vbTab & vbTab & "<Interpunktion No='" & i.ToString & "'>")
                PrintLine(iFile, vbTab & vbTab & vbTab & "<IntText>" & pubDataGrammar._Interpunct(iNumber)._Text & "</IntText>")
                PrintLine(iFile, vbTab & vbTab & vbTab & "<IntType>" & pubDataGrammar._Interpunct(iNumber)._Type & "</IntType>")
                PrintLine(iFile, vbTab & vbTab & "</Interpunktion>")
            Next

            ' Each Sentence element is closed before the next sentence starts, so sentence
            ' elements never nest.
            PrintLine(iFile, vbTab & "</Sentence>")
        Next

        PrintLine(iFile, "</Esperanto>")
        ' FileClose flushes the buffered output and frees the file number. Without it, the file
        ' may be left incomplete and the number stays in use.
        FileClose(iFile)

        ' The result is always True when this line is reached. A caller cannot use it to tell an
        ' empty export from a full one.
        Return True
    End Function

#End Region
End Module
