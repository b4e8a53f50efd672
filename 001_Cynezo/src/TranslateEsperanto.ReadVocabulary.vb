Option Strict Off
Option Explicit On

Imports System.Xml

Partial Module TranslateEsperanto

    '----------------------------------------------------------------------------------------
    '
    '   Purpose: Read various vocabularies (XML file) and provide it to arrays(IDE).
    '            One is wihtout compounds/ derivations, so not really usable,
    '            the other contains all words.
    '
    '   In: Files to be read from configuration file.
    '   Out: Data in various arrays
    '
    '----------------------------------------------------------------------------------------

    Public Function readVocabulary(ByVal fileType As String) As Boolean

        ' Each call reads one file and appends its entries after those loaded by earlier calls.
        ' Counts, size tallies and E-level tallies all add up across calls, so loading the same
        ' file twice stores and counts its entries twice.
        Dim xmlDoc As New XmlDocument
        ' Each class uses sixteen tag lists. Fourteen of them feed the size counters 0-13; _Syn
        ' and _Kon do not.
        Dim xmlnodeListProGer, xmlNodeListProEsp, xmlNodeListProEng, xmlNodeListProFra, xmlNodeListProSpa, xmlNodeListProIta, xmlNodeListProPor, xmlNodeListProDan, xmlNodeListProSwe, xmlNodeListProGre, xmlNodeListProRus, xmlNodeListProPol, xmlNodeListProCro, xmlNodeListProSyn, xmlNodeListProKon, xmlNodeListProAny As XmlNodeList
        Dim xmlNodeListNomGer, xmlNodeListNomEsp, xmlNodeListNomEng, xmlNodeListNomFra, xmlNodeListNomSpa, xmlNodeListNomIta, xmlNodeListNomPor, xmlNodeListNomDan, xmlNodeListNomSwe, xmlNodeListNomGre, xmlNodeListNomRus, xmlNodeListNomPol, xmlNodeListNomCro, xmlNodeListNomSyn, xmlNodeListNomKon, xmlNodeListNomAny As XmlNodeList
        ' The verb lists use the same sixteen-tag layout as the pronoun lists. Each variable is
        ' filled by one GetElementsByTagName call in the verb section and set to Nothing when that
        ' section ends, so none of them carries data into a later section.
        Dim xmlNodeListVerGer, xmlNodeListVerEsp, xmlNodeListVerEng, xmlNodeListVerFra, xmlNodeListVerSpa, xmlNodeListVerIta, xmlNodeListVerPor, xmlNodeListVerDan, xmlNodeListVerSwe, xmlNodeListVerGre, xmlNodeListVerRus, xmlNodeListVerPol, xmlNodeListVerCro, xmlNodeListVerSyn, xmlNodeListVerKon, xmlNodeListVerAny As XmlNodeList
        Dim xmlNodeListAdvGer, xmlNodeListAdvEsp, xmlNodeListAdvEng, xmlNodeListAdvFra, xmlNodeListAdvSpa, xmlNodeListAdvIta, xmlNodeListAdvPor, xmlNodeListAdvDan, xmlNodeListAdvSwe, xmlNodeListAdvGre, xmlNodeListAdvRus, xmlNodeListAdvPol, xmlNodeListAdvCro, xmlNodeListAdvSyn, xmlNodeListAdvKon, xmlNodeListAdvAny As XmlNodeList
        Dim xmlNodeListAdjGer, xmlNodeListAdjEsp, xmlNodeListAdjEng, xmlNodeListAdjFra, xmlNodeListAdjSpa, xmlNodeListAdjIta, xmlNodeListAdjPor, xmlNodeListAdjDan, xmlNodeListAdjSwe, xmlNodeListAdjGre, xmlNodeListAdjRus, xmlNodeListAdjPol, xmlNodeListAdjCro, xmlNodeListAdjSyn, xmlNodeListAdjKon, xmlNodeListAdjAny As XmlNodeList
        Dim xmlNodeListPreGer, xmlNodeListPreEsp, xmlNodeListPreEng, xmlNodeListPreFra, xmlNodeListPreSpa, xmlNodeListPreIta, xmlNodeListPrePor, xmlNodeListPreDan, xmlNodeListPreSwe, xmlNodeListPreGre, xmlNodeListPreRus, xmlNodeListPrePol, xmlNodeListPreCro, xmlNodeListPreSyn, xmlNodeListPreKon, xmlNodeListPreAny As XmlNodeList
        Dim xmlNodeListParGer, xmlNodeListParEsp, xmlNodeListParEng, xmlNodeListParFra, xmlNodeListParSpa, xmlNodeListParIta, xmlNodeListParPor, xmlNodeListParDan, xmlNodeListParSwe, xmlNodeListParGre, xmlNodeListParRus, xmlNodeListParPol, xmlNodeListParCro, xmlNodeListParSyn, xmlNodeListParKon, xmlNodeListParAny As XmlNodeList
        Dim xmlNodeListJunGer, xmlNodeListJunEsp, xmlNodeListJunEng, xmlNodeListJunFra, xmlNodeListJunSpa, xmlNodeListJunIta, xmlNodeListJunPor, xmlNodeListJunDan, xmlNodeListJunSwe, xmlNodeListJunGre, xmlNodeListJunRus, xmlNodeListJunPol, xmlNodeListJunCro, xmlNodeListJunSyn, xmlNodeListJunKon, xmlNodeListJunAny As XmlNodeList
        Dim xmlNodeListExpGer, xmlNodeListExpEsp, xmlNodeListExpEng, xmlNodeListExpFra, xmlNodeListExpSpa, xmlNodeListExpIta, xmlNodeListExpPor, xmlNodeListExpDan, xmlNodeListExpSwe, xmlNodeListExpGre, xmlNodeListExpRus, xmlNodeListExpPol, xmlNodeListExpCro, xmlNodeListExpSyn, xmlNodeListExpKon, xmlNodeListExpAny As XmlNodeList
        ' The cooccurrence lists are the last per-tag lists. Adding a language tag to any class
        ' takes a new variable on that class's line, a fetch, a field assignment and, for a
        ' counted tag, a presence test that writes its own counter slot.
        Dim xmlNodeListCooGer, xmlNodeListCooEsp, xmlNodeListCooEng, xmlNodeListCooFra, xmlNodeListCooSpa, xmlNodeListCooIta, xmlNodeListCooPor, xmlNodeListCooDan, xmlNodeListCooSwe, xmlNodeListCooGre, xmlNodeListCooRus, xmlNodeListCooPol, xmlNodeListCooCro, xmlNodeListCooSyn, xmlNodeListCooKon, xmlNodeListCooAny As XmlNodeList

        ' Groups need only this one list. Each Gruppe element is read through its own attributes
        ' and its own ChildNodes, so there is no per-member tag list and groups do not rely on
        ' members lining up across the document.
        Dim xmlNodeListGrp As XmlNodeList

        ' vocHelpString has two separate jobs. Inside the group loop it builds a rewritten member
        ' ID, and after all sections it holds the text of the summary box. Each use assigns it
        ' afresh, so nothing carries over from one to the other.
        Dim vocHelpString As String
        ' grpInd counts only the groups that pass the number filter in this call. It is reset to 0
        ' just before the group loop and added to countVocGroup's base at the end, so skipped
        ' Gruppe elements never move the group total.
        Dim grpInd As Integer
        ' iCount walks the parent elements of each class in turn and is reused by every section.
        ' iCount1 and iCount2 are used only inside the group loop: iCount2 is the child position
        ' and iCount1 the number of members stored.
        Dim iCount, iCount1, iCount2 As Integer
        ' wordInd is the slot in the shared list that the current entry occupies. Every field
        ' write, check and tally in a loop body goes through it, so it must be set right after
        ' each Add and before the first field is written.
        Dim wordInd As Integer
        ' xmlNodeListNiv is reassigned at the start of each word section to that class's parent
        ' elements. Its Count fixes the loop length, and its items supply attributes 1 to 3 of
        ' each entry.
        Dim xmlNodeListNiv As XmlNodeList
        ' correctVocabulary becomes True only after every section has run. The load failure paths
        ' leave through Exit Function before it changes, and an exception in a later section
        ' leaves the function before it is set.
        Dim correctVocabulary As Boolean
        ' checkGrpString holds attribute 0 of the current Gruppe only to decide whether the group
        ' is kept. For a kept group the same attribute is read again into _GrpNumber.
        Dim checkGrpString As String
        ' vocTypeClass takes the first three characters of a member ID and decides which base
        ' count is added to its number. vocTypeExt0 keeps the four trailing characters of a
        ' 13-character member so they can be put back after the shift.
        Dim vocTypeClass, vocTypeExt0 As String
        ' vocNumber starts as the number parsed from a member ID. For the eight shifted classes it
        ' ends as that number plus the base count of its class, and it is then formatted back into
        ' the ID.
        Dim vocNumber As Integer


        ' Each object holds the next entry to append and is replaced after every Add.
        Dim vocabularyPro As New clsVocabularyPro
        ' Each holder is created once here and replaced after every Add in its own loop. A section
        ' that finds no elements never uses its holder, and the holder is dropped when the
        ' function ends.
        Dim vocabularyNom As New clsVocabularyNom
        Dim vocabularyVer As New clsVocabularyVer
        Dim vocabularyAdv As New clsVocabularyAdv
        Dim vocabularyAdj As New clsVocabularyAdj
        Dim vocabularyPre As New clsVocabularyPre
        Dim vocabularyPar As New clsVocabularyPar
        Dim vocabularyJun As New clsVocabularyJun
        Dim vocabularyExp As New clsVocabularyExp
        Dim vocabularyCoo As New clsVocabularyCoo
        ' The group holder is replaced only after a kept group has been added, because Gruppe
        ' elements the filter skips never reach Add.
        Dim vocabularyGrp As New clsVocabularyGrp

        ' With no resolver, Load does not fetch external resources such as DTDs or entities that
        ' the file refers to.
        xmlDoc.XmlResolver = Nothing

        ' Stays False unless the function runs through to the end.
        correctVocabulary = False

        ' fileType picks one of six configured files. Any other value loads nothing: the empty
        ' document yields zero counts, the totals stay as they were, _isVocDone is untouched, and
        ' the function still returns True.
        If fileType = "standard" Then

            ' Only Load sits inside the Try. The reading sections below have no handler, so an
            ' exception raised there leaves this function without this box and without resetting
            ' _isVocDone.
            Try
                ' Load both reads and parses the file, so a missing file and malformed XML both
                ' end up in the Catch.
                xmlDoc.Load(pubVocabularyFile)
                ' _isVocDone becomes True as soon as the file parses, before any entry is read. An
                ' exception while reading entries below leaves it True.
                _isVocDone = True
            Catch
                ' Clears the flag even when an earlier successful call had set it. After a failed
                ' call, _isVocDone therefore reflects this attempt, not the files read before it.
                _isVocDone = False
                ' Inside a Catch block, Err.Description carries the caught exception's message.
                ' The box names the file path so the wrong configuration entry can be found.
                MsgBox("File " & pubVocabularyFile & " could not be read (" & Err.Description & ")", vbOKOnly + vbCritical, "Standard Vocabulary")
                correctVocabulary = False
                ' Exit Function returns the implicit function value, which is still False here;
                ' correctVocabulary is not what gets returned. The shared lists and counters are
                ' untouched, because nothing has been read yet.
                Exit Function
            End Try

        ElseIf fileType = "addition" Then

            ' Follows the same pattern as the standard branch; only the path variable and the box
            ' title differ. A failure here also returns False and leaves the entries from earlier
            ' successful calls in place.
            Try
                xmlDoc.Load(pubVocabularyFile2)
                _isVocDone = True
            Catch
                _isVocDone = False
                ' The box title names this branch, so a user can tell which of the configured
                ' files could not be read.
                MsgBox("File " & pubVocabularyFile2 & " could not be read (" & Err.Description & ")", vbOKOnly + vbCritical, "Additional Vocabulary")
                correctVocabulary = False
                Exit Function
            End Try

        ElseIf fileType = "addition2" Then

            ' The file variables are numbered one ahead of the fileType suffix: addition reads
            ' pubVocabularyFile2, addition2 reads pubVocabularyFile3 and addition3 reads
            ' pubVocabularyFile4.
            Try
                xmlDoc.Load(pubVocabularyFile3)
                _isVocDone = True
            Catch
                _isVocDone = False
                MsgBox("File " & pubVocabularyFile3 & " could not be read (" & Err.Description & ")", vbOKOnly + vbCritical, "Additional Vocabulary (2)")
                correctVocabulary = False
                Exit Function
            End Try

        ElseIf fileType = "addition3" Then

            ' addition3 reads pubVocabularyFile4 with the same failure handling. Entries from
            ' every earlier successful file stay in the lists whatever happens here.
            Try
                xmlDoc.Load(pubVocabularyFile4)
                _isVocDone = True
            Catch
                _isVocDone = False
                MsgBox("File " & pubVocabularyFile4 & " could not be read (" & Err.Description & ")", vbOKOnly + vbCritical, "Additional Vocabulary (3)")
                correctVocabulary = False
                Exit Function
            End Try


        ElseIf fileType = "cooccurrence" Then

            ' This branch only chooses the file. The word summary at the end is tied to this
            ' fileType, not to whether the file actually contains Kookkurrenz elements, and any
            ' other element classes in it are appended as usual.
            Try
                xmlDoc.Load(pubVocabularyFile5)
                _isVocDone = True
            Catch
                _isVocDone = False
                MsgBox("File " & pubVocabularyFile5 & " could not be read (" & Err.Description & ")", vbOKOnly + vbCritical, "Cooccurr Vocabulary")
                correctVocabulary = False
                Exit Function
            End Try


        ElseIf fileType = "extra" Then

            ' The extra branch reads pubVocabularyExt. It is the only fileType whose completion
            ' replaces the marker in pubVocExtAvail(0) with a sum and shows the per-code summary.
            Try
                xmlDoc.Load(pubVocabularyExt)
                _isVocDone = True
            Catch
                _isVocDone = False
                MsgBox("File " & pubVocabularyExt & " could not be read (" & Err.Description & ")", vbOKOnly + vbCritical, "Extra Vocabulary")
                correctVocabulary = False
                Exit Function
            End Try

        End If


        ' These snapshots must be taken before the counts below are overwritten with this file's
        ' own counts. They fix where this file's entries start in the shared lists, and they are
        ' the offsets applied to group members further down.
        countVocBasPronomen = countVocPronomen
        ' Each base is the running total left by earlier calls. On the first call it is whatever
        ' the counter held before any file was read.
        countVocBasNomen = countVocNomen
        countVocBasVerb = countVocVerb
        countVocBasAdjective = countVocAdjective
        countVocBasAdverb = countVocAdverb
        countVocBasPreposition = countVocPreposition
        countVocBasParticle = countVocParticle
        countVocBasJunction = countVocJunction
        countVocBasExpression = countVocExpression
        ' The cooccurrence base is taken for every fileType, not only for the cooccurrence file,
        ' because Kookkurrenz elements in any file are appended in the same way.
        countVocBasCooccurrence = countVocCooccurrence
        ' countVocBasGroup offsets group slots only. Group member numbers are shifted by the
        ' word-class bases above, never by this one.
        countVocBasGroup = countVocGroup

        ' Pronouns

        xmlNodeListNiv = xmlDoc.GetElementsByTagName("Pronomen")
        ' From here until the totals at the end, countVocPronomen holds only this file's pronoun
        ' count, not the running total.
        countVocPronomen = xmlNodeListNiv.Count

        ' GetElementsByTagName searches the whole document. The n-th ProGer is paired with the
        ' n-th Pronomen only if every Pronomen has exactly one child of each tag and no such tag
        ' appears anywhere else. One missing child shifts every later entry by one and pushes the
        ' last lookups past the end; there Item returns Nothing and reading InnerText throws.
        xmlnodeListProGer = xmlDoc.GetElementsByTagName("ProGer")
        ' Each call returns its matches in document order. The same iCount - 1 indexes every list
        ' in the loop, which is what ties the n-th tag of each kind to the n-th Pronomen.
        xmlNodeListProEsp = xmlDoc.GetElementsByTagName("ProEsp")
        xmlNodeListProEng = xmlDoc.GetElementsByTagName("ProEng")
        xmlNodeListProFra = xmlDoc.GetElementsByTagName("ProFra")
        xmlNodeListProSpa = xmlDoc.GetElementsByTagName("ProSpa")
        xmlNodeListProIta = xmlDoc.GetElementsByTagName("ProIta")
        xmlNodeListProPor = xmlDoc.GetElementsByTagName("ProPor")
        xmlNodeListProDan = xmlDoc.GetElementsByTagName("ProDan")
        xmlNodeListProSwe = xmlDoc.GetElementsByTagName("ProSwe")
        xmlNodeListProGre = xmlDoc.GetElementsByTagName("ProGre")
        xmlNodeListProRus = xmlDoc.GetElementsByTagName("ProRus")
        xmlNodeListProPol = xmlDoc.GetElementsByTagName("ProPol")
        xmlNodeListProCro = xmlDoc.GetElementsByTagName("ProCro")
        ' The ProSyn and ProKon lists are fetched and paired just like the counted languages. A
        ' Pronomen lacking either child therefore breaks the pairing for every later pronoun, just
        ' as a missing ProGer would.
        xmlNodeListProSyn = xmlDoc.GetElementsByTagName("ProSyn")
        xmlNodeListProKon = xmlDoc.GetElementsByTagName("ProKon")
        xmlNodeListProAny = xmlDoc.GetElementsByTagName("ProAny")

        ' With no Pronomen element the loop runs zero times, nothing is appended, and the total
        ' stays at its base.
        For iCount = 1 To countVocPronomen

            ' The holder object is added first and then filled through the list.
            pubVocabularyPro.Add(vocabularyPro)
            ' The entry filled below sits at the base count plus iCount. That is the entry just
            ' added only if the list held base + iCount - 1 items before Add and counts from 1.
            ' Example: with 200 pronouns from earlier calls, the third pronoun of this file goes
            ' to slot 203.
            wordInd = countVocBasPronomen + iCount


            ' Attributes are taken by position, not by name: 1 goes to _NivPronomen, 2 to
            ' _ThmPronomen, 3 to _GrpPronomen, and attribute 0 is not read. Attribute order in the
            ' file therefore matters, and a missing attribute makes Item return Nothing, so the
            ' read throws.
            pubVocabularyPro(wordInd)._NivPronomen = xmlNodeListNiv.Item(iCount - 1).Attributes.Item(1).InnerText
            ' Attribute 2 is stored as _ThmPronomen without any check. Of the three attributes
            ' read, only the one at position 3 is validated, further down.
            pubVocabularyPro(wordInd)._ThmPronomen = xmlNodeListNiv.Item(iCount - 1).Attributes.Item(2).InnerText
            ' _GrpPronomen is read before the language fields but validated only after them, so a
            ' bad group value still leaves a fully filled entry in the list.
            pubVocabularyPro(wordInd)._GrpPronomen = xmlNodeListNiv.Item(iCount - 1).Attributes.Item(3).InnerText

            ' InnerText includes the text of all descendants, so markup inside a language tag is
            ' flattened into the stored word.
            pubVocabularyPro(wordInd)._GerPronomen = xmlnodeListProGer.Item(iCount - 1).InnerText
            ' Each language field reads its own list at the same position. The reads are
            ' independent of one another, so their order among themselves does not change the
            ' stored entry.
            pubVocabularyPro(wordInd)._EspPronomen = xmlNodeListProEsp.Item(iCount - 1).InnerText
            pubVocabularyPro(wordInd)._EngPronomen = xmlNodeListProEng.Item(iCount - 1).InnerText
            pubVocabularyPro(wordInd)._FraPronomen = xmlNodeListProFra.Item(iCount - 1).InnerText
            pubVocabularyPro(wordInd)._SpaPronomen = xmlNodeListProSpa.Item(iCount - 1).InnerText
            pubVocabularyPro(wordInd)._ItaPronomen = xmlNodeListProIta.Item(iCount - 1).InnerText
            pubVocabularyPro(wordInd)._PorPronomen = xmlNodeListProPor.Item(iCount - 1).InnerText
            pubVocabularyPro(wordInd)._DanPronomen = xmlNodeListProDan.Item(iCount - 1).InnerText
            pubVocabularyPro(wordInd)._SwePronomen = xmlNodeListProSwe.Item(iCount - 1).InnerText
            pubVocabularyPro(wordInd)._GrePronomen = xmlNodeListProGre.Item(iCount - 1).InnerText
            pubVocabularyPro(wordInd)._RusPronomen = xmlNodeListProRus.Item(iCount - 1).InnerText
            pubVocabularyPro(wordInd)._PolPronomen = xmlNodeListProPol.Item(iCount - 1).InnerText
            pubVocabularyPro(wordInd)._CroPronomen = xmlNodeListProCro.Item(iCount - 1).InnerText
            ' _SynPronomen and _KonPronomen are stored, but no size counter below tallies them.
            pubVocabularyPro(wordInd)._SynPronomen = xmlNodeListProSyn.Item(iCount - 1).InnerText
            pubVocabularyPro(wordInd)._KonPronomen = xmlNodeListProKon.Item(iCount - 1).InnerText
            ' _AnyPronomen is the last field filled. It is the only field after _KonPronomen that
            ' takes part in the size tallies.
            pubVocabularyPro(wordInd)._AnyPronomen = xmlNodeListProAny.Item(iCount - 1).InnerText

            ' The group attribute must be "-", or a 4-character code followed by further codes of
            ' 5 characters each (lengths 4, 9, 14, ...). Example: length 9 passes since (9 - 4)
            ' Mod 5 = 0, while length 8 fails. An empty value fails as well. A failure only warns;
            ' the entry is kept as read.
            If pubVocabularyPro(wordInd)._GrpPronomen = "-" Or pubVocabularyPro(wordInd)._GrpPronomen.Length = 4 Or (pubVocabularyPro(wordInd)._GrpPronomen.Length > 4 And ((pubVocabularyPro(wordInd)._GrpPronomen.Length - 4) Mod 5) = 0) Then
            Else
                ' Shows one modal box per failing entry. The number shown is the position within
                ' this file, not the index in the combined list.
                MsgBox("Warning: Length of Group Attribute not correct for Pronoun Number = " + iCount.ToString + " in " + fileType, vbOKOnly + vbExclamation, "readVocabulary: Checking")
            End If

            ' A language counts as present unless its text is "***", "###" or empty. The counter
            ' slots run Esp 0, Ger 1, Eng 2, Fra 3, Spa 4, Ita 5, Por 6, Dan 7, Swe 8, Gre 9, Rus
            ' 10, Pol 11, Cro 12, Any 13, which is not the reading order above.
            If Not pubVocabularyPro(wordInd)._EspPronomen = "***" And Not pubVocabularyPro(wordInd)._EspPronomen = "###" And Not pubVocabularyPro(wordInd)._EspPronomen = "" Then
                ' pubSizePronomen(0) is never reset in this function. After the standard and
                ' addition files have both been read, it holds the combined number of pronouns
                ' with usable Esp text from both.
                pubSizePronomen(0) = pubSizePronomen(0) + 1
                ' getNivInd(getNiveau(...)) is evaluated twice per increment, once for the read
                ' and once for the write, so both calls must give the same row. The first argument
                ' of getNiveau (12 here) differs per section and must stay with its section when a
                ' block is copied. The call runs after this entry's fields are filled and receives
                ' this entry's index.
                pubSizeNiveau(getNivInd(getNiveau(12, wordInd)), 0) = pubSizeNiveau(getNivInd(getNiveau(12, wordInd)), 0) + 1
            End If
            ' Each language test stands alone, so one entry can raise many slots. A pronoun with
            ' usable text in all fourteen counted fields adds 1 to each of pubSizePronomen(0) to
            ' (13) and to fourteen cells of its pubSizeNiveau row.
            If Not pubVocabularyPro(wordInd)._GerPronomen = "***" And Not pubVocabularyPro(wordInd)._GerPronomen = "###" And Not pubVocabularyPro(wordInd)._GerPronomen = "" Then
                pubSizePronomen(1) = pubSizePronomen(1) + 1
                pubSizeNiveau(getNivInd(getNiveau(12, wordInd)), 1) = pubSizeNiveau(getNivInd(getNiveau(12, wordInd)), 1) + 1
            End If
            ' The placeholder test compares the whole text for equality. A value such as "*** "
            ' with a trailing space, or a text that merely contains "###", counts as present and
            ' raises the slot.
            If Not pubVocabularyPro(wordInd)._EngPronomen = "***" And Not pubVocabularyPro(wordInd)._EngPronomen = "###" And Not pubVocabularyPro(wordInd)._EngPronomen = "" Then
                pubSizePronomen(2) = pubSizePronomen(2) + 1
                pubSizeNiveau(getNivInd(getNiveau(12, wordInd)), 2) = pubSizeNiveau(getNivInd(getNiveau(12, wordInd)), 2) + 1
            End If
            If Not pubVocabularyPro(wordInd)._FraPronomen = "***" And Not pubVocabularyPro(wordInd)._FraPronomen = "###" And Not pubVocabularyPro(wordInd)._FraPronomen = "" Then
                pubSizePronomen(3) = pubSizePronomen(3) + 1
                pubSizeNiveau(getNivInd(getNiveau(12, wordInd)), 3) = pubSizeNiveau(getNivInd(getNiveau(12, wordInd)), 3) + 1
            End If
            If Not pubVocabularyPro(wordInd)._SpaPronomen = "***" And Not pubVocabularyPro(wordInd)._SpaPronomen = "###" And Not pubVocabularyPro(wordInd)._SpaPronomen = "" Then
                pubSizePronomen(4) = pubSizePronomen(4) + 1
                pubSizeNiveau(getNivInd(getNiveau(12, wordInd)), 4) = pubSizeNiveau(getNivInd(getNiveau(12, wordInd)), 4) + 1
            End If
            If Not pubVocabularyPro(wordInd)._ItaPronomen = "***" And Not pubVocabularyPro(wordInd)._ItaPronomen = "###" And Not pubVocabularyPro(wordInd)._ItaPronomen = "" Then
                pubSizePronomen(5) = pubSizePronomen(5) + 1
                pubSizeNiveau(getNivInd(getNiveau(12, wordInd)), 5) = pubSizeNiveau(getNivInd(getNiveau(12, wordInd)), 5) + 1
            End If
            If Not pubVocabularyPro(wordInd)._PorPronomen = "***" And Not pubVocabularyPro(wordInd)._PorPronomen = "###" And Not pubVocabularyPro(wordInd)._PorPronomen = "" Then
                pubSizePronomen(6) = pubSizePronomen(6) + 1
                pubSizeNiveau(getNivInd(getNiveau(12, wordInd)), 6) = pubSizeNiveau(getNivInd(getNiveau(12, wordInd)), 6) + 1
            End If
            If Not pubVocabularyPro(wordInd)._DanPronomen = "***" And Not pubVocabularyPro(wordInd)._DanPronomen = "###" And Not pubVocabularyPro(wordInd)._DanPronomen = "" Then
                pubSizePronomen(7) = pubSizePronomen(7) + 1
                pubSizeNiveau(getNivInd(getNiveau(12, wordInd)), 7) = pubSizeNiveau(getNivInd(getNiveau(12, wordInd)), 7) + 1
            End If
            If Not pubVocabularyPro(wordInd)._SwePronomen = "***" And Not pubVocabularyPro(wordInd)._SwePronomen = "###" And Not pubVocabularyPro(wordInd)._SwePronomen = "" Then
                pubSizePronomen(8) = pubSizePronomen(8) + 1
                pubSizeNiveau(getNivInd(getNiveau(12, wordInd)), 8) = pubSizeNiveau(getNivInd(getNiveau(12, wordInd)), 8) + 1
            End If
            If Not pubVocabularyPro(wordInd)._GrePronomen = "***" And Not pubVocabularyPro(wordInd)._GrePronomen = "###" And Not pubVocabularyPro(wordInd)._GrePronomen = "" Then
                pubSizePronomen(9) = pubSizePronomen(9) + 1
                pubSizeNiveau(getNivInd(getNiveau(12, wordInd)), 9) = pubSizeNiveau(getNivInd(getNiveau(12, wordInd)), 9) + 1
            End If
            If Not pubVocabularyPro(wordInd)._RusPronomen = "***" And Not pubVocabularyPro(wordInd)._RusPronomen = "###" And Not pubVocabularyPro(wordInd)._RusPronomen = "" Then
                pubSizePronomen(10) = pubSizePronomen(10) + 1
                pubSizeNiveau(getNivInd(getNiveau(12, wordInd)), 10) = pubSizeNiveau(getNivInd(getNiveau(12, wordInd)), 10) + 1
            End If
            If Not pubVocabularyPro(wordInd)._PolPronomen = "***" And Not pubVocabularyPro(wordInd)._PolPronomen = "###" And Not pubVocabularyPro(wordInd)._PolPronomen = "" Then
                pubSizePronomen(11) = pubSizePronomen(11) + 1
                pubSizeNiveau(getNivInd(getNiveau(12, wordInd)), 11) = pubSizeNiveau(getNivInd(getNiveau(12, wordInd)), 11) + 1
            End If
            If Not pubVocabularyPro(wordInd)._CroPronomen = "***" And Not pubVocabularyPro(wordInd)._CroPronomen = "###" And Not pubVocabularyPro(wordInd)._CroPronomen = "" Then
                pubSizePronomen(12) = pubSizePronomen(12) + 1
                pubSizeNiveau(getNivInd(getNiveau(12, wordInd)), 12) = pubSizeNiveau(getNivInd(getNiveau(12, wordInd)), 12) + 1
            End If
            ' Slot 13 is filled from _AnyPronomen. _SynPronomen and _KonPronomen are passed over,
            ' which keeps the slot numbers contiguous from 0 to 13.
            If Not pubVocabularyPro(wordInd)._AnyPronomen = "***" And Not pubVocabularyPro(wordInd)._AnyPronomen = "###" And Not pubVocabularyPro(wordInd)._AnyPronomen = "" Then
                pubSizePronomen(13) = pubSizePronomen(13) + 1
                pubSizeNiveau(getNivInd(getNiveau(12, wordInd)), 13) = pubSizeNiveau(getNivInd(getNiveau(12, wordInd)), 13) + 1
            End If

            ' A new instance is needed before the next Add. Adding the same object again would
            ' make several list slots refer to one entry, and filling the next entry would
            ' overwrite this one.
            vocabularyPro = Nothing
            vocabularyPro = New clsVocabularyPro

        Next iCount

        ' The strings have already been copied into the entries, so dropping the lists loses
        ' nothing.
        xmlnodeListProGer = Nothing
        xmlNodeListProEsp = Nothing
        xmlNodeListProEng = Nothing
        xmlNodeListProFra = Nothing
        xmlNodeListProSpa = Nothing
        xmlNodeListProIta = Nothing
        xmlNodeListProPor = Nothing
        xmlNodeListProDan = Nothing
        xmlNodeListProSwe = Nothing
        xmlNodeListProGre = Nothing
        xmlNodeListProRus = Nothing
        xmlNodeListProPol = Nothing
        xmlNodeListProCro = Nothing
        xmlNodeListProSyn = Nothing
        xmlNodeListProKon = Nothing
        xmlNodeListProAny = Nothing

        ' Nouns

        xmlNodeListNiv = xmlDoc.GetElementsByTagName("Nomen")
        ' From here until the totals at the end, countVocNomen holds only this file's noun count.
        countVocNomen = xmlNodeListNiv.Count

        ' Paired with Nomen by position across the whole document, under the same rule as the
        ' pronoun lists.
        xmlnodeListNomGer = xmlDoc.GetElementsByTagName("NomGer")
        ' GetElementsByTagName matches the element name exactly. A NomGer written with different
        ' letter case or with a namespace prefix is not found, and the missing match shifts the
        ' pairing for every later noun.
        xmlNodeListNomEsp = xmlDoc.GetElementsByTagName("NomEsp")
        xmlNodeListNomEng = xmlDoc.GetElementsByTagName("NomEng")
        xmlNodeListNomFra = xmlDoc.GetElementsByTagName("NomFra")
        xmlNodeListNomSpa = xmlDoc.GetElementsByTagName("NomSpa")
        xmlNodeListNomIta = xmlDoc.GetElementsByTagName("NomIta")
        xmlNodeListNomPor = xmlDoc.GetElementsByTagName("NomPor")
        xmlNodeListNomDan = xmlDoc.GetElementsByTagName("NomDan")
        xmlNodeListNomSwe = xmlDoc.GetElementsByTagName("NomSwe")
        xmlNodeListNomGre = xmlDoc.GetElementsByTagName("NomGre")
        xmlNodeListNomRus = xmlDoc.GetElementsByTagName("NomRus")
        xmlNodeListNomPol = xmlDoc.GetElementsByTagName("NomPol")
        xmlNodeListNomCro = xmlDoc.GetElementsByTagName("NomCro")
        xmlNodeListNomSyn = xmlDoc.GetElementsByTagName("NomSyn")
        xmlNodeListNomKon = xmlDoc.GetElementsByTagName("NomKon")
        xmlNodeListNomAny = xmlDoc.GetElementsByTagName("NomAny")

        ' countVocNomen now holds only this file's Nomen count, so the loop visits each Nomen of
        ' this file once. A file without nouns goes straight on to the verbs.
        For iCount = 1 To countVocNomen

            ' Add must come before wordInd is used, because the field writes below address the
            ' slot this Add creates. If any read below throws, the noun appended here stays in the
            ' list partly filled.
            pubVocabularyNom.Add(vocabularyNom)
            ' The slot is the base noun count plus this noun's position in the file.
            wordInd = countVocBasNomen + iCount

            ' Attribute positions 1-3 as for pronouns, so their order in the file matters here
            ' too.
            pubVocabularyNom(wordInd)._NivNomen = xmlNodeListNiv.Item(iCount - 1).Attributes.Item(1).InnerText
            ' Attribute 1, stored as _NivNomen just above, is what the E-level tally below tests.
            ' It must be present and at position 1 for the noun's level to be tallied under the
            ' right code.
            pubVocabularyNom(wordInd)._ThmNomen = xmlNodeListNiv.Item(iCount - 1).Attributes.Item(2).InnerText
            pubVocabularyNom(wordInd)._GrpNomen = xmlNodeListNiv.Item(iCount - 1).Attributes.Item(3).InnerText

            pubVocabularyNom(wordInd)._GerNomen = xmlnodeListNomGer.Item(iCount - 1).InnerText
            pubVocabularyNom(wordInd)._EspNomen = xmlNodeListNomEsp.Item(iCount - 1).InnerText
            pubVocabularyNom(wordInd)._EngNomen = xmlNodeListNomEng.Item(iCount - 1).InnerText
            pubVocabularyNom(wordInd)._FraNomen = xmlNodeListNomFra.Item(iCount - 1).InnerText
            pubVocabularyNom(wordInd)._SpaNomen = xmlNodeListNomSpa.Item(iCount - 1).InnerText
            pubVocabularyNom(wordInd)._ItaNomen = xmlNodeListNomIta.Item(iCount - 1).InnerText
            pubVocabularyNom(wordInd)._PorNomen = xmlNodeListNomPor.Item(iCount - 1).InnerText
            pubVocabularyNom(wordInd)._DanNomen = xmlNodeListNomDan.Item(iCount - 1).InnerText
            pubVocabularyNom(wordInd)._SweNomen = xmlNodeListNomSwe.Item(iCount - 1).InnerText
            pubVocabularyNom(wordInd)._GreNomen = xmlNodeListNomGre.Item(iCount - 1).InnerText
            pubVocabularyNom(wordInd)._RusNomen = xmlNodeListNomRus.Item(iCount - 1).InnerText
            pubVocabularyNom(wordInd)._PolNomen = xmlNodeListNomPol.Item(iCount - 1).InnerText
            pubVocabularyNom(wordInd)._CroNomen = xmlNodeListNomCro.Item(iCount - 1).InnerText
            ' As in every class, _SynNomen and _KonNomen are copied but take no part in the group
            ' check, the size tallies, the E-level tally or the ending check.
            pubVocabularyNom(wordInd)._SynNomen = xmlNodeListNomSyn.Item(iCount - 1).InnerText
            pubVocabularyNom(wordInd)._KonNomen = xmlNodeListNomKon.Item(iCount - 1).InnerText
            ' After this line every field the noun section uses has been read. The checks and
            ' tallies below depend only on the stored entry, not on the XML lists.
            pubVocabularyNom(wordInd)._AnyNomen = xmlNodeListNomAny.Item(iCount - 1).InnerText

            ' Nouns, verbs, adverbs and adjectives also accept an E-prefixed 5-character group
            ' value. Because And binds tighter than Or, the last clause stands on its own: lengths
            ' 11, 17, 23, ... pass whatever the first letter. Lengths such as 10 or 16 fail unless
            ' they fit the 4, 9, 14 rule.
            If pubVocabularyNom(wordInd)._GrpNomen = "-" Or pubVocabularyNom(wordInd)._GrpNomen.Length = 4 Or (pubVocabularyNom(wordInd)._GrpNomen.Length > 4 And ((pubVocabularyNom(wordInd)._GrpNomen.Length - 4) Mod 5) = 0) _
            Or pubVocabularyNom(wordInd)._GrpNomen.StartsWith("E") And pubVocabularyNom(wordInd)._GrpNomen.Length = 5 Or (pubVocabularyNom(wordInd)._GrpNomen.Length > 5 And ((pubVocabularyNom(wordInd)._GrpNomen.Length - 5) Mod 6) = 0) Then
            Else
                ' Only warns; the noun is kept, and its tallies below still count.
                MsgBox("Warning: Length of Group Attribute not correct for Noun Number = " + iCount.ToString + " in " + fileType, vbOKOnly + vbExclamation, "readVocabulary: Checking")
            End If

            ' Esp presence is tested first and feeds slot 0 of both pubSizeNomen and the
            ' pubSizeNiveau row. The noun is already stored, whether or not any of these tests
            ' succeeds.
            If Not pubVocabularyNom(wordInd)._EspNomen = "***" And Not pubVocabularyNom(wordInd)._EspNomen = "###" And Not pubVocabularyNom(wordInd)._EspNomen = "" Then
                ' pubSizeNomen counts noun entries with usable text per language. It can be
                ' smaller than the noun total: for example, 320 nouns of which 15 hold "***" in
                ' Esp add only 305 to slot 0.
                pubSizeNomen(0) = pubSizeNomen(0) + 1
                ' The tally is the same as for pronouns, with 11 as the getNiveau argument for
                ' nouns.
                pubSizeNiveau(getNivInd(getNiveau(11, wordInd)), 0) = pubSizeNiveau(getNivInd(getNiveau(11, wordInd)), 0) + 1
            End If
            If Not pubVocabularyNom(wordInd)._GerNomen = "***" And Not pubVocabularyNom(wordInd)._GerNomen = "###" And Not pubVocabularyNom(wordInd)._GerNomen = "" Then
                pubSizeNomen(1) = pubSizeNomen(1) + 1
                pubSizeNiveau(getNivInd(getNiveau(11, wordInd)), 1) = pubSizeNiveau(getNivInd(getNiveau(11, wordInd)), 1) + 1
            End If
            If Not pubVocabularyNom(wordInd)._EngNomen = "***" And Not pubVocabularyNom(wordInd)._EngNomen = "###" And Not pubVocabularyNom(wordInd)._EngNomen = "" Then
                pubSizeNomen(2) = pubSizeNomen(2) + 1
                pubSizeNiveau(getNivInd(getNiveau(11, wordInd)), 2) = pubSizeNiveau(getNivInd(getNiveau(11, wordInd)), 2) + 1
            End If
            If Not pubVocabularyNom(wordInd)._FraNomen = "***" And Not pubVocabularyNom(wordInd)._FraNomen = "###" And Not pubVocabularyNom(wordInd)._FraNomen = "" Then
                pubSizeNomen(3) = pubSizeNomen(3) + 1
                pubSizeNiveau(getNivInd(getNiveau(11, wordInd)), 3) = pubSizeNiveau(getNivInd(getNiveau(11, wordInd)), 3) + 1
            End If
            If Not pubVocabularyNom(wordInd)._SpaNomen = "***" And Not pubVocabularyNom(wordInd)._SpaNomen = "###" And Not pubVocabularyNom(wordInd)._SpaNomen = "" Then
                pubSizeNomen(4) = pubSizeNomen(4) + 1
                pubSizeNiveau(getNivInd(getNiveau(11, wordInd)), 4) = pubSizeNiveau(getNivInd(getNiveau(11, wordInd)), 4) + 1
            End If
            If Not pubVocabularyNom(wordInd)._ItaNomen = "***" And Not pubVocabularyNom(wordInd)._ItaNomen = "###" And Not pubVocabularyNom(wordInd)._ItaNomen = "" Then
                pubSizeNomen(5) = pubSizeNomen(5) + 1
                pubSizeNiveau(getNivInd(getNiveau(11, wordInd)), 5) = pubSizeNiveau(getNivInd(getNiveau(11, wordInd)), 5) + 1
            End If
            If Not pubVocabularyNom(wordInd)._PorNomen = "***" And Not pubVocabularyNom(wordInd)._PorNomen = "###" And Not pubVocabularyNom(wordInd)._PorNomen = "" Then
                pubSizeNomen(6) = pubSizeNomen(6) + 1
                pubSizeNiveau(getNivInd(getNiveau(11, wordInd)), 6) = pubSizeNiveau(getNivInd(getNiveau(11, wordInd)), 6) + 1
            End If
            If Not pubVocabularyNom(wordInd)._DanNomen = "***" And Not pubVocabularyNom(wordInd)._DanNomen = "###" And Not pubVocabularyNom(wordInd)._DanNomen = "" Then
                pubSizeNomen(7) = pubSizeNomen(7) + 1
                pubSizeNiveau(getNivInd(getNiveau(11, wordInd)), 7) = pubSizeNiveau(getNivInd(getNiveau(11, wordInd)), 7) + 1
            End If
            If Not pubVocabularyNom(wordInd)._SweNomen = "***" And Not pubVocabularyNom(wordInd)._SweNomen = "###" And Not pubVocabularyNom(wordInd)._SweNomen = "" Then
                pubSizeNomen(8) = pubSizeNomen(8) + 1
                pubSizeNiveau(getNivInd(getNiveau(11, wordInd)), 8) = pubSizeNiveau(getNivInd(getNiveau(11, wordInd)), 8) + 1
            End If
            If Not pubVocabularyNom(wordInd)._GreNomen = "***" And Not pubVocabularyNom(wordInd)._GreNomen = "###" And Not pubVocabularyNom(wordInd)._GreNomen = "" Then
                pubSizeNomen(9) = pubSizeNomen(9) + 1
                pubSizeNiveau(getNivInd(getNiveau(11, wordInd)), 9) = pubSizeNiveau(getNivInd(getNiveau(11, wordInd)), 9) + 1
            End If
            If Not pubVocabularyNom(wordInd)._RusNomen = "***" And Not pubVocabularyNom(wordInd)._RusNomen = "###" And Not pubVocabularyNom(wordInd)._RusNomen = "" Then
                pubSizeNomen(10) = pubSizeNomen(10) + 1
                pubSizeNiveau(getNivInd(getNiveau(11, wordInd)), 10) = pubSizeNiveau(getNivInd(getNiveau(11, wordInd)), 10) + 1
            End If
            If Not pubVocabularyNom(wordInd)._PolNomen = "***" And Not pubVocabularyNom(wordInd)._PolNomen = "###" And Not pubVocabularyNom(wordInd)._PolNomen = "" Then
                pubSizeNomen(11) = pubSizeNomen(11) + 1
                pubSizeNiveau(getNivInd(getNiveau(11, wordInd)), 11) = pubSizeNiveau(getNivInd(getNiveau(11, wordInd)), 11) + 1
            End If
            If Not pubVocabularyNom(wordInd)._CroNomen = "***" And Not pubVocabularyNom(wordInd)._CroNomen = "###" And Not pubVocabularyNom(wordInd)._CroNomen = "" Then
                pubSizeNomen(12) = pubSizeNomen(12) + 1
                pubSizeNiveau(getNivInd(getNiveau(11, wordInd)), 12) = pubSizeNiveau(getNivInd(getNiveau(11, wordInd)), 12) + 1
            End If
            ' Any text for a noun is counted in slot 13 of both counters. Like every language
            ' slot, it adds up across all files read.
            If Not pubVocabularyNom(wordInd)._AnyNomen = "***" And Not pubVocabularyNom(wordInd)._AnyNomen = "###" And Not pubVocabularyNom(wordInd)._AnyNomen = "" Then
                pubSizeNomen(13) = pubSizeNomen(13) + 1
                pubSizeNiveau(getNivInd(getNiveau(11, wordInd)), 13) = pubSizeNiveau(getNivInd(getNiveau(11, wordInd)), 13) + 1
            End If

            ' Any level starting with E (case-sensitive) sets pubVocExtAvail(0) to -1 as a marker.
            ' Only the twenty codes below are tallied, so any other E-level sets the marker but
            ' counts in no slot. Only nouns, verbs, adverbs and adjectives feed these tallies.
            If pubVocabularyNom(wordInd)._NivNomen.StartsWith("E") Then
                ' Once set, the marker stays -1 for the rest of the run unless an extra-file
                ' summary replaces it with the sum.
                pubVocExtAvail(0) = -1

                ' Slots 1-20 follow EA, EB, EC, ED, EE, EG, EH, EI, EJ, EK, EL, EM, EP, ER, ES,
                ' ET, EU, EW, EY, EZ. The summary for the extra file prints its labels in this
                ' slot order, so both lists must change together.
                If pubVocabularyNom(wordInd)._NivNomen = "EA" Then
                    ' The code tests are separate Ifs, not ElseIf. Each compares the whole level
                    ' with a different code for equality, so at most one slot rises per noun.
                    pubVocExtAvail(1) = pubVocExtAvail(1) + 1
                End If
                ' A level of exactly EB adds 1 to slot 2. A level such as EBX starts with E and
                ' sets the marker, but fails every equality test and counts in no slot.
                If pubVocabularyNom(wordInd)._NivNomen = "EB" Then
                    pubVocExtAvail(2) = pubVocExtAvail(2) + 1
                End If
                If pubVocabularyNom(wordInd)._NivNomen = "EC" Then
                    pubVocExtAvail(3) = pubVocExtAvail(3) + 1
                End If
                If pubVocabularyNom(wordInd)._NivNomen = "ED" Then
                    pubVocExtAvail(4) = pubVocExtAvail(4) + 1
                End If
                If pubVocabularyNom(wordInd)._NivNomen = "EE" Then
                    pubVocExtAvail(5) = pubVocExtAvail(5) + 1
                End If
                ' No test compares with EF, so slot 6 belongs to EG. The slot numbers run on
                ' consecutively even where the codes skip letters.
                If pubVocabularyNom(wordInd)._NivNomen = "EG" Then
                    pubVocExtAvail(6) = pubVocExtAvail(6) + 1
                End If
                If pubVocabularyNom(wordInd)._NivNomen = "EH" Then
                    pubVocExtAvail(7) = pubVocExtAvail(7) + 1
                End If
                If pubVocabularyNom(wordInd)._NivNomen = "EI" Then
                    pubVocExtAvail(8) = pubVocExtAvail(8) + 1
                End If
                If pubVocabularyNom(wordInd)._NivNomen = "EJ" Then
                    pubVocExtAvail(9) = pubVocExtAvail(9) + 1
                End If
                If pubVocabularyNom(wordInd)._NivNomen = "EK" Then
                    pubVocExtAvail(10) = pubVocExtAvail(10) + 1
                End If
                If pubVocabularyNom(wordInd)._NivNomen = "EL" Then
                    pubVocExtAvail(11) = pubVocExtAvail(11) + 1
                End If
                If pubVocabularyNom(wordInd)._NivNomen = "EM" Then
                    pubVocExtAvail(12) = pubVocExtAvail(12) + 1
                End If
                ' After EM the codes jump to EP, so slot 13 belongs to EP. Inserting a code
                ' between them would shift every later slot and every matching summary label.
                If pubVocabularyNom(wordInd)._NivNomen = "EP" Then
                    pubVocExtAvail(13) = pubVocExtAvail(13) + 1
                End If
                If pubVocabularyNom(wordInd)._NivNomen = "ER" Then
                    pubVocExtAvail(14) = pubVocExtAvail(14) + 1
                End If
                If pubVocabularyNom(wordInd)._NivNomen = "ES" Then
                    pubVocExtAvail(15) = pubVocExtAvail(15) + 1
                End If
                If pubVocabularyNom(wordInd)._NivNomen = "ET" Then
                    pubVocExtAvail(16) = pubVocExtAvail(16) + 1
                End If
                If pubVocabularyNom(wordInd)._NivNomen = "EU" Then
                    pubVocExtAvail(17) = pubVocExtAvail(17) + 1
                End If
                If pubVocabularyNom(wordInd)._NivNomen = "EW" Then
                    pubVocExtAvail(18) = pubVocExtAvail(18) + 1
                End If
                If pubVocabularyNom(wordInd)._NivNomen = "EY" Then
                    pubVocExtAvail(19) = pubVocExtAvail(19) + 1
                End If
                ' EZ is the last code and fills slot 20, the highest index these tallies use.
                ' pubVocExtAvail therefore needs an upper bound of at least 20.
                If pubVocabularyNom(wordInd)._NivNomen = "EZ" Then
                    pubVocExtAvail(20) = pubVocExtAvail(20) + 1
                End If
            End If

            ' The fresh instance must exist before the next Add; the ending check below reads
            ' through the list and does not use this object.
            vocabularyNom = Nothing
            vocabularyNom = New clsVocabularyNom

            ' Only empty text is skipped here, which also keeps Substring from being given a start
            ' index of -1. The placeholders "***" and "###" are not skipped, so they raise this
            ' notice too.
            If Not String.IsNullOrEmpty(pubVocabularyNom(wordInd)._EspNomen) Then
                ' The last character must be o or j; anything else gives an informational notice,
                ' and the entry stays stored.
                If Not pubVocabularyNom(wordInd)._EspNomen.Substring(pubVocabularyNom(wordInd)._EspNomen.Length - 1) = "o" And Not pubVocabularyNom(wordInd)._EspNomen.Substring(pubVocabularyNom(wordInd)._EspNomen.Length - 1) = "j" Then
                    ' The test passes a text ending in o or in j, for example one ending in oj. A
                    ' text ending in any other character, including a trailing space, shows this
                    ' notice once for that noun, and the loop then goes on.
                    MsgBox("Noun No. " & iCount & " does not have the Ending 'o'", vbOKOnly + vbInformation, "readVocabulary")
                End If
            End If

        Next iCount

        ' The strings have already been copied, so the noun lists can be dropped.
        xmlnodeListNomGer = Nothing
        xmlNodeListNomEsp = Nothing
        xmlNodeListNomEng = Nothing
        xmlNodeListNomFra = Nothing
        xmlNodeListNomSpa = Nothing
        xmlNodeListNomIta = Nothing
        xmlNodeListNomPor = Nothing
        xmlNodeListNomDan = Nothing
        xmlNodeListNomSwe = Nothing
        xmlNodeListNomGre = Nothing
        xmlNodeListNomRus = Nothing
        xmlNodeListNomPol = Nothing
        xmlNodeListNomCro = Nothing
        xmlNodeListNomSyn = Nothing
        xmlNodeListNomKon = Nothing
        xmlNodeListNomAny = Nothing

        ' Verbs

        xmlNodeListNiv = xmlDoc.GetElementsByTagName("Verb")
        ' From here until the totals at the end, countVocVerb holds only this file's verb count.
        countVocVerb = xmlNodeListNiv.Count

        ' The verb lists are fetched like all the others. A VerEsp that is present but empty
        ' stores an empty _EspVerb, which skips both the Esp tallies and the ending check.
        xmlnodeListVerGer = xmlDoc.GetElementsByTagName("VerGer")
        xmlNodeListVerEsp = xmlDoc.GetElementsByTagName("VerEsp")
        xmlNodeListVerEng = xmlDoc.GetElementsByTagName("VerEng")
        xmlNodeListVerFra = xmlDoc.GetElementsByTagName("VerFra")
        xmlNodeListVerSpa = xmlDoc.GetElementsByTagName("VerSpa")
        xmlNodeListVerIta = xmlDoc.GetElementsByTagName("VerIta")
        xmlNodeListVerPor = xmlDoc.GetElementsByTagName("VerPor")
        xmlNodeListVerDan = xmlDoc.GetElementsByTagName("VerDan")
        xmlNodeListVerSwe = xmlDoc.GetElementsByTagName("VerSwe")
        xmlNodeListVerGre = xmlDoc.GetElementsByTagName("VerGre")
        xmlNodeListVerRus = xmlDoc.GetElementsByTagName("VerRus")
        xmlNodeListVerPol = xmlDoc.GetElementsByTagName("VerPol")
        xmlNodeListVerCro = xmlDoc.GetElementsByTagName("VerCro")
        xmlNodeListVerSyn = xmlDoc.GetElementsByTagName("VerSyn")
        xmlNodeListVerKon = xmlDoc.GetElementsByTagName("VerKon")
        xmlNodeListVerAny = xmlDoc.GetElementsByTagName("VerAny")

        ' Runs once per Verb element in this file; countVocVerb was just set to that count. A file
        ' without Verb elements leaves every verb counter and tally unchanged.
        For iCount = 1 To countVocVerb

            ' If any read below throws, the verb appended here stays in the list partly filled.
            ' countVocVerb then keeps this file's count instead of the running total, because the
            ' totals are formed only at the end.
            pubVocabularyVer.Add(vocabularyVer)
            ' The slot is the base verb count plus this verb's position in the file.
            wordInd = countVocBasVerb + iCount

            ' _NivVerb feeds the E-level tally below. A Verb element without an attribute at
            ' position 1 throws here, before any of its fields, checks or tallies are written.
            pubVocabularyVer(wordInd)._NivVerb = xmlNodeListNiv.Item(iCount - 1).Attributes.Item(1).InnerText
            pubVocabularyVer(wordInd)._ThmVerb = xmlNodeListNiv.Item(iCount - 1).Attributes.Item(2).InnerText
            pubVocabularyVer(wordInd)._GrpVerb = xmlNodeListNiv.Item(iCount - 1).Attributes.Item(3).InnerText

            pubVocabularyVer(wordInd)._GerVerb = xmlnodeListVerGer.Item(iCount - 1).InnerText
            pubVocabularyVer(wordInd)._EspVerb = xmlNodeListVerEsp.Item(iCount - 1).InnerText
            pubVocabularyVer(wordInd)._EngVerb = xmlNodeListVerEng.Item(iCount - 1).InnerText
            pubVocabularyVer(wordInd)._FraVerb = xmlNodeListVerFra.Item(iCount - 1).InnerText
            pubVocabularyVer(wordInd)._SpaVerb = xmlNodeListVerSpa.Item(iCount - 1).InnerText
            pubVocabularyVer(wordInd)._ItaVerb = xmlNodeListVerIta.Item(iCount - 1).InnerText
            pubVocabularyVer(wordInd)._PorVerb = xmlNodeListVerPor.Item(iCount - 1).InnerText
            pubVocabularyVer(wordInd)._DanVerb = xmlNodeListVerDan.Item(iCount - 1).InnerText
            pubVocabularyVer(wordInd)._SweVerb = xmlNodeListVerSwe.Item(iCount - 1).InnerText
            pubVocabularyVer(wordInd)._GreVerb = xmlNodeListVerGre.Item(iCount - 1).InnerText
            pubVocabularyVer(wordInd)._RusVerb = xmlNodeListVerRus.Item(iCount - 1).InnerText
            pubVocabularyVer(wordInd)._PolVerb = xmlNodeListVerPol.Item(iCount - 1).InnerText
            pubVocabularyVer(wordInd)._CroVerb = xmlNodeListVerCro.Item(iCount - 1).InnerText
            pubVocabularyVer(wordInd)._SynVerb = xmlNodeListVerSyn.Item(iCount - 1).InnerText
            pubVocabularyVer(wordInd)._KonVerb = xmlNodeListVerKon.Item(iCount - 1).InnerText
            ' Once all verb fields are read, four steps follow in a fixed order: the group check,
            ' the size tallies, the E-level tally and the ending check. Each only warns or counts,
            ' and none of them removes the entry.
            pubVocabularyVer(wordInd)._AnyVerb = xmlNodeListVerAny.Item(iCount - 1).InnerText

            ' Same accepted group lengths as for nouns, including 11, 17, ... whatever the first
            ' letter.
            If pubVocabularyVer(wordInd)._GrpVerb = "-" Or pubVocabularyVer(wordInd)._GrpVerb.Length = 4 Or (pubVocabularyVer(wordInd)._GrpVerb.Length > 4 And ((pubVocabularyVer(wordInd)._GrpVerb.Length - 4) Mod 5) = 0) _
            Or pubVocabularyVer(wordInd)._GrpVerb.StartsWith("E") And pubVocabularyVer(wordInd)._GrpVerb.Length = 5 Or (pubVocabularyVer(wordInd)._GrpVerb.Length > 5 And ((pubVocabularyVer(wordInd)._GrpVerb.Length - 5) Mod 6) = 0) Then
            Else
                ' A 5-character group value passes only through the StartsWith clause. E followed
                ' by four characters passes, while the same length starting with any other letter
                ' reaches this warning.
                MsgBox("Warning: Length of Group Attribute not correct for Verb Number = " + iCount.ToString + " in " + fileType, vbOKOnly + vbExclamation, "readVocabulary: Checking")
            End If

            ' The same presence rule and counter slot order as for pronouns apply.
            If Not pubVocabularyVer(wordInd)._EspVerb = "***" And Not pubVocabularyVer(wordInd)._EspVerb = "###" And Not pubVocabularyVer(wordInd)._EspVerb = "" Then
                ' pubSizeVerb counts verb entries per language over every file read so far. Slot 0
                ' rises once for each verb whose Esp text is neither a placeholder nor empty.
                pubSizeVerb(0) = pubSizeVerb(0) + 1
                ' 20 is the getNiveau argument for verbs. The row is computed twice per increment
                ' and must come out the same both times.
                pubSizeNiveau(getNivInd(getNiveau(20, wordInd)), 0) = pubSizeNiveau(getNivInd(getNiveau(20, wordInd)), 0) + 1
            End If
            ' Ger presence uses the same three-way test. A verb with usable Esp text but "###" in
            ' Ger raises slot 0 and leaves slot 1 unchanged.
            If Not pubVocabularyVer(wordInd)._GerVerb = "***" And Not pubVocabularyVer(wordInd)._GerVerb = "###" And Not pubVocabularyVer(wordInd)._GerVerb = "" Then
                pubSizeVerb(1) = pubSizeVerb(1) + 1
                pubSizeNiveau(getNivInd(getNiveau(20, wordInd)), 1) = pubSizeNiveau(getNivInd(getNiveau(20, wordInd)), 1) + 1
            End If
            If Not pubVocabularyVer(wordInd)._EngVerb = "***" And Not pubVocabularyVer(wordInd)._EngVerb = "###" And Not pubVocabularyVer(wordInd)._EngVerb = "" Then
                pubSizeVerb(2) = pubSizeVerb(2) + 1
                pubSizeNiveau(getNivInd(getNiveau(20, wordInd)), 2) = pubSizeNiveau(getNivInd(getNiveau(20, wordInd)), 2) + 1
            End If
            If Not pubVocabularyVer(wordInd)._FraVerb = "***" And Not pubVocabularyVer(wordInd)._FraVerb = "###" And Not pubVocabularyVer(wordInd)._FraVerb = "" Then
                pubSizeVerb(3) = pubSizeVerb(3) + 1
                pubSizeNiveau(getNivInd(getNiveau(20, wordInd)), 3) = pubSizeNiveau(getNivInd(getNiveau(20, wordInd)), 3) + 1
            End If
            If Not pubVocabularyVer(wordInd)._SpaVerb = "***" And Not pubVocabularyVer(wordInd)._SpaVerb = "###" And Not pubVocabularyVer(wordInd)._SpaVerb = "" Then
                pubSizeVerb(4) = pubSizeVerb(4) + 1
                pubSizeNiveau(getNivInd(getNiveau(20, wordInd)), 4) = pubSizeNiveau(getNivInd(getNiveau(20, wordInd)), 4) + 1
            End If
            If Not pubVocabularyVer(wordInd)._ItaVerb = "***" And Not pubVocabularyVer(wordInd)._ItaVerb = "###" And Not pubVocabularyVer(wordInd)._ItaVerb = "" Then
                pubSizeVerb(5) = pubSizeVerb(5) + 1
                pubSizeNiveau(getNivInd(getNiveau(20, wordInd)), 5) = pubSizeNiveau(getNivInd(getNiveau(20, wordInd)), 5) + 1
            End If
            If Not pubVocabularyVer(wordInd)._PorVerb = "***" And Not pubVocabularyVer(wordInd)._PorVerb = "###" And Not pubVocabularyVer(wordInd)._PorVerb = "" Then
                pubSizeVerb(6) = pubSizeVerb(6) + 1
                pubSizeNiveau(getNivInd(getNiveau(20, wordInd)), 6) = pubSizeNiveau(getNivInd(getNiveau(20, wordInd)), 6) + 1
            End If
            If Not pubVocabularyVer(wordInd)._DanVerb = "***" And Not pubVocabularyVer(wordInd)._DanVerb = "###" And Not pubVocabularyVer(wordInd)._DanVerb = "" Then
                pubSizeVerb(7) = pubSizeVerb(7) + 1
                pubSizeNiveau(getNivInd(getNiveau(20, wordInd)), 7) = pubSizeNiveau(getNivInd(getNiveau(20, wordInd)), 7) + 1
            End If
            If Not pubVocabularyVer(wordInd)._SweVerb = "***" And Not pubVocabularyVer(wordInd)._SweVerb = "###" And Not pubVocabularyVer(wordInd)._SweVerb = "" Then
                pubSizeVerb(8) = pubSizeVerb(8) + 1
                pubSizeNiveau(getNivInd(getNiveau(20, wordInd)), 8) = pubSizeNiveau(getNivInd(getNiveau(20, wordInd)), 8) + 1
            End If
            If Not pubVocabularyVer(wordInd)._GreVerb = "***" And Not pubVocabularyVer(wordInd)._GreVerb = "###" And Not pubVocabularyVer(wordInd)._GreVerb = "" Then
                pubSizeVerb(9) = pubSizeVerb(9) + 1
                pubSizeNiveau(getNivInd(getNiveau(20, wordInd)), 9) = pubSizeNiveau(getNivInd(getNiveau(20, wordInd)), 9) + 1
            End If
            If Not pubVocabularyVer(wordInd)._RusVerb = "***" And Not pubVocabularyVer(wordInd)._RusVerb = "###" And Not pubVocabularyVer(wordInd)._RusVerb = "" Then
                pubSizeVerb(10) = pubSizeVerb(10) + 1
                pubSizeNiveau(getNivInd(getNiveau(20, wordInd)), 10) = pubSizeNiveau(getNivInd(getNiveau(20, wordInd)), 10) + 1
            End If
            If Not pubVocabularyVer(wordInd)._PolVerb = "***" And Not pubVocabularyVer(wordInd)._PolVerb = "###" And Not pubVocabularyVer(wordInd)._PolVerb = "" Then
                pubSizeVerb(11) = pubSizeVerb(11) + 1
                pubSizeNiveau(getNivInd(getNiveau(20, wordInd)), 11) = pubSizeNiveau(getNivInd(getNiveau(20, wordInd)), 11) + 1
            End If
            If Not pubVocabularyVer(wordInd)._CroVerb = "***" And Not pubVocabularyVer(wordInd)._CroVerb = "###" And Not pubVocabularyVer(wordInd)._CroVerb = "" Then
                pubSizeVerb(12) = pubSizeVerb(12) + 1
                pubSizeNiveau(getNivInd(getNiveau(20, wordInd)), 12) = pubSizeNiveau(getNivInd(getNiveau(20, wordInd)), 12) + 1
            End If
            ' This is the last verb size tally, slot 13, from _AnyVerb. After it, verbs go on to
            ' the E-level codes, whose slots nouns, verbs, adverbs and adjectives share.
            If Not pubVocabularyVer(wordInd)._AnyVerb = "***" And Not pubVocabularyVer(wordInd)._AnyVerb = "###" And Not pubVocabularyVer(wordInd)._AnyVerb = "" Then
                pubSizeVerb(13) = pubSizeVerb(13) + 1
                pubSizeNiveau(getNivInd(getNiveau(20, wordInd)), 13) = pubSizeNiveau(getNivInd(getNiveau(20, wordInd)), 13) + 1
            End If

            ' Verb E-levels feed the same slots 1-20 as nouns, so the summary mixes the two
            ' classes.
            If pubVocabularyVer(wordInd)._NivVerb.StartsWith("E") Then
                ' Setting the marker again when it is already -1 changes nothing. The assignment
                ' is simply repeated for every verb with an E-level.
                pubVocExtAvail(0) = -1

                ' Verb codes are compared in the same order as noun codes. A verb at level EA and
                ' a noun at level EA both end up in slot 1.
                If pubVocabularyVer(wordInd)._NivVerb = "EA" Then
                    pubVocExtAvail(1) = pubVocExtAvail(1) + 1
                End If
                If pubVocabularyVer(wordInd)._NivVerb = "EB" Then
                    pubVocExtAvail(2) = pubVocExtAvail(2) + 1
                End If
                If pubVocabularyVer(wordInd)._NivVerb = "EC" Then
                    pubVocExtAvail(3) = pubVocExtAvail(3) + 1
                End If
                If pubVocabularyVer(wordInd)._NivVerb = "ED" Then
                    pubVocExtAvail(4) = pubVocExtAvail(4) + 1
                End If
                If pubVocabularyVer(wordInd)._NivVerb = "EE" Then
                    pubVocExtAvail(5) = pubVocExtAvail(5) + 1
                End If
                If pubVocabularyVer(wordInd)._NivVerb = "EG" Then
                    pubVocExtAvail(6) = pubVocExtAvail(6) + 1
                End If
                If pubVocabularyVer(wordInd)._NivVerb = "EH" Then
                    pubVocExtAvail(7) = pubVocExtAvail(7) + 1
                End If
                If pubVocabularyVer(wordInd)._NivVerb = "EI" Then
                    pubVocExtAvail(8) = pubVocExtAvail(8) + 1
                End If
                If pubVocabularyVer(wordInd)._NivVerb = "EJ" Then
                    pubVocExtAvail(9) = pubVocExtAvail(9) + 1
                End If
                If pubVocabularyVer(wordInd)._NivVerb = "EK" Then
                    pubVocExtAvail(10) = pubVocExtAvail(10) + 1
                End If
                If pubVocabularyVer(wordInd)._NivVerb = "EL" Then
                    pubVocExtAvail(11) = pubVocExtAvail(11) + 1
                End If
                If pubVocabularyVer(wordInd)._NivVerb = "EM" Then
                    pubVocExtAvail(12) = pubVocExtAvail(12) + 1
                End If
                If pubVocabularyVer(wordInd)._NivVerb = "EP" Then
                    pubVocExtAvail(13) = pubVocExtAvail(13) + 1
                End If
                If pubVocabularyVer(wordInd)._NivVerb = "ER" Then
                    pubVocExtAvail(14) = pubVocExtAvail(14) + 1
                End If
                If pubVocabularyVer(wordInd)._NivVerb = "ES" Then
                    pubVocExtAvail(15) = pubVocExtAvail(15) + 1
                End If
                If pubVocabularyVer(wordInd)._NivVerb = "ET" Then
                    pubVocExtAvail(16) = pubVocExtAvail(16) + 1
                End If
                If pubVocabularyVer(wordInd)._NivVerb = "EU" Then
                    pubVocExtAvail(17) = pubVocExtAvail(17) + 1
                End If
                If pubVocabularyVer(wordInd)._NivVerb = "EW" Then
                    pubVocExtAvail(18) = pubVocExtAvail(18) + 1
                End If
                If pubVocabularyVer(wordInd)._NivVerb = "EY" Then
                    pubVocExtAvail(19) = pubVocExtAvail(19) + 1
                End If
                If pubVocabularyVer(wordInd)._NivVerb = "EZ" Then
                    pubVocExtAvail(20) = pubVocExtAvail(20) + 1
                End If
            End If

            ' Needed before the next Add so that two verb slots never share one object.
            vocabularyVer = Nothing
            vocabularyVer = New clsVocabularyVer

            ' The ending check runs after the holder object was replaced; it reads the stored
            ' entry through the list, so that order does no harm.
            If Not String.IsNullOrEmpty(pubVocabularyVer(wordInd)._EspVerb) Then
                ' The last character of the Esperanto verb must be i. The check is informational
                ' only, and placeholders also trigger it.
                If Not pubVocabularyVer(wordInd)._EspVerb.Substring(pubVocabularyVer(wordInd)._EspVerb.Length - 1) = "i" Then
                    ' iCount is the verb's position among this file's Verb elements, counted from
                    ' 1. The number can be matched to the file without knowing how many verbs
                    ' earlier calls loaded.
                    MsgBox("Verb No. " & iCount & " does not have the Ending 'i'", vbOKOnly + vbInformation, "readVocabulary")
                End If
            End If

        Next iCount

        ' The verb lists are released after the loop, as for every class. Only xmlNodeListNiv,
        ' reassigned in the next section, and xmlDoc still refer to the document.
        xmlnodeListVerGer = Nothing
        xmlNodeListVerEsp = Nothing
        xmlNodeListVerEng = Nothing
        xmlNodeListVerFra = Nothing
        xmlNodeListVerSpa = Nothing
        xmlNodeListVerIta = Nothing
        xmlNodeListVerPor = Nothing
        xmlNodeListVerDan = Nothing
        xmlNodeListVerSwe = Nothing
        xmlNodeListVerGre = Nothing
        xmlNodeListVerRus = Nothing
        xmlNodeListVerPol = Nothing
        xmlNodeListVerCro = Nothing
        xmlNodeListVerSyn = Nothing
        xmlNodeListVerKon = Nothing
        xmlNodeListVerAny = Nothing

        ' Adverbs

        xmlNodeListNiv = xmlDoc.GetElementsByTagName("Adverb")
        ' From here until the totals at the end, countVocAdverb holds only this file's adverb
        ' count.
        countVocAdverb = xmlNodeListNiv.Count

        ' The adverb lists AdvGer to AdvAny are paired with the n-th Adverb element by position,
        ' under the same rule as the other classes.
        xmlnodeListAdvGer = xmlDoc.GetElementsByTagName("AdvGer")
        xmlNodeListAdvEsp = xmlDoc.GetElementsByTagName("AdvEsp")
        xmlNodeListAdvEng = xmlDoc.GetElementsByTagName("AdvEng")
        xmlNodeListAdvFra = xmlDoc.GetElementsByTagName("AdvFra")
        xmlNodeListAdvSpa = xmlDoc.GetElementsByTagName("AdvSpa")
        xmlNodeListAdvIta = xmlDoc.GetElementsByTagName("AdvIta")
        xmlNodeListAdvPor = xmlDoc.GetElementsByTagName("AdvPor")
        xmlNodeListAdvDan = xmlDoc.GetElementsByTagName("AdvDan")
        xmlNodeListAdvSwe = xmlDoc.GetElementsByTagName("AdvSwe")
        xmlNodeListAdvGre = xmlDoc.GetElementsByTagName("AdvGre")
        xmlNodeListAdvRus = xmlDoc.GetElementsByTagName("AdvRus")
        xmlNodeListAdvPol = xmlDoc.GetElementsByTagName("AdvPol")
        xmlNodeListAdvCro = xmlDoc.GetElementsByTagName("AdvCro")
        xmlNodeListAdvSyn = xmlDoc.GetElementsByTagName("AdvSyn")
        xmlNodeListAdvKon = xmlDoc.GetElementsByTagName("AdvKon")
        xmlNodeListAdvAny = xmlDoc.GetElementsByTagName("AdvAny")

        ' Adverbs get no ending check, unlike nouns, verbs and adjectives.
        For iCount = 1 To countVocAdverb

            ' Appends the holder for this adverb. Its fields are then written through slot
            ' countVocBasAdverb + iCount.
            pubVocabularyAdv.Add(vocabularyAdv)
            ' Example: with 90 adverbs from earlier calls, the first adverb of this file goes to
            ' slot 91 and the fifth to slot 95.
            wordInd = countVocBasAdverb + iCount

            ' _NivAdverb feeds the adverb E-level tally below, which uses the same twenty codes
            ' and slots as the nouns and verbs.
            pubVocabularyAdv(wordInd)._NivAdverb = xmlNodeListNiv.Item(iCount - 1).Attributes.Item(1).InnerText
            pubVocabularyAdv(wordInd)._ThmAdverb = xmlNodeListNiv.Item(iCount - 1).Attributes.Item(2).InnerText
            pubVocabularyAdv(wordInd)._GrpAdverb = xmlNodeListNiv.Item(iCount - 1).Attributes.Item(3).InnerText

            pubVocabularyAdv(wordInd)._GerAdverb = xmlnodeListAdvGer.Item(iCount - 1).InnerText
            pubVocabularyAdv(wordInd)._EspAdverb = xmlNodeListAdvEsp.Item(iCount - 1).InnerText
            pubVocabularyAdv(wordInd)._EngAdverb = xmlNodeListAdvEng.Item(iCount - 1).InnerText
            pubVocabularyAdv(wordInd)._FraAdverb = xmlNodeListAdvFra.Item(iCount - 1).InnerText
            pubVocabularyAdv(wordInd)._SpaAdverb = xmlNodeListAdvSpa.Item(iCount - 1).InnerText
            pubVocabularyAdv(wordInd)._ItaAdverb = xmlNodeListAdvIta.Item(iCount - 1).InnerText
            pubVocabularyAdv(wordInd)._PorAdverb = xmlNodeListAdvPor.Item(iCount - 1).InnerText
            pubVocabularyAdv(wordInd)._DanAdverb = xmlNodeListAdvDan.Item(iCount - 1).InnerText
            pubVocabularyAdv(wordInd)._SweAdverb = xmlNodeListAdvSwe.Item(iCount - 1).InnerText
            pubVocabularyAdv(wordInd)._GreAdverb = xmlNodeListAdvGre.Item(iCount - 1).InnerText
            pubVocabularyAdv(wordInd)._RusAdverb = xmlNodeListAdvRus.Item(iCount - 1).InnerText
            pubVocabularyAdv(wordInd)._PolAdverb = xmlNodeListAdvPol.Item(iCount - 1).InnerText
            pubVocabularyAdv(wordInd)._CroAdverb = xmlNodeListAdvCro.Item(iCount - 1).InnerText
            pubVocabularyAdv(wordInd)._SynAdverb = xmlNodeListAdvSyn.Item(iCount - 1).InnerText
            pubVocabularyAdv(wordInd)._KonAdverb = xmlNodeListAdvKon.Item(iCount - 1).InnerText
            pubVocabularyAdv(wordInd)._AnyAdverb = xmlNodeListAdvAny.Item(iCount - 1).InnerText

            ' Same accepted group lengths as for nouns and verbs.
            If pubVocabularyAdv(wordInd)._GrpAdverb = "-" Or pubVocabularyAdv(wordInd)._GrpAdverb.Length = 4 Or (pubVocabularyAdv(wordInd)._GrpAdverb.Length > 4 And ((pubVocabularyAdv(wordInd)._GrpAdverb.Length - 4) Mod 5) = 0) _
            Or pubVocabularyAdv(wordInd)._GrpAdverb.StartsWith("E") And pubVocabularyAdv(wordInd)._GrpAdverb.Length = 5 Or (pubVocabularyAdv(wordInd)._GrpAdverb.Length > 5 And ((pubVocabularyAdv(wordInd)._GrpAdverb.Length - 5) Mod 6) = 0) Then
            Else
                ' Adverbs use the extended rule, so a 5-character group value starting with E
                ' passes here. Prepositions, particles, junctions, expressions and cooccurrences
                ' do not accept it.
                MsgBox("Warning: Length of Group Attribute not correct for Adverb Number = " + iCount.ToString + " in " + fileType, vbOKOnly + vbExclamation, "readVocabulary: Checking")
            End If

            ' pubSizeAdverb slot 0 counts adverbs with usable Esp text. The pubSizeNiveau row is
            ' chosen through getNiveau with 60 and this adverb's index.
            If Not pubVocabularyAdv(wordInd)._EspAdverb = "***" And Not pubVocabularyAdv(wordInd)._EspAdverb = "###" And Not pubVocabularyAdv(wordInd)._EspAdverb = "" Then
                pubSizeAdverb(0) = pubSizeAdverb(0) + 1
                ' 60 is the getNiveau argument for adverbs; the counter slot order is the same as
                ' for pronouns.
                pubSizeNiveau(getNivInd(getNiveau(60, wordInd)), 0) = pubSizeNiveau(getNivInd(getNiveau(60, wordInd)), 0) + 1
            End If
            If Not pubVocabularyAdv(wordInd)._GerAdverb = "***" And Not pubVocabularyAdv(wordInd)._GerAdverb = "###" And Not pubVocabularyAdv(wordInd)._GerAdverb = "" Then
                pubSizeAdverb(1) = pubSizeAdverb(1) + 1
                pubSizeNiveau(getNivInd(getNiveau(60, wordInd)), 1) = pubSizeNiveau(getNivInd(getNiveau(60, wordInd)), 1) + 1
            End If
            If Not pubVocabularyAdv(wordInd)._EngAdverb = "***" And Not pubVocabularyAdv(wordInd)._EngAdverb = "###" And Not pubVocabularyAdv(wordInd)._EngAdverb = "" Then
                pubSizeAdverb(2) = pubSizeAdverb(2) + 1
                pubSizeNiveau(getNivInd(getNiveau(60, wordInd)), 2) = pubSizeNiveau(getNivInd(getNiveau(60, wordInd)), 2) + 1
            End If
            If Not pubVocabularyAdv(wordInd)._FraAdverb = "***" And Not pubVocabularyAdv(wordInd)._FraAdverb = "###" And Not pubVocabularyAdv(wordInd)._FraAdverb = "" Then
                pubSizeAdverb(3) = pubSizeAdverb(3) + 1
                pubSizeNiveau(getNivInd(getNiveau(60, wordInd)), 3) = pubSizeNiveau(getNivInd(getNiveau(60, wordInd)), 3) + 1
            End If
            If Not pubVocabularyAdv(wordInd)._SpaAdverb = "***" And Not pubVocabularyAdv(wordInd)._SpaAdverb = "###" And Not pubVocabularyAdv(wordInd)._SpaAdverb = "" Then
                pubSizeAdverb(4) = pubSizeAdverb(4) + 1
                pubSizeNiveau(getNivInd(getNiveau(60, wordInd)), 4) = pubSizeNiveau(getNivInd(getNiveau(60, wordInd)), 4) + 1
            End If
            If Not pubVocabularyAdv(wordInd)._ItaAdverb = "***" And Not pubVocabularyAdv(wordInd)._ItaAdverb = "###" And Not pubVocabularyAdv(wordInd)._ItaAdverb = "" Then
                pubSizeAdverb(5) = pubSizeAdverb(5) + 1
                pubSizeNiveau(getNivInd(getNiveau(60, wordInd)), 5) = pubSizeNiveau(getNivInd(getNiveau(60, wordInd)), 5) + 1
            End If
            If Not pubVocabularyAdv(wordInd)._PorAdverb = "***" And Not pubVocabularyAdv(wordInd)._PorAdverb = "###" And Not pubVocabularyAdv(wordInd)._PorAdverb = "" Then
                pubSizeAdverb(6) = pubSizeAdverb(6) + 1
                pubSizeNiveau(getNivInd(getNiveau(60, wordInd)), 6) = pubSizeNiveau(getNivInd(getNiveau(60, wordInd)), 6) + 1
            End If
            If Not pubVocabularyAdv(wordInd)._DanAdverb = "***" And Not pubVocabularyAdv(wordInd)._DanAdverb = "###" And Not pubVocabularyAdv(wordInd)._DanAdverb = "" Then
                pubSizeAdverb(7) = pubSizeAdverb(7) + 1
                pubSizeNiveau(getNivInd(getNiveau(60, wordInd)), 7) = pubSizeNiveau(getNivInd(getNiveau(60, wordInd)), 7) + 1
            End If
            If Not pubVocabularyAdv(wordInd)._SweAdverb = "***" And Not pubVocabularyAdv(wordInd)._SweAdverb = "###" And Not pubVocabularyAdv(wordInd)._SweAdverb = "" Then
                pubSizeAdverb(8) = pubSizeAdverb(8) + 1
                pubSizeNiveau(getNivInd(getNiveau(60, wordInd)), 8) = pubSizeNiveau(getNivInd(getNiveau(60, wordInd)), 8) + 1
            End If
            If Not pubVocabularyAdv(wordInd)._GreAdverb = "***" And Not pubVocabularyAdv(wordInd)._GreAdverb = "###" And Not pubVocabularyAdv(wordInd)._GreAdverb = "" Then
                pubSizeAdverb(9) = pubSizeAdverb(9) + 1
                pubSizeNiveau(getNivInd(getNiveau(60, wordInd)), 9) = pubSizeNiveau(getNivInd(getNiveau(60, wordInd)), 9) + 1
            End If
            If Not pubVocabularyAdv(wordInd)._RusAdverb = "***" And Not pubVocabularyAdv(wordInd)._RusAdverb = "###" And Not pubVocabularyAdv(wordInd)._RusAdverb = "" Then
                pubSizeAdverb(10) = pubSizeAdverb(10) + 1
                pubSizeNiveau(getNivInd(getNiveau(60, wordInd)), 10) = pubSizeNiveau(getNivInd(getNiveau(60, wordInd)), 10) + 1
            End If
            If Not pubVocabularyAdv(wordInd)._PolAdverb = "***" And Not pubVocabularyAdv(wordInd)._PolAdverb = "###" And Not pubVocabularyAdv(wordInd)._PolAdverb = "" Then
                pubSizeAdverb(11) = pubSizeAdverb(11) + 1
                pubSizeNiveau(getNivInd(getNiveau(60, wordInd)), 11) = pubSizeNiveau(getNivInd(getNiveau(60, wordInd)), 11) + 1
            End If
            If Not pubVocabularyAdv(wordInd)._CroAdverb = "***" And Not pubVocabularyAdv(wordInd)._CroAdverb = "###" And Not pubVocabularyAdv(wordInd)._CroAdverb = "" Then
                pubSizeAdverb(12) = pubSizeAdverb(12) + 1
                pubSizeNiveau(getNivInd(getNiveau(60, wordInd)), 12) = pubSizeNiveau(getNivInd(getNiveau(60, wordInd)), 12) + 1
            End If
            If Not pubVocabularyAdv(wordInd)._AnyAdverb = "***" And Not pubVocabularyAdv(wordInd)._AnyAdverb = "###" And Not pubVocabularyAdv(wordInd)._AnyAdverb = "" Then
                pubSizeAdverb(13) = pubSizeAdverb(13) + 1
                pubSizeNiveau(getNivInd(getNiveau(60, wordInd)), 13) = pubSizeNiveau(getNivInd(getNiveau(60, wordInd)), 13) + 1
            End If

            ' Adverb E-levels feed the same slots 1-20.
            If pubVocabularyAdv(wordInd)._NivAdverb.StartsWith("E") Then
                ' An adverb with an E-level sets the same marker as nouns and verbs, so the marker
                ' alone does not show which class supplied the level.
                pubVocExtAvail(0) = -1

                ' Adverb codes add to the same slots as noun and verb codes. For example, two
                ' nouns and one adverb at level EA raise slot 1 by 3 in total.
                If pubVocabularyAdv(wordInd)._NivAdverb = "EA" Then
                    pubVocExtAvail(1) = pubVocExtAvail(1) + 1
                End If
                If pubVocabularyAdv(wordInd)._NivAdverb = "EB" Then
                    pubVocExtAvail(2) = pubVocExtAvail(2) + 1
                End If
                If pubVocabularyAdv(wordInd)._NivAdverb = "EC" Then
                    pubVocExtAvail(3) = pubVocExtAvail(3) + 1
                End If
                If pubVocabularyAdv(wordInd)._NivAdverb = "ED" Then
                    pubVocExtAvail(4) = pubVocExtAvail(4) + 1
                End If
                If pubVocabularyAdv(wordInd)._NivAdverb = "EE" Then
                    pubVocExtAvail(5) = pubVocExtAvail(5) + 1
                End If
                If pubVocabularyAdv(wordInd)._NivAdverb = "EG" Then
                    pubVocExtAvail(6) = pubVocExtAvail(6) + 1
                End If
                If pubVocabularyAdv(wordInd)._NivAdverb = "EH" Then
                    pubVocExtAvail(7) = pubVocExtAvail(7) + 1
                End If
                If pubVocabularyAdv(wordInd)._NivAdverb = "EI" Then
                    pubVocExtAvail(8) = pubVocExtAvail(8) + 1
                End If
                If pubVocabularyAdv(wordInd)._NivAdverb = "EJ" Then
                    pubVocExtAvail(9) = pubVocExtAvail(9) + 1
                End If
                If pubVocabularyAdv(wordInd)._NivAdverb = "EK" Then
                    pubVocExtAvail(10) = pubVocExtAvail(10) + 1
                End If
                If pubVocabularyAdv(wordInd)._NivAdverb = "EL" Then
                    pubVocExtAvail(11) = pubVocExtAvail(11) + 1
                End If
                If pubVocabularyAdv(wordInd)._NivAdverb = "EM" Then
                    pubVocExtAvail(12) = pubVocExtAvail(12) + 1
                End If
                If pubVocabularyAdv(wordInd)._NivAdverb = "EP" Then
                    pubVocExtAvail(13) = pubVocExtAvail(13) + 1
                End If
                If pubVocabularyAdv(wordInd)._NivAdverb = "ER" Then
                    pubVocExtAvail(14) = pubVocExtAvail(14) + 1
                End If
                If pubVocabularyAdv(wordInd)._NivAdverb = "ES" Then
                    pubVocExtAvail(15) = pubVocExtAvail(15) + 1
                End If
                If pubVocabularyAdv(wordInd)._NivAdverb = "ET" Then
                    pubVocExtAvail(16) = pubVocExtAvail(16) + 1
                End If
                If pubVocabularyAdv(wordInd)._NivAdverb = "EU" Then
                    pubVocExtAvail(17) = pubVocExtAvail(17) + 1
                End If
                If pubVocabularyAdv(wordInd)._NivAdverb = "EW" Then
                    pubVocExtAvail(18) = pubVocExtAvail(18) + 1
                End If
                If pubVocabularyAdv(wordInd)._NivAdverb = "EY" Then
                    pubVocExtAvail(19) = pubVocExtAvail(19) + 1
                End If
                If pubVocabularyAdv(wordInd)._NivAdverb = "EZ" Then
                    pubVocExtAvail(20) = pubVocExtAvail(20) + 1
                End If
            End If

            ' Needed before the next Add so that two adverb slots never share one object.
            vocabularyAdv = Nothing
            vocabularyAdv = New clsVocabularyAdv

        Next iCount

        ' The adverb lists are released here. Unlike the noun and verb loops, the adverb loop had
        ' no ending check to run after its holder was replaced.
        xmlnodeListAdvGer = Nothing
        xmlNodeListAdvEsp = Nothing
        xmlNodeListAdvEng = Nothing
        xmlNodeListAdvFra = Nothing
        xmlNodeListAdvSpa = Nothing
        xmlNodeListAdvIta = Nothing
        xmlNodeListAdvPor = Nothing
        xmlNodeListAdvDan = Nothing
        xmlNodeListAdvSwe = Nothing
        xmlNodeListAdvGre = Nothing
        xmlNodeListAdvRus = Nothing
        xmlNodeListAdvPol = Nothing
        xmlNodeListAdvCro = Nothing
        xmlNodeListAdvSyn = Nothing
        xmlNodeListAdvKon = Nothing
        xmlNodeListAdvAny = Nothing

        ' Adjectives

        xmlNodeListNiv = xmlDoc.GetElementsByTagName("Adjektiv")
        ' From here until the totals at the end, countVocAdjective holds only this file's
        ' adjective count.
        countVocAdjective = xmlNodeListNiv.Count

        ' The adjective lists AdjGer to AdjAny are paired with the n-th Adjektiv element by
        ' position.
        xmlnodeListAdjGer = xmlDoc.GetElementsByTagName("AdjGer")
        xmlNodeListAdjEsp = xmlDoc.GetElementsByTagName("AdjEsp")
        xmlNodeListAdjEng = xmlDoc.GetElementsByTagName("AdjEng")
        xmlNodeListAdjFra = xmlDoc.GetElementsByTagName("AdjFra")
        xmlNodeListAdjSpa = xmlDoc.GetElementsByTagName("AdjSpa")
        xmlNodeListAdjIta = xmlDoc.GetElementsByTagName("AdjIta")
        xmlNodeListAdjPor = xmlDoc.GetElementsByTagName("AdjPor")
        xmlNodeListAdjDan = xmlDoc.GetElementsByTagName("AdjDan")
        xmlNodeListAdjSwe = xmlDoc.GetElementsByTagName("AdjSwe")
        xmlNodeListAdjGre = xmlDoc.GetElementsByTagName("AdjGre")
        xmlNodeListAdjRus = xmlDoc.GetElementsByTagName("AdjRus")
        xmlNodeListAdjPol = xmlDoc.GetElementsByTagName("AdjPol")
        xmlNodeListAdjCro = xmlDoc.GetElementsByTagName("AdjCro")
        xmlNodeListAdjSyn = xmlDoc.GetElementsByTagName("AdjSyn")
        xmlNodeListAdjKon = xmlDoc.GetElementsByTagName("AdjKon")
        xmlNodeListAdjAny = xmlDoc.GetElementsByTagName("AdjAny")

        ' Adjectives are appended after the base count of adjectives, which is independent of the
        ' adverb base.
        For iCount = 1 To countVocAdjective

            ' Appends the adjective holder. If a read below fails, this adjective stays in the
            ' list and countVocAdjective keeps this file's count instead of the running total.
            pubVocabularyAdj.Add(vocabularyAdj)
            ' Example: with 700 adjectives already loaded, the tenth Adjektiv of this file fills
            ' slot 710.
            wordInd = countVocBasAdjective + iCount

            ' _NivAdjective feeds the adjective E-level tally further down. It is the last class
            ' whose level is tested for codes.
            pubVocabularyAdj(wordInd)._NivAdjective = xmlNodeListNiv.Item(iCount - 1).Attributes.Item(1).InnerText
            pubVocabularyAdj(wordInd)._ThmAdjective = xmlNodeListNiv.Item(iCount - 1).Attributes.Item(2).InnerText
            pubVocabularyAdj(wordInd)._GrpAdjective = xmlNodeListNiv.Item(iCount - 1).Attributes.Item(3).InnerText

            pubVocabularyAdj(wordInd)._GerAdjective = xmlnodeListAdjGer.Item(iCount - 1).InnerText
            pubVocabularyAdj(wordInd)._EspAdjective = xmlNodeListAdjEsp.Item(iCount - 1).InnerText
            pubVocabularyAdj(wordInd)._EngAdjective = xmlNodeListAdjEng.Item(iCount - 1).InnerText
            pubVocabularyAdj(wordInd)._FraAdjective = xmlNodeListAdjFra.Item(iCount - 1).InnerText
            pubVocabularyAdj(wordInd)._SpaAdjective = xmlNodeListAdjSpa.Item(iCount - 1).InnerText
            pubVocabularyAdj(wordInd)._ItaAdjective = xmlNodeListAdjIta.Item(iCount - 1).InnerText
            pubVocabularyAdj(wordInd)._PorAdjective = xmlNodeListAdjPor.Item(iCount - 1).InnerText
            pubVocabularyAdj(wordInd)._DanAdjective = xmlNodeListAdjDan.Item(iCount - 1).InnerText
            pubVocabularyAdj(wordInd)._SweAdjective = xmlNodeListAdjSwe.Item(iCount - 1).InnerText
            pubVocabularyAdj(wordInd)._GreAdjective = xmlNodeListAdjGre.Item(iCount - 1).InnerText
            pubVocabularyAdj(wordInd)._RusAdjective = xmlNodeListAdjRus.Item(iCount - 1).InnerText
            pubVocabularyAdj(wordInd)._PolAdjective = xmlNodeListAdjPol.Item(iCount - 1).InnerText
            pubVocabularyAdj(wordInd)._CroAdjective = xmlNodeListAdjCro.Item(iCount - 1).InnerText
            pubVocabularyAdj(wordInd)._SynAdjective = xmlNodeListAdjSyn.Item(iCount - 1).InnerText
            pubVocabularyAdj(wordInd)._KonAdjective = xmlNodeListAdjKon.Item(iCount - 1).InnerText
            pubVocabularyAdj(wordInd)._AnyAdjective = xmlNodeListAdjAny.Item(iCount - 1).InnerText

            ' Same accepted group lengths as for nouns, verbs and adverbs.
            If pubVocabularyAdj(wordInd)._GrpAdjective = "-" Or pubVocabularyAdj(wordInd)._GrpAdjective.Length = 4 Or (pubVocabularyAdj(wordInd)._GrpAdjective.Length > 4 And ((pubVocabularyAdj(wordInd)._GrpAdjective.Length - 4) Mod 5) = 0) _
            Or pubVocabularyAdj(wordInd)._GrpAdjective.StartsWith("E") And pubVocabularyAdj(wordInd)._GrpAdjective.Length = 5 Or (pubVocabularyAdj(wordInd)._GrpAdjective.Length > 5 And ((pubVocabularyAdj(wordInd)._GrpAdjective.Length - 5) Mod 6) = 0) Then
            Else
                ' An adjective group value of length 6 fits neither the 4, 9, 14 rule nor either E
                ' clause, so it reaches this warning. A value of length 11 passes, since (11 - 5)
                ' Mod 6 = 0.
                MsgBox("Warning: Length of Group Attribute not correct for Adjective Number = " + iCount.ToString + " in " + fileType, vbOKOnly + vbExclamation, "readVocabulary: Checking")
            End If

            ' pubSizeAdjective counts adjectives per language. getNiveau receives 40 and this
            ' adjective's index to choose the level row.
            If Not pubVocabularyAdj(wordInd)._EspAdjective = "***" And Not pubVocabularyAdj(wordInd)._EspAdjective = "###" And Not pubVocabularyAdj(wordInd)._EspAdjective = "" Then
                pubSizeAdjective(0) = pubSizeAdjective(0) + 1
                ' 40 is the getNiveau argument for adjectives.
                pubSizeNiveau(getNivInd(getNiveau(40, wordInd)), 0) = pubSizeNiveau(getNivInd(getNiveau(40, wordInd)), 0) + 1
            End If
            If Not pubVocabularyAdj(wordInd)._GerAdjective = "***" And Not pubVocabularyAdj(wordInd)._GerAdjective = "###" And Not pubVocabularyAdj(wordInd)._GerAdjective = "" Then
                pubSizeAdjective(1) = pubSizeAdjective(1) + 1
                pubSizeNiveau(getNivInd(getNiveau(40, wordInd)), 1) = pubSizeNiveau(getNivInd(getNiveau(40, wordInd)), 1) + 1
            End If
            If Not pubVocabularyAdj(wordInd)._EngAdjective = "***" And Not pubVocabularyAdj(wordInd)._EngAdjective = "###" And Not pubVocabularyAdj(wordInd)._EngAdjective = "" Then
                pubSizeAdjective(2) = pubSizeAdjective(2) + 1
                pubSizeNiveau(getNivInd(getNiveau(40, wordInd)), 2) = pubSizeNiveau(getNivInd(getNiveau(40, wordInd)), 2) + 1
            End If
            If Not pubVocabularyAdj(wordInd)._FraAdjective = "***" And Not pubVocabularyAdj(wordInd)._FraAdjective = "###" And Not pubVocabularyAdj(wordInd)._FraAdjective = "" Then
                pubSizeAdjective(3) = pubSizeAdjective(3) + 1
                pubSizeNiveau(getNivInd(getNiveau(40, wordInd)), 3) = pubSizeNiveau(getNivInd(getNiveau(40, wordInd)), 3) + 1
            End If
            If Not pubVocabularyAdj(wordInd)._SpaAdjective = "***" And Not pubVocabularyAdj(wordInd)._SpaAdjective = "###" And Not pubVocabularyAdj(wordInd)._SpaAdjective = "" Then
                pubSizeAdjective(4) = pubSizeAdjective(4) + 1
                pubSizeNiveau(getNivInd(getNiveau(40, wordInd)), 4) = pubSizeNiveau(getNivInd(getNiveau(40, wordInd)), 4) + 1
            End If
            If Not pubVocabularyAdj(wordInd)._ItaAdjective = "***" And Not pubVocabularyAdj(wordInd)._ItaAdjective = "###" And Not pubVocabularyAdj(wordInd)._ItaAdjective = "" Then
                pubSizeAdjective(5) = pubSizeAdjective(5) + 1
                pubSizeNiveau(getNivInd(getNiveau(40, wordInd)), 5) = pubSizeNiveau(getNivInd(getNiveau(40, wordInd)), 5) + 1
            End If
            If Not pubVocabularyAdj(wordInd)._PorAdjective = "***" And Not pubVocabularyAdj(wordInd)._PorAdjective = "###" And Not pubVocabularyAdj(wordInd)._PorAdjective = "" Then
                pubSizeAdjective(6) = pubSizeAdjective(6) + 1
                pubSizeNiveau(getNivInd(getNiveau(40, wordInd)), 6) = pubSizeNiveau(getNivInd(getNiveau(40, wordInd)), 6) + 1
            End If
            If Not pubVocabularyAdj(wordInd)._DanAdjective = "***" And Not pubVocabularyAdj(wordInd)._DanAdjective = "###" And Not pubVocabularyAdj(wordInd)._DanAdjective = "" Then
                pubSizeAdjective(7) = pubSizeAdjective(7) + 1
                pubSizeNiveau(getNivInd(getNiveau(40, wordInd)), 7) = pubSizeNiveau(getNivInd(getNiveau(40, wordInd)), 7) + 1
            End If
            If Not pubVocabularyAdj(wordInd)._SweAdjective = "***" And Not pubVocabularyAdj(wordInd)._SweAdjective = "###" And Not pubVocabularyAdj(wordInd)._SweAdjective = "" Then
                pubSizeAdjective(8) = pubSizeAdjective(8) + 1
                pubSizeNiveau(getNivInd(getNiveau(40, wordInd)), 8) = pubSizeNiveau(getNivInd(getNiveau(40, wordInd)), 8) + 1
            End If
            If Not pubVocabularyAdj(wordInd)._GreAdjective = "***" And Not pubVocabularyAdj(wordInd)._GreAdjective = "###" And Not pubVocabularyAdj(wordInd)._GreAdjective = "" Then
                pubSizeAdjective(9) = pubSizeAdjective(9) + 1
                pubSizeNiveau(getNivInd(getNiveau(40, wordInd)), 9) = pubSizeNiveau(getNivInd(getNiveau(40, wordInd)), 9) + 1
            End If
            If Not pubVocabularyAdj(wordInd)._RusAdjective = "***" And Not pubVocabularyAdj(wordInd)._RusAdjective = "###" And Not pubVocabularyAdj(wordInd)._RusAdjective = "" Then
                pubSizeAdjective(10) = pubSizeAdjective(10) + 1
                pubSizeNiveau(getNivInd(getNiveau(40, wordInd)), 10) = pubSizeNiveau(getNivInd(getNiveau(40, wordInd)), 10) + 1
            End If
            If Not pubVocabularyAdj(wordInd)._PolAdjective = "***" And Not pubVocabularyAdj(wordInd)._PolAdjective = "###" And Not pubVocabularyAdj(wordInd)._PolAdjective = "" Then
                pubSizeAdjective(11) = pubSizeAdjective(11) + 1
                pubSizeNiveau(getNivInd(getNiveau(40, wordInd)), 11) = pubSizeNiveau(getNivInd(getNiveau(40, wordInd)), 11) + 1
            End If
            If Not pubVocabularyAdj(wordInd)._CroAdjective = "***" And Not pubVocabularyAdj(wordInd)._CroAdjective = "###" And Not pubVocabularyAdj(wordInd)._CroAdjective = "" Then
                pubSizeAdjective(12) = pubSizeAdjective(12) + 1
                pubSizeNiveau(getNivInd(getNiveau(40, wordInd)), 12) = pubSizeNiveau(getNivInd(getNiveau(40, wordInd)), 12) + 1
            End If
            If Not pubVocabularyAdj(wordInd)._AnyAdjective = "***" And Not pubVocabularyAdj(wordInd)._AnyAdjective = "###" And Not pubVocabularyAdj(wordInd)._AnyAdjective = "" Then
                pubSizeAdjective(13) = pubSizeAdjective(13) + 1
                pubSizeNiveau(getNivInd(getNiveau(40, wordInd)), 13) = pubSizeNiveau(getNivInd(getNiveau(40, wordInd)), 13) + 1
            End If

            ' Adjective E-levels feed the same slots 1-20.
            If pubVocabularyAdj(wordInd)._NivAdjective.StartsWith("E") Then
                ' Adjective E-levels set the same marker. After this point the marker is -1 if any
                ' noun, verb, adverb or adjective read so far had an E-level, unless the extra
                ' summary has already replaced it.
                pubVocExtAvail(0) = -1

                If pubVocabularyAdj(wordInd)._NivAdjective = "EA" Then
                    pubVocExtAvail(1) = pubVocExtAvail(1) + 1
                End If
                If pubVocabularyAdj(wordInd)._NivAdjective = "EB" Then
                    pubVocExtAvail(2) = pubVocExtAvail(2) + 1
                End If
                If pubVocabularyAdj(wordInd)._NivAdjective = "EC" Then
                    pubVocExtAvail(3) = pubVocExtAvail(3) + 1
                End If
                If pubVocabularyAdj(wordInd)._NivAdjective = "ED" Then
                    pubVocExtAvail(4) = pubVocExtAvail(4) + 1
                End If
                If pubVocabularyAdj(wordInd)._NivAdjective = "EE" Then
                    pubVocExtAvail(5) = pubVocExtAvail(5) + 1
                End If
                If pubVocabularyAdj(wordInd)._NivAdjective = "EG" Then
                    pubVocExtAvail(6) = pubVocExtAvail(6) + 1
                End If
                If pubVocabularyAdj(wordInd)._NivAdjective = "EH" Then
                    pubVocExtAvail(7) = pubVocExtAvail(7) + 1
                End If
                If pubVocabularyAdj(wordInd)._NivAdjective = "EI" Then
                    pubVocExtAvail(8) = pubVocExtAvail(8) + 1
                End If
                If pubVocabularyAdj(wordInd)._NivAdjective = "EJ" Then
                    pubVocExtAvail(9) = pubVocExtAvail(9) + 1
                End If
                If pubVocabularyAdj(wordInd)._NivAdjective = "EK" Then
                    pubVocExtAvail(10) = pubVocExtAvail(10) + 1
                End If
                If pubVocabularyAdj(wordInd)._NivAdjective = "EL" Then
                    pubVocExtAvail(11) = pubVocExtAvail(11) + 1
                End If
                If pubVocabularyAdj(wordInd)._NivAdjective = "EM" Then
                    pubVocExtAvail(12) = pubVocExtAvail(12) + 1
                End If
                If pubVocabularyAdj(wordInd)._NivAdjective = "EP" Then
                    pubVocExtAvail(13) = pubVocExtAvail(13) + 1
                End If
                If pubVocabularyAdj(wordInd)._NivAdjective = "ER" Then
                    pubVocExtAvail(14) = pubVocExtAvail(14) + 1
                End If
                If pubVocabularyAdj(wordInd)._NivAdjective = "ES" Then
                    pubVocExtAvail(15) = pubVocExtAvail(15) + 1
                End If
                If pubVocabularyAdj(wordInd)._NivAdjective = "ET" Then
                    pubVocExtAvail(16) = pubVocExtAvail(16) + 1
                End If
                If pubVocabularyAdj(wordInd)._NivAdjective = "EU" Then
                    pubVocExtAvail(17) = pubVocExtAvail(17) + 1
                End If
                If pubVocabularyAdj(wordInd)._NivAdjective = "EW" Then
                    pubVocExtAvail(18) = pubVocExtAvail(18) + 1
                End If
                If pubVocabularyAdj(wordInd)._NivAdjective = "EY" Then
                    pubVocExtAvail(19) = pubVocExtAvail(19) + 1
                End If
                If pubVocabularyAdj(wordInd)._NivAdjective = "EZ" Then
                    pubVocExtAvail(20) = pubVocExtAvail(20) + 1
                End If
            End If

            ' Needed before the next Add; the ending check below reads the stored entry through
            ' the list.
            vocabularyAdj = Nothing
            vocabularyAdj = New clsVocabularyAdj

            ' Only empty text is skipped here, which keeps Substring from being given a start
            ' index of -1.
            If Not String.IsNullOrEmpty(pubVocabularyAdj(wordInd)._EspAdjective) Then
                ' The last character of the Esperanto adjective must be a. The check is
                ' informational only, and placeholders also trigger it.
                If Not pubVocabularyAdj(wordInd)._EspAdjective.Substring(pubVocabularyAdj(wordInd)._EspAdjective.Length - 1) = "a" Then
                    ' An Esp text ending in e, or in a trailing space, shows this notice. The
                    ' number is the adjective's position within this file.
                    MsgBox("Adjective No. " & iCount & " does not have the Ending 'a'", vbOKOnly + vbInformation, "readVocabulary")
                End If
            End If

        Next iCount

        ' The adjective lists are released. Adjectives are the last section that feeds the E-level
        ' tallies; the sections below count sizes only.
        xmlnodeListAdjGer = Nothing
        xmlNodeListAdjEsp = Nothing
        xmlNodeListAdjEng = Nothing
        xmlNodeListAdjFra = Nothing
        xmlNodeListAdjSpa = Nothing
        xmlNodeListAdjIta = Nothing
        xmlNodeListAdjPor = Nothing
        xmlNodeListAdjDan = Nothing
        xmlNodeListAdjSwe = Nothing
        xmlNodeListAdjGre = Nothing
        xmlNodeListAdjRus = Nothing
        xmlNodeListAdjPol = Nothing
        xmlNodeListAdjCro = Nothing
        xmlNodeListAdjSyn = Nothing
        xmlNodeListAdjKon = Nothing
        xmlNodeListAdjAny = Nothing

        ' Prepositions

        xmlNodeListNiv = xmlDoc.GetElementsByTagName("Praeposition")
        ' From here until the totals at the end, countVocPreposition holds only this file's
        ' preposition count.
        countVocPreposition = xmlNodeListNiv.Count

        ' The preposition lists PreGer to PrePor and on to PreAny are matched to Praeposition
        ' elements by position.
        xmlnodeListPreGer = xmlDoc.GetElementsByTagName("PreGer")
        xmlNodeListPreEsp = xmlDoc.GetElementsByTagName("PreEsp")
        xmlNodeListPreEng = xmlDoc.GetElementsByTagName("PreEng")
        xmlNodeListPreFra = xmlDoc.GetElementsByTagName("PreFra")
        xmlNodeListPreSpa = xmlDoc.GetElementsByTagName("PreSpa")
        xmlNodeListPreIta = xmlDoc.GetElementsByTagName("PreIta")
        xmlNodeListPrePor = xmlDoc.GetElementsByTagName("PrePor")
        xmlNodeListPreDan = xmlDoc.GetElementsByTagName("PreDan")
        xmlNodeListPreSwe = xmlDoc.GetElementsByTagName("PreSwe")
        xmlNodeListPreGre = xmlDoc.GetElementsByTagName("PreGre")
        xmlNodeListPreRus = xmlDoc.GetElementsByTagName("PreRus")
        xmlNodeListPrePol = xmlDoc.GetElementsByTagName("PrePol")
        xmlNodeListPreCro = xmlDoc.GetElementsByTagName("PreCro")
        xmlNodeListPreSyn = xmlDoc.GetElementsByTagName("PreSyn")
        xmlNodeListPreKon = xmlDoc.GetElementsByTagName("PreKon")
        xmlNodeListPreAny = xmlDoc.GetElementsByTagName("PreAny")

        ' Prepositions get no E-level tally and no ending check.
        For iCount = 1 To countVocPreposition

            ' Appends the holder for this preposition. Its slot is the preposition base plus
            ' iCount.
            pubVocabularyPre.Add(vocabularyPre)
            ' Example: 40 prepositions before this file and iCount 3 give slot 43.
            wordInd = countVocBasPreposition + iCount

            ' _NivPreposition is stored, but no E-level tally reads it in this section. An E-level
            ' on a preposition therefore leaves pubVocExtAvail unchanged.
            pubVocabularyPre(wordInd)._NivPreposition = xmlNodeListNiv.Item(iCount - 1).Attributes.Item(1).InnerText
            pubVocabularyPre(wordInd)._ThmPreposition = xmlNodeListNiv.Item(iCount - 1).Attributes.Item(2).InnerText
            pubVocabularyPre(wordInd)._GrpPreposition = xmlNodeListNiv.Item(iCount - 1).Attributes.Item(3).InnerText

            pubVocabularyPre(wordInd)._GerPreposition = xmlnodeListPreGer.Item(iCount - 1).InnerText
            pubVocabularyPre(wordInd)._EspPreposition = xmlNodeListPreEsp.Item(iCount - 1).InnerText
            pubVocabularyPre(wordInd)._EngPreposition = xmlNodeListPreEng.Item(iCount - 1).InnerText
            pubVocabularyPre(wordInd)._FraPreposition = xmlNodeListPreFra.Item(iCount - 1).InnerText
            pubVocabularyPre(wordInd)._SpaPreposition = xmlNodeListPreSpa.Item(iCount - 1).InnerText
            pubVocabularyPre(wordInd)._ItaPreposition = xmlNodeListPreIta.Item(iCount - 1).InnerText
            pubVocabularyPre(wordInd)._PorPreposition = xmlNodeListPrePor.Item(iCount - 1).InnerText
            pubVocabularyPre(wordInd)._DanPreposition = xmlNodeListPreDan.Item(iCount - 1).InnerText
            pubVocabularyPre(wordInd)._SwePreposition = xmlNodeListPreSwe.Item(iCount - 1).InnerText
            pubVocabularyPre(wordInd)._GrePreposition = xmlNodeListPreGre.Item(iCount - 1).InnerText
            pubVocabularyPre(wordInd)._RusPreposition = xmlNodeListPreRus.Item(iCount - 1).InnerText
            pubVocabularyPre(wordInd)._PolPreposition = xmlNodeListPrePol.Item(iCount - 1).InnerText
            pubVocabularyPre(wordInd)._CroPreposition = xmlNodeListPreCro.Item(iCount - 1).InnerText
            pubVocabularyPre(wordInd)._SynPreposition = xmlNodeListPreSyn.Item(iCount - 1).InnerText
            pubVocabularyPre(wordInd)._KonPreposition = xmlNodeListPreKon.Item(iCount - 1).InnerText
            pubVocabularyPre(wordInd)._AnyPreposition = xmlNodeListPreAny.Item(iCount - 1).InnerText

            ' Prepositions accept only "-" or the 4, 9, 14, ... lengths; the E-prefixed form is
            ' rejected here.
            If pubVocabularyPre(wordInd)._GrpPreposition = "-" Or pubVocabularyPre(wordInd)._GrpPreposition.Length = 4 Or (pubVocabularyPre(wordInd)._GrpPreposition.Length > 4 And ((pubVocabularyPre(wordInd)._GrpPreposition.Length - 4) Mod 5) = 0) Then
            Else
                ' For a preposition, a 5-character group value starting with E reaches this
                ' warning, since only the basic rule applies here.
                MsgBox("Warning: Length of Group Attribute not correct for Preposition Number = " + iCount.ToString + " in " + fileType, vbOKOnly + vbExclamation, "readVocabulary: Checking")
            End If

            ' pubSizePreposition counts prepositions per language, using 50 as the getNiveau
            ' argument for the row.
            If Not pubVocabularyPre(wordInd)._EspPreposition = "***" And Not pubVocabularyPre(wordInd)._EspPreposition = "###" And Not pubVocabularyPre(wordInd)._EspPreposition = "" Then
                pubSizePreposition(0) = pubSizePreposition(0) + 1
                ' 50 is the getNiveau argument for prepositions.
                pubSizeNiveau(getNivInd(getNiveau(50, wordInd)), 0) = pubSizeNiveau(getNivInd(getNiveau(50, wordInd)), 0) + 1
            End If
            If Not pubVocabularyPre(wordInd)._GerPreposition = "***" And Not pubVocabularyPre(wordInd)._GerPreposition = "###" And Not pubVocabularyPre(wordInd)._GerPreposition = "" Then
                pubSizePreposition(1) = pubSizePreposition(1) + 1
                pubSizeNiveau(getNivInd(getNiveau(50, wordInd)), 1) = pubSizeNiveau(getNivInd(getNiveau(50, wordInd)), 1) + 1
            End If
            If Not pubVocabularyPre(wordInd)._EngPreposition = "***" And Not pubVocabularyPre(wordInd)._EngPreposition = "###" And Not pubVocabularyPre(wordInd)._EngPreposition = "" Then
                pubSizePreposition(2) = pubSizePreposition(2) + 1
                pubSizeNiveau(getNivInd(getNiveau(50, wordInd)), 2) = pubSizeNiveau(getNivInd(getNiveau(50, wordInd)), 2) + 1
            End If
            If Not pubVocabularyPre(wordInd)._FraPreposition = "***" And Not pubVocabularyPre(wordInd)._FraPreposition = "###" And Not pubVocabularyPre(wordInd)._FraPreposition = "" Then
                pubSizePreposition(3) = pubSizePreposition(3) + 1
                pubSizeNiveau(getNivInd(getNiveau(50, wordInd)), 3) = pubSizeNiveau(getNivInd(getNiveau(50, wordInd)), 3) + 1
            End If
            If Not pubVocabularyPre(wordInd)._SpaPreposition = "***" And Not pubVocabularyPre(wordInd)._SpaPreposition = "###" And Not pubVocabularyPre(wordInd)._SpaPreposition = "" Then
                pubSizePreposition(4) = pubSizePreposition(4) + 1
                pubSizeNiveau(getNivInd(getNiveau(50, wordInd)), 4) = pubSizeNiveau(getNivInd(getNiveau(50, wordInd)), 4) + 1
            End If
            If Not pubVocabularyPre(wordInd)._ItaPreposition = "***" And Not pubVocabularyPre(wordInd)._ItaPreposition = "###" And Not pubVocabularyPre(wordInd)._ItaPreposition = "" Then
                pubSizePreposition(5) = pubSizePreposition(5) + 1
                pubSizeNiveau(getNivInd(getNiveau(50, wordInd)), 5) = pubSizeNiveau(getNivInd(getNiveau(50, wordInd)), 5) + 1
            End If
            If Not pubVocabularyPre(wordInd)._PorPreposition = "***" And Not pubVocabularyPre(wordInd)._PorPreposition = "###" And Not pubVocabularyPre(wordInd)._PorPreposition = "" Then
                pubSizePreposition(6) = pubSizePreposition(6) + 1
                pubSizeNiveau(getNivInd(getNiveau(50, wordInd)), 6) = pubSizeNiveau(getNivInd(getNiveau(50, wordInd)), 6) + 1
            End If
            If Not pubVocabularyPre(wordInd)._DanPreposition = "***" And Not pubVocabularyPre(wordInd)._DanPreposition = "###" And Not pubVocabularyPre(wordInd)._DanPreposition = "" Then
                pubSizePreposition(7) = pubSizePreposition(7) + 1
                pubSizeNiveau(getNivInd(getNiveau(50, wordInd)), 7) = pubSizeNiveau(getNivInd(getNiveau(50, wordInd)), 7) + 1
            End If
            If Not pubVocabularyPre(wordInd)._SwePreposition = "***" And Not pubVocabularyPre(wordInd)._SwePreposition = "###" And Not pubVocabularyPre(wordInd)._SwePreposition = "" Then
                pubSizePreposition(8) = pubSizePreposition(8) + 1
                pubSizeNiveau(getNivInd(getNiveau(50, wordInd)), 8) = pubSizeNiveau(getNivInd(getNiveau(50, wordInd)), 8) + 1
            End If
            If Not pubVocabularyPre(wordInd)._GrePreposition = "***" And Not pubVocabularyPre(wordInd)._GrePreposition = "###" And Not pubVocabularyPre(wordInd)._GrePreposition = "" Then
                pubSizePreposition(9) = pubSizePreposition(9) + 1
                pubSizeNiveau(getNivInd(getNiveau(50, wordInd)), 9) = pubSizeNiveau(getNivInd(getNiveau(50, wordInd)), 9) + 1
            End If
            If Not pubVocabularyPre(wordInd)._RusPreposition = "***" And Not pubVocabularyPre(wordInd)._RusPreposition = "###" And Not pubVocabularyPre(wordInd)._RusPreposition = "" Then
                pubSizePreposition(10) = pubSizePreposition(10) + 1
                pubSizeNiveau(getNivInd(getNiveau(50, wordInd)), 10) = pubSizeNiveau(getNivInd(getNiveau(50, wordInd)), 10) + 1
            End If
            If Not pubVocabularyPre(wordInd)._PolPreposition = "***" And Not pubVocabularyPre(wordInd)._PolPreposition = "###" And Not pubVocabularyPre(wordInd)._PolPreposition = "" Then
                pubSizePreposition(11) = pubSizePreposition(11) + 1
                pubSizeNiveau(getNivInd(getNiveau(50, wordInd)), 11) = pubSizeNiveau(getNivInd(getNiveau(50, wordInd)), 11) + 1
            End If
            If Not pubVocabularyPre(wordInd)._CroPreposition = "***" And Not pubVocabularyPre(wordInd)._CroPreposition = "###" And Not pubVocabularyPre(wordInd)._CroPreposition = "" Then
                pubSizePreposition(12) = pubSizePreposition(12) + 1
                pubSizeNiveau(getNivInd(getNiveau(50, wordInd)), 12) = pubSizeNiveau(getNivInd(getNiveau(50, wordInd)), 12) + 1
            End If
            If Not pubVocabularyPre(wordInd)._AnyPreposition = "***" And Not pubVocabularyPre(wordInd)._AnyPreposition = "###" And Not pubVocabularyPre(wordInd)._AnyPreposition = "" Then
                pubSizePreposition(13) = pubSizePreposition(13) + 1
                pubSizeNiveau(getNivInd(getNiveau(50, wordInd)), 13) = pubSizeNiveau(getNivInd(getNiveau(50, wordInd)), 13) + 1
            End If

            ' A fresh preposition holder is created before the next Add, so two preposition slots
            ' never share one object.
            vocabularyPre = Nothing
            vocabularyPre = New clsVocabularyPre

        Next iCount

        xmlnodeListPreGer = Nothing
        xmlNodeListPreEsp = Nothing
        xmlNodeListPreEng = Nothing
        xmlNodeListPreFra = Nothing
        xmlNodeListPreSpa = Nothing
        xmlNodeListPreIta = Nothing
        xmlNodeListPrePor = Nothing
        xmlNodeListPreDan = Nothing
        xmlNodeListPreSwe = Nothing
        xmlNodeListPreGre = Nothing
        xmlNodeListPreRus = Nothing
        xmlNodeListPrePol = Nothing
        xmlNodeListPreCro = Nothing
        xmlNodeListPreSyn = Nothing
        xmlNodeListPreKon = Nothing
        xmlNodeListPreAny = Nothing

        ' Particles

        xmlNodeListNiv = xmlDoc.GetElementsByTagName("Partikel")
        ' From here until the totals at the end, countVocParticle holds only this file's particle
        ' count.
        countVocParticle = xmlNodeListNiv.Count

        ' The particle lists ParGer to ParAny are matched to Partikel elements by position.
        xmlnodeListParGer = xmlDoc.GetElementsByTagName("ParGer")
        xmlNodeListParEsp = xmlDoc.GetElementsByTagName("ParEsp")
        xmlNodeListParEng = xmlDoc.GetElementsByTagName("ParEng")
        xmlNodeListParFra = xmlDoc.GetElementsByTagName("ParFra")
        xmlNodeListParSpa = xmlDoc.GetElementsByTagName("ParSpa")
        xmlNodeListParIta = xmlDoc.GetElementsByTagName("ParIta")
        xmlNodeListParPor = xmlDoc.GetElementsByTagName("ParPor")
        xmlNodeListParDan = xmlDoc.GetElementsByTagName("ParDan")
        xmlNodeListParSwe = xmlDoc.GetElementsByTagName("ParSwe")
        xmlNodeListParGre = xmlDoc.GetElementsByTagName("ParGre")
        xmlNodeListParRus = xmlDoc.GetElementsByTagName("ParRus")
        xmlNodeListParPol = xmlDoc.GetElementsByTagName("ParPol")
        xmlNodeListParCro = xmlDoc.GetElementsByTagName("ParCro")
        xmlNodeListParSyn = xmlDoc.GetElementsByTagName("ParSyn")
        xmlNodeListParKon = xmlDoc.GetElementsByTagName("ParKon")
        xmlNodeListParAny = xmlDoc.GetElementsByTagName("ParAny")

        ' Particles, like prepositions, get only the basic group rule and the size tallies: no
        ' E-level tally and no ending check.
        For iCount = 1 To countVocParticle

            ' Appends the particle holder. If a read below throws, this half-filled particle stays
            ' in the list.
            pubVocabularyPar.Add(vocabularyPar)
            ' Example: 25 particles from earlier files and iCount 1 give slot 26.
            wordInd = countVocBasParticle + iCount

            ' _NivParticle is stored, but this section never tests it.
            pubVocabularyPar(wordInd)._NivParticle = xmlNodeListNiv.Item(iCount - 1).Attributes.Item(1).InnerText
            pubVocabularyPar(wordInd)._ThmParticle = xmlNodeListNiv.Item(iCount - 1).Attributes.Item(2).InnerText
            pubVocabularyPar(wordInd)._GrpParticle = xmlNodeListNiv.Item(iCount - 1).Attributes.Item(3).InnerText

            pubVocabularyPar(wordInd)._GerParticle = xmlnodeListParGer.Item(iCount - 1).InnerText
            pubVocabularyPar(wordInd)._EspParticle = xmlNodeListParEsp.Item(iCount - 1).InnerText
            pubVocabularyPar(wordInd)._EngParticle = xmlNodeListParEng.Item(iCount - 1).InnerText
            pubVocabularyPar(wordInd)._FraParticle = xmlNodeListParFra.Item(iCount - 1).InnerText
            pubVocabularyPar(wordInd)._SpaParticle = xmlNodeListParSpa.Item(iCount - 1).InnerText
            pubVocabularyPar(wordInd)._ItaParticle = xmlNodeListParIta.Item(iCount - 1).InnerText
            pubVocabularyPar(wordInd)._PorParticle = xmlNodeListParPor.Item(iCount - 1).InnerText
            pubVocabularyPar(wordInd)._DanParticle = xmlNodeListParDan.Item(iCount - 1).InnerText
            pubVocabularyPar(wordInd)._SweParticle = xmlNodeListParSwe.Item(iCount - 1).InnerText
            pubVocabularyPar(wordInd)._GreParticle = xmlNodeListParGre.Item(iCount - 1).InnerText
            pubVocabularyPar(wordInd)._RusParticle = xmlNodeListParRus.Item(iCount - 1).InnerText
            pubVocabularyPar(wordInd)._PolParticle = xmlNodeListParPol.Item(iCount - 1).InnerText
            pubVocabularyPar(wordInd)._CroParticle = xmlNodeListParCro.Item(iCount - 1).InnerText
            pubVocabularyPar(wordInd)._SynParticle = xmlNodeListParSyn.Item(iCount - 1).InnerText
            pubVocabularyPar(wordInd)._KonParticle = xmlNodeListParKon.Item(iCount - 1).InnerText
            pubVocabularyPar(wordInd)._AnyParticle = xmlNodeListParAny.Item(iCount - 1).InnerText

            ' Particles accept only "-" or the 4, 9, 14, ... lengths.
            If pubVocabularyPar(wordInd)._GrpParticle = "-" Or pubVocabularyPar(wordInd)._GrpParticle.Length = 4 Or (pubVocabularyPar(wordInd)._GrpParticle.Length > 4 And ((pubVocabularyPar(wordInd)._GrpParticle.Length - 4) Mod 5) = 0) Then
            Else
                ' Particle numbers in this warning count from 1 within this file, not within the
                ' combined list.
                MsgBox("Warning: Length of Group Attribute not correct for Particle Number = " + iCount.ToString + " in " + fileType, vbOKOnly + vbExclamation, "readVocabulary: Checking")
            End If

            ' pubSizeParticle counts particles per language, with 70 as the getNiveau argument.
            If Not pubVocabularyPar(wordInd)._EspParticle = "***" And Not pubVocabularyPar(wordInd)._EspParticle = "###" And Not pubVocabularyPar(wordInd)._EspParticle = "" Then
                pubSizeParticle(0) = pubSizeParticle(0) + 1
                ' 70 is the getNiveau argument for particles.
                pubSizeNiveau(getNivInd(getNiveau(70, wordInd)), 0) = pubSizeNiveau(getNivInd(getNiveau(70, wordInd)), 0) + 1
            End If
            If Not pubVocabularyPar(wordInd)._GerParticle = "***" And Not pubVocabularyPar(wordInd)._GerParticle = "###" And Not pubVocabularyPar(wordInd)._GerParticle = "" Then
                pubSizeParticle(1) = pubSizeParticle(1) + 1
                pubSizeNiveau(getNivInd(getNiveau(70, wordInd)), 1) = pubSizeNiveau(getNivInd(getNiveau(70, wordInd)), 1) + 1
            End If
            If Not pubVocabularyPar(wordInd)._EngParticle = "***" And Not pubVocabularyPar(wordInd)._EngParticle = "###" And Not pubVocabularyPar(wordInd)._EngParticle = "" Then
                pubSizeParticle(2) = pubSizeParticle(2) + 1
                pubSizeNiveau(getNivInd(getNiveau(70, wordInd)), 2) = pubSizeNiveau(getNivInd(getNiveau(70, wordInd)), 2) + 1
            End If
            If Not pubVocabularyPar(wordInd)._FraParticle = "***" And Not pubVocabularyPar(wordInd)._FraParticle = "###" And Not pubVocabularyPar(wordInd)._FraParticle = "" Then
                pubSizeParticle(3) = pubSizeParticle(3) + 1
                pubSizeNiveau(getNivInd(getNiveau(70, wordInd)), 3) = pubSizeNiveau(getNivInd(getNiveau(70, wordInd)), 3) + 1
            End If
            If Not pubVocabularyPar(wordInd)._SpaParticle = "***" And Not pubVocabularyPar(wordInd)._SpaParticle = "###" And Not pubVocabularyPar(wordInd)._SpaParticle = "" Then
                pubSizeParticle(4) = pubSizeParticle(4) + 1
                pubSizeNiveau(getNivInd(getNiveau(70, wordInd)), 4) = pubSizeNiveau(getNivInd(getNiveau(70, wordInd)), 4) + 1
            End If
            If Not pubVocabularyPar(wordInd)._ItaParticle = "***" And Not pubVocabularyPar(wordInd)._ItaParticle = "###" And Not pubVocabularyPar(wordInd)._ItaParticle = "" Then
                pubSizeParticle(5) = pubSizeParticle(5) + 1
                pubSizeNiveau(getNivInd(getNiveau(70, wordInd)), 5) = pubSizeNiveau(getNivInd(getNiveau(70, wordInd)), 5) + 1
            End If
            If Not pubVocabularyPar(wordInd)._PorParticle = "***" And Not pubVocabularyPar(wordInd)._PorParticle = "###" And Not pubVocabularyPar(wordInd)._PorParticle = "" Then
                pubSizeParticle(6) = pubSizeParticle(6) + 1
                pubSizeNiveau(getNivInd(getNiveau(70, wordInd)), 6) = pubSizeNiveau(getNivInd(getNiveau(70, wordInd)), 6) + 1
            End If
            If Not pubVocabularyPar(wordInd)._DanParticle = "***" And Not pubVocabularyPar(wordInd)._DanParticle = "###" And Not pubVocabularyPar(wordInd)._DanParticle = "" Then
                pubSizeParticle(7) = pubSizeParticle(7) + 1
                pubSizeNiveau(getNivInd(getNiveau(70, wordInd)), 7) = pubSizeNiveau(getNivInd(getNiveau(70, wordInd)), 7) + 1
            End If
            If Not pubVocabularyPar(wordInd)._SweParticle = "***" And Not pubVocabularyPar(wordInd)._SweParticle = "###" And Not pubVocabularyPar(wordInd)._SweParticle = "" Then
                pubSizeParticle(8) = pubSizeParticle(8) + 1
                pubSizeNiveau(getNivInd(getNiveau(70, wordInd)), 8) = pubSizeNiveau(getNivInd(getNiveau(70, wordInd)), 8) + 1
            End If
            If Not pubVocabularyPar(wordInd)._GreParticle = "***" And Not pubVocabularyPar(wordInd)._GreParticle = "###" And Not pubVocabularyPar(wordInd)._GreParticle = "" Then
                pubSizeParticle(9) = pubSizeParticle(9) + 1
                pubSizeNiveau(getNivInd(getNiveau(70, wordInd)), 9) = pubSizeNiveau(getNivInd(getNiveau(70, wordInd)), 9) + 1
            End If
            If Not pubVocabularyPar(wordInd)._RusParticle = "***" And Not pubVocabularyPar(wordInd)._RusParticle = "###" And Not pubVocabularyPar(wordInd)._RusParticle = "" Then
                pubSizeParticle(10) = pubSizeParticle(10) + 1
                pubSizeNiveau(getNivInd(getNiveau(70, wordInd)), 10) = pubSizeNiveau(getNivInd(getNiveau(70, wordInd)), 10) + 1
            End If
            If Not pubVocabularyPar(wordInd)._PolParticle = "***" And Not pubVocabularyPar(wordInd)._PolParticle = "###" And Not pubVocabularyPar(wordInd)._PolParticle = "" Then
                pubSizeParticle(11) = pubSizeParticle(11) + 1
                pubSizeNiveau(getNivInd(getNiveau(70, wordInd)), 11) = pubSizeNiveau(getNivInd(getNiveau(70, wordInd)), 11) + 1
            End If
            If Not pubVocabularyPar(wordInd)._CroParticle = "***" And Not pubVocabularyPar(wordInd)._CroParticle = "###" And Not pubVocabularyPar(wordInd)._CroParticle = "" Then
                pubSizeParticle(12) = pubSizeParticle(12) + 1
                pubSizeNiveau(getNivInd(getNiveau(70, wordInd)), 12) = pubSizeNiveau(getNivInd(getNiveau(70, wordInd)), 12) + 1
            End If
            If Not pubVocabularyPar(wordInd)._AnyParticle = "***" And Not pubVocabularyPar(wordInd)._AnyParticle = "###" And Not pubVocabularyPar(wordInd)._AnyParticle = "" Then
                pubSizeParticle(13) = pubSizeParticle(13) + 1
                pubSizeNiveau(getNivInd(getNiveau(70, wordInd)), 13) = pubSizeNiveau(getNivInd(getNiveau(70, wordInd)), 13) + 1
            End If

            vocabularyPar = Nothing
            vocabularyPar = New clsVocabularyPar

        Next iCount

        xmlnodeListParGer = Nothing
        xmlNodeListParEsp = Nothing
        xmlNodeListParEng = Nothing
        xmlNodeListParFra = Nothing
        xmlNodeListParSpa = Nothing
        xmlNodeListParIta = Nothing
        xmlNodeListParPor = Nothing
        xmlNodeListParDan = Nothing
        xmlNodeListParSwe = Nothing
        xmlNodeListParGre = Nothing
        xmlNodeListParRus = Nothing
        xmlNodeListParPol = Nothing
        xmlNodeListParCro = Nothing
        xmlNodeListParSyn = Nothing
        xmlNodeListParKon = Nothing
        xmlNodeListParAny = Nothing

        ' Junctions

        xmlNodeListNiv = xmlDoc.GetElementsByTagName("Junktion")
        ' From here until the totals at the end, countVocJunction holds only this file's junction
        ' count.
        countVocJunction = xmlNodeListNiv.Count

        ' The junction lists JunGer to JunAny are matched to Junktion elements by position.
        xmlnodeListJunGer = xmlDoc.GetElementsByTagName("JunGer")
        xmlNodeListJunEsp = xmlDoc.GetElementsByTagName("JunEsp")
        xmlNodeListJunEng = xmlDoc.GetElementsByTagName("JunEng")
        xmlNodeListJunFra = xmlDoc.GetElementsByTagName("JunFra")
        xmlNodeListJunSpa = xmlDoc.GetElementsByTagName("JunSpa")
        xmlNodeListJunIta = xmlDoc.GetElementsByTagName("JunIta")
        xmlNodeListJunPor = xmlDoc.GetElementsByTagName("JunPor")
        xmlNodeListJunDan = xmlDoc.GetElementsByTagName("JunDan")
        xmlNodeListJunSwe = xmlDoc.GetElementsByTagName("JunSwe")
        xmlNodeListJunGre = xmlDoc.GetElementsByTagName("JunGre")
        xmlNodeListJunRus = xmlDoc.GetElementsByTagName("JunRus")
        xmlNodeListJunPol = xmlDoc.GetElementsByTagName("JunPol")
        xmlNodeListJunCro = xmlDoc.GetElementsByTagName("JunCro")
        xmlNodeListJunSyn = xmlDoc.GetElementsByTagName("JunSyn")
        xmlNodeListJunKon = xmlDoc.GetElementsByTagName("JunKon")
        xmlNodeListJunAny = xmlDoc.GetElementsByTagName("JunAny")

        ' Junctions follow the particle pattern: the basic group rule and the size tallies, with
        ' no E-level tally and no ending check.
        For iCount = 1 To countVocJunction

            ' Appends the junction holder before it is filled. A failure in any read below leaves
            ' the appended junction in the list.
            pubVocabularyJun.Add(vocabularyJun)
            ' Example: 60 junctions loaded before and iCount 5 give slot 65.
            wordInd = countVocBasJunction + iCount

            pubVocabularyJun(wordInd)._NivJunction = xmlNodeListNiv.Item(iCount - 1).Attributes.Item(1).InnerText
            pubVocabularyJun(wordInd)._ThmJunction = xmlNodeListNiv.Item(iCount - 1).Attributes.Item(2).InnerText
            pubVocabularyJun(wordInd)._GrpJunction = xmlNodeListNiv.Item(iCount - 1).Attributes.Item(3).InnerText

            pubVocabularyJun(wordInd)._GerJunction = xmlnodeListJunGer.Item(iCount - 1).InnerText
            pubVocabularyJun(wordInd)._EspJunction = xmlNodeListJunEsp.Item(iCount - 1).InnerText
            pubVocabularyJun(wordInd)._EngJunction = xmlNodeListJunEng.Item(iCount - 1).InnerText
            pubVocabularyJun(wordInd)._FraJunction = xmlNodeListJunFra.Item(iCount - 1).InnerText
            pubVocabularyJun(wordInd)._SpaJunction = xmlNodeListJunSpa.Item(iCount - 1).InnerText
            pubVocabularyJun(wordInd)._ItaJunction = xmlNodeListJunIta.Item(iCount - 1).InnerText
            pubVocabularyJun(wordInd)._PorJunction = xmlNodeListJunPor.Item(iCount - 1).InnerText
            pubVocabularyJun(wordInd)._DanJunction = xmlNodeListJunDan.Item(iCount - 1).InnerText
            pubVocabularyJun(wordInd)._SweJunction = xmlNodeListJunSwe.Item(iCount - 1).InnerText
            pubVocabularyJun(wordInd)._GreJunction = xmlNodeListJunGre.Item(iCount - 1).InnerText
            pubVocabularyJun(wordInd)._RusJunction = xmlNodeListJunRus.Item(iCount - 1).InnerText
            pubVocabularyJun(wordInd)._PolJunction = xmlNodeListJunPol.Item(iCount - 1).InnerText
            pubVocabularyJun(wordInd)._CroJunction = xmlNodeListJunCro.Item(iCount - 1).InnerText
            pubVocabularyJun(wordInd)._SynJunction = xmlNodeListJunSyn.Item(iCount - 1).InnerText
            pubVocabularyJun(wordInd)._KonJunction = xmlNodeListJunKon.Item(iCount - 1).InnerText
            pubVocabularyJun(wordInd)._AnyJunction = xmlNodeListJunAny.Item(iCount - 1).InnerText

            ' Junctions accept only "-" or the 4, 9, 14, ... lengths.
            If pubVocabularyJun(wordInd)._GrpJunction = "-" Or pubVocabularyJun(wordInd)._GrpJunction.Length = 4 Or (pubVocabularyJun(wordInd)._GrpJunction.Length > 4 And ((pubVocabularyJun(wordInd)._GrpJunction.Length - 4) Mod 5) = 0) Then
            Else
                ' A junction group value of length 5 starting with E reaches this warning, because
                ' the E clause is not part of the junction check.
                MsgBox("Warning: Length of Group Attribute not correct for Junction Number = " + iCount.ToString + " in " + fileType, vbOKOnly + vbExclamation, "readVocabulary: Checking")
            End If

            ' pubSizeJunction counts junctions per language, with 80 as the getNiveau argument.
            If Not pubVocabularyJun(wordInd)._EspJunction = "***" And Not pubVocabularyJun(wordInd)._EspJunction = "###" And Not pubVocabularyJun(wordInd)._EspJunction = "" Then
                pubSizeJunction(0) = pubSizeJunction(0) + 1
                ' 80 is the getNiveau argument for junctions.
                pubSizeNiveau(getNivInd(getNiveau(80, wordInd)), 0) = pubSizeNiveau(getNivInd(getNiveau(80, wordInd)), 0) + 1
            End If
            If Not pubVocabularyJun(wordInd)._GerJunction = "***" And Not pubVocabularyJun(wordInd)._GerJunction = "###" And Not pubVocabularyJun(wordInd)._GerJunction = "" Then
                pubSizeJunction(1) = pubSizeJunction(1) + 1
                pubSizeNiveau(getNivInd(getNiveau(80, wordInd)), 1) = pubSizeNiveau(getNivInd(getNiveau(80, wordInd)), 1) + 1
            End If
            If Not pubVocabularyJun(wordInd)._EngJunction = "***" And Not pubVocabularyJun(wordInd)._EngJunction = "###" And Not pubVocabularyJun(wordInd)._EngJunction = "" Then
                pubSizeJunction(2) = pubSizeJunction(2) + 1
                pubSizeNiveau(getNivInd(getNiveau(80, wordInd)), 2) = pubSizeNiveau(getNivInd(getNiveau(80, wordInd)), 2) + 1
            End If
            If Not pubVocabularyJun(wordInd)._FraJunction = "***" And Not pubVocabularyJun(wordInd)._FraJunction = "###" And Not pubVocabularyJun(wordInd)._FraJunction = "" Then
                pubSizeJunction(3) = pubSizeJunction(3) + 1
                pubSizeNiveau(getNivInd(getNiveau(80, wordInd)), 3) = pubSizeNiveau(getNivInd(getNiveau(80, wordInd)), 3) + 1
            End If
            If Not pubVocabularyJun(wordInd)._SpaJunction = "***" And Not pubVocabularyJun(wordInd)._SpaJunction = "###" And Not pubVocabularyJun(wordInd)._SpaJunction = "" Then
                pubSizeJunction(4) = pubSizeJunction(4) + 1
                pubSizeNiveau(getNivInd(getNiveau(80, wordInd)), 4) = pubSizeNiveau(getNivInd(getNiveau(80, wordInd)), 4) + 1
            End If
            If Not pubVocabularyJun(wordInd)._ItaJunction = "***" And Not pubVocabularyJun(wordInd)._ItaJunction = "###" And Not pubVocabularyJun(wordInd)._ItaJunction = "" Then
                pubSizeJunction(5) = pubSizeJunction(5) + 1
                pubSizeNiveau(getNivInd(getNiveau(80, wordInd)), 5) = pubSizeNiveau(getNivInd(getNiveau(80, wordInd)), 5) + 1
            End If
            If Not pubVocabularyJun(wordInd)._PorJunction = "***" And Not pubVocabularyJun(wordInd)._PorJunction = "###" And Not pubVocabularyJun(wordInd)._PorJunction = "" Then
                pubSizeJunction(6) = pubSizeJunction(6) + 1
                pubSizeNiveau(getNivInd(getNiveau(80, wordInd)), 6) = pubSizeNiveau(getNivInd(getNiveau(80, wordInd)), 6) + 1
            End If
            If Not pubVocabularyJun(wordInd)._DanJunction = "***" And Not pubVocabularyJun(wordInd)._DanJunction = "###" And Not pubVocabularyJun(wordInd)._DanJunction = "" Then
                pubSizeJunction(7) = pubSizeJunction(7) + 1
                pubSizeNiveau(getNivInd(getNiveau(80, wordInd)), 7) = pubSizeNiveau(getNivInd(getNiveau(80, wordInd)), 7) + 1
            End If
            If Not pubVocabularyJun(wordInd)._SweJunction = "***" And Not pubVocabularyJun(wordInd)._SweJunction = "###" And Not pubVocabularyJun(wordInd)._SweJunction = "" Then
                pubSizeJunction(8) = pubSizeJunction(8) + 1
                pubSizeNiveau(getNivInd(getNiveau(80, wordInd)), 8) = pubSizeNiveau(getNivInd(getNiveau(80, wordInd)), 8) + 1
            End If
            If Not pubVocabularyJun(wordInd)._GreJunction = "***" And Not pubVocabularyJun(wordInd)._GreJunction = "###" And Not pubVocabularyJun(wordInd)._GreJunction = "" Then
                pubSizeJunction(9) = pubSizeJunction(9) + 1
                pubSizeNiveau(getNivInd(getNiveau(80, wordInd)), 9) = pubSizeNiveau(getNivInd(getNiveau(80, wordInd)), 9) + 1
            End If
            If Not pubVocabularyJun(wordInd)._RusJunction = "***" And Not pubVocabularyJun(wordInd)._RusJunction = "###" And Not pubVocabularyJun(wordInd)._RusJunction = "" Then
                pubSizeJunction(10) = pubSizeJunction(10) + 1
                pubSizeNiveau(getNivInd(getNiveau(80, wordInd)), 10) = pubSizeNiveau(getNivInd(getNiveau(80, wordInd)), 10) + 1
            End If
            If Not pubVocabularyJun(wordInd)._PolJunction = "***" And Not pubVocabularyJun(wordInd)._PolJunction = "###" And Not pubVocabularyJun(wordInd)._PolJunction = "" Then
                pubSizeJunction(11) = pubSizeJunction(11) + 1
                pubSizeNiveau(getNivInd(getNiveau(80, wordInd)), 11) = pubSizeNiveau(getNivInd(getNiveau(80, wordInd)), 11) + 1
            End If
            If Not pubVocabularyJun(wordInd)._CroJunction = "***" And Not pubVocabularyJun(wordInd)._CroJunction = "###" And Not pubVocabularyJun(wordInd)._CroJunction = "" Then
                pubSizeJunction(12) = pubSizeJunction(12) + 1
                pubSizeNiveau(getNivInd(getNiveau(80, wordInd)), 12) = pubSizeNiveau(getNivInd(getNiveau(80, wordInd)), 12) + 1
            End If
            If Not pubVocabularyJun(wordInd)._AnyJunction = "***" And Not pubVocabularyJun(wordInd)._AnyJunction = "###" And Not pubVocabularyJun(wordInd)._AnyJunction = "" Then
                pubSizeJunction(13) = pubSizeJunction(13) + 1
                pubSizeNiveau(getNivInd(getNiveau(80, wordInd)), 13) = pubSizeNiveau(getNivInd(getNiveau(80, wordInd)), 13) + 1
            End If

            vocabularyJun = Nothing
            vocabularyJun = New clsVocabularyJun

        Next iCount

        xmlnodeListJunGer = Nothing
        xmlNodeListJunEsp = Nothing
        xmlNodeListJunEng = Nothing
        xmlNodeListJunFra = Nothing
        xmlNodeListJunSpa = Nothing
        xmlNodeListJunIta = Nothing
        xmlNodeListJunPor = Nothing
        xmlNodeListJunDan = Nothing
        xmlNodeListJunSwe = Nothing
        xmlNodeListJunGre = Nothing
        xmlNodeListJunRus = Nothing
        xmlNodeListJunPol = Nothing
        xmlNodeListJunCro = Nothing
        xmlNodeListJunSyn = Nothing
        xmlNodeListJunKon = Nothing
        xmlNodeListJunAny = Nothing

        ' Expressions

        xmlNodeListNiv = xmlDoc.GetElementsByTagName("Ausdruck")
        ' From here until the totals at the end, countVocExpression holds only this file's
        ' expression count.
        countVocExpression = xmlNodeListNiv.Count

        ' The expression lists ExpGer to ExpAny are matched to Ausdruck elements by position.
        xmlnodeListExpGer = xmlDoc.GetElementsByTagName("ExpGer")
        xmlNodeListExpEsp = xmlDoc.GetElementsByTagName("ExpEsp")
        xmlNodeListExpEng = xmlDoc.GetElementsByTagName("ExpEng")
        xmlNodeListExpFra = xmlDoc.GetElementsByTagName("ExpFra")
        xmlNodeListExpSpa = xmlDoc.GetElementsByTagName("ExpSpa")
        xmlNodeListExpIta = xmlDoc.GetElementsByTagName("ExpIta")
        xmlNodeListExpPor = xmlDoc.GetElementsByTagName("ExpPor")
        xmlNodeListExpDan = xmlDoc.GetElementsByTagName("ExpDan")
        xmlNodeListExpSwe = xmlDoc.GetElementsByTagName("ExpSwe")
        xmlNodeListExpGre = xmlDoc.GetElementsByTagName("ExpGre")
        xmlNodeListExpRus = xmlDoc.GetElementsByTagName("ExpRus")
        xmlNodeListExpPol = xmlDoc.GetElementsByTagName("ExpPol")
        xmlNodeListExpCro = xmlDoc.GetElementsByTagName("ExpCro")
        xmlNodeListExpSyn = xmlDoc.GetElementsByTagName("ExpSyn")
        xmlNodeListExpKon = xmlDoc.GetElementsByTagName("ExpKon")
        xmlNodeListExpAny = xmlDoc.GetElementsByTagName("ExpAny")

        ' Expressions get only the basic group rule and the size tallies. They are also left out
        ' of the Words total in the cooccurrence summary.
        For iCount = 1 To countVocExpression

            ' Appends the expression holder before its fields are read.
            pubVocabularyExp.Add(vocabularyExp)
            ' Example: 120 expressions from earlier calls and iCount 2 give slot 122.
            wordInd = countVocBasExpression + iCount

            pubVocabularyExp(wordInd)._NivExpression = xmlNodeListNiv.Item(iCount - 1).Attributes.Item(1).InnerText
            pubVocabularyExp(wordInd)._ThmExpression = xmlNodeListNiv.Item(iCount - 1).Attributes.Item(2).InnerText
            pubVocabularyExp(wordInd)._GrpExpression = xmlNodeListNiv.Item(iCount - 1).Attributes.Item(3).InnerText

            pubVocabularyExp(wordInd)._GerExpression = xmlnodeListExpGer.Item(iCount - 1).InnerText
            pubVocabularyExp(wordInd)._EspExpression = xmlNodeListExpEsp.Item(iCount - 1).InnerText
            pubVocabularyExp(wordInd)._EngExpression = xmlNodeListExpEng.Item(iCount - 1).InnerText
            pubVocabularyExp(wordInd)._FraExpression = xmlNodeListExpFra.Item(iCount - 1).InnerText
            pubVocabularyExp(wordInd)._SpaExpression = xmlNodeListExpSpa.Item(iCount - 1).InnerText
            pubVocabularyExp(wordInd)._ItaExpression = xmlNodeListExpIta.Item(iCount - 1).InnerText
            pubVocabularyExp(wordInd)._PorExpression = xmlNodeListExpPor.Item(iCount - 1).InnerText
            pubVocabularyExp(wordInd)._DanExpression = xmlNodeListExpDan.Item(iCount - 1).InnerText
            pubVocabularyExp(wordInd)._SweExpression = xmlNodeListExpSwe.Item(iCount - 1).InnerText
            pubVocabularyExp(wordInd)._GreExpression = xmlNodeListExpGre.Item(iCount - 1).InnerText
            pubVocabularyExp(wordInd)._RusExpression = xmlNodeListExpRus.Item(iCount - 1).InnerText
            pubVocabularyExp(wordInd)._PolExpression = xmlNodeListExpPol.Item(iCount - 1).InnerText
            pubVocabularyExp(wordInd)._CroExpression = xmlNodeListExpCro.Item(iCount - 1).InnerText
            pubVocabularyExp(wordInd)._SynExpression = xmlNodeListExpSyn.Item(iCount - 1).InnerText
            pubVocabularyExp(wordInd)._KonExpression = xmlNodeListExpKon.Item(iCount - 1).InnerText
            pubVocabularyExp(wordInd)._AnyExpression = xmlNodeListExpAny.Item(iCount - 1).InnerText

            ' Expressions accept only "-" or the 4, 9, 14, ... lengths.
            If pubVocabularyExp(wordInd)._GrpExpression = "-" Or pubVocabularyExp(wordInd)._GrpExpression.Length = 4 Or (pubVocabularyExp(wordInd)._GrpExpression.Length > 4 And ((pubVocabularyExp(wordInd)._GrpExpression.Length - 4) Mod 5) = 0) Then
            Else
                ' Expression numbers in this warning are positions among this file's Ausdruck
                ' elements.
                MsgBox("Warning: Length of Group Attribute not correct for Expression Number = " + iCount.ToString + " in " + fileType, vbOKOnly + vbExclamation, "readVocabulary: Checking")
            End If

            ' pubSizeExpression counts expressions per language, with 90 as the getNiveau
            ' argument.
            If Not pubVocabularyExp(wordInd)._EspExpression = "***" And Not pubVocabularyExp(wordInd)._EspExpression = "###" And Not pubVocabularyExp(wordInd)._EspExpression = "" Then
                pubSizeExpression(0) = pubSizeExpression(0) + 1
                ' 90 is the getNiveau argument for expressions.
                pubSizeNiveau(getNivInd(getNiveau(90, wordInd)), 0) = pubSizeNiveau(getNivInd(getNiveau(90, wordInd)), 0) + 1
            End If
            If Not pubVocabularyExp(wordInd)._GerExpression = "***" And Not pubVocabularyExp(wordInd)._GerExpression = "###" And Not pubVocabularyExp(wordInd)._GerExpression = "" Then
                pubSizeExpression(1) = pubSizeExpression(1) + 1
                pubSizeNiveau(getNivInd(getNiveau(90, wordInd)), 1) = pubSizeNiveau(getNivInd(getNiveau(90, wordInd)), 1) + 1
            End If
            If Not pubVocabularyExp(wordInd)._EngExpression = "***" And Not pubVocabularyExp(wordInd)._EngExpression = "###" And Not pubVocabularyExp(wordInd)._EngExpression = "" Then
                pubSizeExpression(2) = pubSizeExpression(2) + 1
                pubSizeNiveau(getNivInd(getNiveau(90, wordInd)), 2) = pubSizeNiveau(getNivInd(getNiveau(90, wordInd)), 2) + 1
            End If
            If Not pubVocabularyExp(wordInd)._FraExpression = "***" And Not pubVocabularyExp(wordInd)._FraExpression = "###" And Not pubVocabularyExp(wordInd)._FraExpression = "" Then
                pubSizeExpression(3) = pubSizeExpression(3) + 1
                pubSizeNiveau(getNivInd(getNiveau(90, wordInd)), 3) = pubSizeNiveau(getNivInd(getNiveau(90, wordInd)), 3) + 1
            End If
            If Not pubVocabularyExp(wordInd)._SpaExpression = "***" And Not pubVocabularyExp(wordInd)._SpaExpression = "###" And Not pubVocabularyExp(wordInd)._SpaExpression = "" Then
                pubSizeExpression(4) = pubSizeExpression(4) + 1
                pubSizeNiveau(getNivInd(getNiveau(90, wordInd)), 4) = pubSizeNiveau(getNivInd(getNiveau(90, wordInd)), 4) + 1
            End If
            If Not pubVocabularyExp(wordInd)._ItaExpression = "***" And Not pubVocabularyExp(wordInd)._ItaExpression = "###" And Not pubVocabularyExp(wordInd)._ItaExpression = "" Then
                pubSizeExpression(5) = pubSizeExpression(5) + 1
                pubSizeNiveau(getNivInd(getNiveau(90, wordInd)), 5) = pubSizeNiveau(getNivInd(getNiveau(90, wordInd)), 5) + 1
            End If
            If Not pubVocabularyExp(wordInd)._PorExpression = "***" And Not pubVocabularyExp(wordInd)._PorExpression = "###" And Not pubVocabularyExp(wordInd)._PorExpression = "" Then
                pubSizeExpression(6) = pubSizeExpression(6) + 1
                pubSizeNiveau(getNivInd(getNiveau(90, wordInd)), 6) = pubSizeNiveau(getNivInd(getNiveau(90, wordInd)), 6) + 1
            End If
            If Not pubVocabularyExp(wordInd)._DanExpression = "***" And Not pubVocabularyExp(wordInd)._DanExpression = "###" And Not pubVocabularyExp(wordInd)._DanExpression = "" Then
                pubSizeExpression(7) = pubSizeExpression(7) + 1
                pubSizeNiveau(getNivInd(getNiveau(90, wordInd)), 7) = pubSizeNiveau(getNivInd(getNiveau(90, wordInd)), 7) + 1
            End If
            If Not pubVocabularyExp(wordInd)._SweExpression = "***" And Not pubVocabularyExp(wordInd)._SweExpression = "###" And Not pubVocabularyExp(wordInd)._SweExpression = "" Then
                pubSizeExpression(8) = pubSizeExpression(8) + 1
                pubSizeNiveau(getNivInd(getNiveau(90, wordInd)), 8) = pubSizeNiveau(getNivInd(getNiveau(90, wordInd)), 8) + 1
            End If
            If Not pubVocabularyExp(wordInd)._GreExpression = "***" And Not pubVocabularyExp(wordInd)._GreExpression = "###" And Not pubVocabularyExp(wordInd)._GreExpression = "" Then
                pubSizeExpression(9) = pubSizeExpression(9) + 1
                pubSizeNiveau(getNivInd(getNiveau(90, wordInd)), 9) = pubSizeNiveau(getNivInd(getNiveau(90, wordInd)), 9) + 1
            End If
            If Not pubVocabularyExp(wordInd)._RusExpression = "***" And Not pubVocabularyExp(wordInd)._RusExpression = "###" And Not pubVocabularyExp(wordInd)._RusExpression = "" Then
                pubSizeExpression(10) = pubSizeExpression(10) + 1
                pubSizeNiveau(getNivInd(getNiveau(90, wordInd)), 10) = pubSizeNiveau(getNivInd(getNiveau(90, wordInd)), 10) + 1
            End If
            If Not pubVocabularyExp(wordInd)._PolExpression = "***" And Not pubVocabularyExp(wordInd)._PolExpression = "###" And Not pubVocabularyExp(wordInd)._PolExpression = "" Then
                pubSizeExpression(11) = pubSizeExpression(11) + 1
                pubSizeNiveau(getNivInd(getNiveau(90, wordInd)), 11) = pubSizeNiveau(getNivInd(getNiveau(90, wordInd)), 11) + 1
            End If
            If Not pubVocabularyExp(wordInd)._CroExpression = "***" And Not pubVocabularyExp(wordInd)._CroExpression = "###" And Not pubVocabularyExp(wordInd)._CroExpression = "" Then
                pubSizeExpression(12) = pubSizeExpression(12) + 1
                pubSizeNiveau(getNivInd(getNiveau(90, wordInd)), 12) = pubSizeNiveau(getNivInd(getNiveau(90, wordInd)), 12) + 1
            End If
            If Not pubVocabularyExp(wordInd)._AnyExpression = "***" And Not pubVocabularyExp(wordInd)._AnyExpression = "###" And Not pubVocabularyExp(wordInd)._AnyExpression = "" Then
                pubSizeExpression(13) = pubSizeExpression(13) + 1
                pubSizeNiveau(getNivInd(getNiveau(90, wordInd)), 13) = pubSizeNiveau(getNivInd(getNiveau(90, wordInd)), 13) + 1
            End If

            vocabularyExp = Nothing
            vocabularyExp = New clsVocabularyExp

        Next iCount

        xmlnodeListExpGer = Nothing
        xmlNodeListExpEsp = Nothing
        xmlNodeListExpEng = Nothing
        xmlNodeListExpFra = Nothing
        xmlNodeListExpSpa = Nothing
        xmlNodeListExpIta = Nothing
        xmlNodeListExpPor = Nothing
        xmlNodeListExpDan = Nothing
        xmlNodeListExpSwe = Nothing
        xmlNodeListExpGre = Nothing
        xmlNodeListExpRus = Nothing
        xmlNodeListExpPol = Nothing
        xmlNodeListExpCro = Nothing
        xmlNodeListExpSyn = Nothing
        xmlNodeListExpKon = Nothing
        xmlNodeListExpAny = Nothing

        ' Cooccurrences

        xmlNodeListNiv = xmlDoc.GetElementsByTagName("Kookkurrenz")
        ' From here until the totals at the end, countVocCooccurrence holds only this file's
        ' count.
        countVocCooccurrence = xmlNodeListNiv.Count

        ' The cooccurrence lists CooGer to CooAny are matched to Kookkurrenz elements by position.
        xmlnodeListCooGer = xmlDoc.GetElementsByTagName("CooGer")
        xmlNodeListCooEsp = xmlDoc.GetElementsByTagName("CooEsp")
        xmlNodeListCooEng = xmlDoc.GetElementsByTagName("CooEng")
        xmlNodeListCooFra = xmlDoc.GetElementsByTagName("CooFra")
        xmlNodeListCooSpa = xmlDoc.GetElementsByTagName("CooSpa")
        xmlNodeListCooIta = xmlDoc.GetElementsByTagName("CooIta")
        xmlNodeListCooPor = xmlDoc.GetElementsByTagName("CooPor")
        xmlNodeListCooDan = xmlDoc.GetElementsByTagName("CooDan")
        xmlNodeListCooSwe = xmlDoc.GetElementsByTagName("CooSwe")
        xmlNodeListCooGre = xmlDoc.GetElementsByTagName("CooGre")
        xmlNodeListCooRus = xmlDoc.GetElementsByTagName("CooRus")
        xmlNodeListCooPol = xmlDoc.GetElementsByTagName("CooPol")
        xmlNodeListCooCro = xmlDoc.GetElementsByTagName("CooCro")
        xmlNodeListCooSyn = xmlDoc.GetElementsByTagName("CooSyn")
        xmlNodeListCooKon = xmlDoc.GetElementsByTagName("CooKon")
        xmlNodeListCooAny = xmlDoc.GetElementsByTagName("CooAny")

        ' Cooccurrences are read for every fileType, not only for the cooccurrence file. Any
        ' Kookkurrenz element in a loaded file is appended here.
        For iCount = 1 To countVocCooccurrence

            ' Appends the cooccurrence holder before its fields are read.
            pubVocabularyCoo.Add(vocabularyCoo)
            ' Example: with no cooccurrences before this file, iCount 1 gives slot 1.
            wordInd = countVocBasCooccurrence + iCount

            pubVocabularyCoo(wordInd)._NivCooccurrence = xmlNodeListNiv.Item(iCount - 1).Attributes.Item(1).InnerText
            pubVocabularyCoo(wordInd)._ThmCooccurrence = xmlNodeListNiv.Item(iCount - 1).Attributes.Item(2).InnerText
            pubVocabularyCoo(wordInd)._GrpCooccurrence = xmlNodeListNiv.Item(iCount - 1).Attributes.Item(3).InnerText

            pubVocabularyCoo(wordInd)._GerCooccurrence = xmlnodeListCooGer.Item(iCount - 1).InnerText
            pubVocabularyCoo(wordInd)._EspCooccurrence = xmlNodeListCooEsp.Item(iCount - 1).InnerText
            pubVocabularyCoo(wordInd)._EngCooccurrence = xmlNodeListCooEng.Item(iCount - 1).InnerText
            pubVocabularyCoo(wordInd)._FraCooccurrence = xmlNodeListCooFra.Item(iCount - 1).InnerText
            pubVocabularyCoo(wordInd)._SpaCooccurrence = xmlNodeListCooSpa.Item(iCount - 1).InnerText
            pubVocabularyCoo(wordInd)._ItaCooccurrence = xmlNodeListCooIta.Item(iCount - 1).InnerText
            pubVocabularyCoo(wordInd)._PorCooccurrence = xmlNodeListCooPor.Item(iCount - 1).InnerText
            pubVocabularyCoo(wordInd)._DanCooccurrence = xmlNodeListCooDan.Item(iCount - 1).InnerText
            pubVocabularyCoo(wordInd)._SweCooccurrence = xmlNodeListCooSwe.Item(iCount - 1).InnerText
            pubVocabularyCoo(wordInd)._GreCooccurrence = xmlNodeListCooGre.Item(iCount - 1).InnerText
            pubVocabularyCoo(wordInd)._RusCooccurrence = xmlNodeListCooRus.Item(iCount - 1).InnerText
            pubVocabularyCoo(wordInd)._PolCooccurrence = xmlNodeListCooPol.Item(iCount - 1).InnerText
            pubVocabularyCoo(wordInd)._CroCooccurrence = xmlNodeListCooCro.Item(iCount - 1).InnerText
            pubVocabularyCoo(wordInd)._SynCooccurrence = xmlNodeListCooSyn.Item(iCount - 1).InnerText
            pubVocabularyCoo(wordInd)._KonCooccurrence = xmlNodeListCooKon.Item(iCount - 1).InnerText
            pubVocabularyCoo(wordInd)._AnyCooccurrence = xmlNodeListCooAny.Item(iCount - 1).InnerText

            ' Cooccurrences accept only "-" or the 4, 9, 14, ... lengths.
            If pubVocabularyCoo(wordInd)._GrpCooccurrence = "-" Or pubVocabularyCoo(wordInd)._GrpCooccurrence.Length = 4 Or (pubVocabularyCoo(wordInd)._GrpCooccurrence.Length > 4 And ((pubVocabularyCoo(wordInd)._GrpCooccurrence.Length - 4) Mod 5) = 0) Then
            Else
                MsgBox("Warning: Length of Group Attribute not correct for Expression Number = " + iCount.ToString + " in " + fileType, vbOKOnly + vbExclamation, "readVocabulary: Checking")
            End If

            ' pubSizeCooccurrence counts cooccurrences per language, with 100 as the getNiveau
            ' argument.
            If Not pubVocabularyCoo(wordInd)._EspCooccurrence = "***" And Not pubVocabularyCoo(wordInd)._EspCooccurrence = "###" And Not pubVocabularyCoo(wordInd)._EspCooccurrence = "" Then
                pubSizeCooccurrence(0) = pubSizeCooccurrence(0) + 1
                ' 100 is the getNiveau argument for cooccurrences.
                pubSizeNiveau(getNivInd(getNiveau(100, wordInd)), 0) = pubSizeNiveau(getNivInd(getNiveau(100, wordInd)), 0) + 1
            End If
            If Not pubVocabularyCoo(wordInd)._GerCooccurrence = "***" And Not pubVocabularyCoo(wordInd)._GerCooccurrence = "###" And Not pubVocabularyCoo(wordInd)._GerCooccurrence = "" Then
                pubSizeCooccurrence(1) = pubSizeCooccurrence(1) + 1
                pubSizeNiveau(getNivInd(getNiveau(100, wordInd)), 1) = pubSizeNiveau(getNivInd(getNiveau(100, wordInd)), 1) + 1
            End If
            If Not pubVocabularyCoo(wordInd)._EngCooccurrence = "***" And Not pubVocabularyCoo(wordInd)._EngCooccurrence = "###" And Not pubVocabularyCoo(wordInd)._EngCooccurrence = "" Then
                pubSizeCooccurrence(2) = pubSizeCooccurrence(2) + 1
                pubSizeNiveau(getNivInd(getNiveau(100, wordInd)), 2) = pubSizeNiveau(getNivInd(getNiveau(100, wordInd)), 2) + 1
            End If
            If Not pubVocabularyCoo(wordInd)._FraCooccurrence = "***" And Not pubVocabularyCoo(wordInd)._FraCooccurrence = "###" And Not pubVocabularyCoo(wordInd)._FraCooccurrence = "" Then
                pubSizeCooccurrence(3) = pubSizeCooccurrence(3) + 1
                pubSizeNiveau(getNivInd(getNiveau(100, wordInd)), 3) = pubSizeNiveau(getNivInd(getNiveau(100, wordInd)), 3) + 1
            End If
            If Not pubVocabularyCoo(wordInd)._SpaCooccurrence = "***" And Not pubVocabularyCoo(wordInd)._SpaCooccurrence = "###" And Not pubVocabularyCoo(wordInd)._SpaCooccurrence = "" Then
                pubSizeCooccurrence(4) = pubSizeCooccurrence(4) + 1
                pubSizeNiveau(getNivInd(getNiveau(100, wordInd)), 4) = pubSizeNiveau(getNivInd(getNiveau(100, wordInd)), 4) + 1
            End If
            If Not pubVocabularyCoo(wordInd)._ItaCooccurrence = "***" And Not pubVocabularyCoo(wordInd)._ItaCooccurrence = "###" And Not pubVocabularyCoo(wordInd)._ItaCooccurrence = "" Then
                pubSizeCooccurrence(5) = pubSizeCooccurrence(5) + 1
                pubSizeNiveau(getNivInd(getNiveau(100, wordInd)), 5) = pubSizeNiveau(getNivInd(getNiveau(100, wordInd)), 5) + 1
            End If
            If Not pubVocabularyCoo(wordInd)._PorCooccurrence = "***" And Not pubVocabularyCoo(wordInd)._PorCooccurrence = "###" And Not pubVocabularyCoo(wordInd)._PorCooccurrence = "" Then
                pubSizeCooccurrence(6) = pubSizeCooccurrence(6) + 1
                pubSizeNiveau(getNivInd(getNiveau(100, wordInd)), 6) = pubSizeNiveau(getNivInd(getNiveau(100, wordInd)), 6) + 1
            End If
            If Not pubVocabularyCoo(wordInd)._DanCooccurrence = "***" And Not pubVocabularyCoo(wordInd)._DanCooccurrence = "###" And Not pubVocabularyCoo(wordInd)._DanCooccurrence = "" Then
                pubSizeCooccurrence(7) = pubSizeCooccurrence(7) + 1
                pubSizeNiveau(getNivInd(getNiveau(100, wordInd)), 7) = pubSizeNiveau(getNivInd(getNiveau(100, wordInd)), 7) + 1
            End If
            If Not pubVocabularyCoo(wordInd)._SweCooccurrence = "***" And Not pubVocabularyCoo(wordInd)._SweCooccurrence = "###" And Not pubVocabularyCoo(wordInd)._SweCooccurrence = "" Then
                pubSizeCooccurrence(8) = pubSizeCooccurrence(8) + 1
                pubSizeNiveau(getNivInd(getNiveau(100, wordInd)), 8) = pubSizeNiveau(getNivInd(getNiveau(100, wordInd)), 8) + 1
            End If
            If Not pubVocabularyCoo(wordInd)._GreCooccurrence = "***" And Not pubVocabularyCoo(wordInd)._GreCooccurrence = "###" And Not pubVocabularyCoo(wordInd)._GreCooccurrence = "" Then
                pubSizeCooccurrence(9) = pubSizeCooccurrence(9) + 1
                pubSizeNiveau(getNivInd(getNiveau(100, wordInd)), 9) = pubSizeNiveau(getNivInd(getNiveau(100, wordInd)), 9) + 1
            End If
            If Not pubVocabularyCoo(wordInd)._RusCooccurrence = "***" And Not pubVocabularyCoo(wordInd)._RusCooccurrence = "###" And Not pubVocabularyCoo(wordInd)._RusCooccurrence = "" Then
                pubSizeCooccurrence(10) = pubSizeCooccurrence(10) + 1
                pubSizeNiveau(getNivInd(getNiveau(100, wordInd)), 10) = pubSizeNiveau(getNivInd(getNiveau(100, wordInd)), 10) + 1
            End If
            If Not pubVocabularyCoo(wordInd)._PolCooccurrence = "***" And Not pubVocabularyCoo(wordInd)._PolCooccurrence = "###" And Not pubVocabularyCoo(wordInd)._PolCooccurrence = "" Then
                pubSizeCooccurrence(11) = pubSizeCooccurrence(11) + 1
                pubSizeNiveau(getNivInd(getNiveau(100, wordInd)), 11) = pubSizeNiveau(getNivInd(getNiveau(100, wordInd)), 11) + 1
            End If
            If Not pubVocabularyCoo(wordInd)._CroCooccurrence = "***" And Not pubVocabularyCoo(wordInd)._CroCooccurrence = "###" And Not pubVocabularyCoo(wordInd)._CroCooccurrence = "" Then
                pubSizeCooccurrence(12) = pubSizeCooccurrence(12) + 1
                pubSizeNiveau(getNivInd(getNiveau(100, wordInd)), 12) = pubSizeNiveau(getNivInd(getNiveau(100, wordInd)), 12) + 1
            End If
            If Not pubVocabularyCoo(wordInd)._AnyCooccurrence = "***" And Not pubVocabularyCoo(wordInd)._AnyCooccurrence = "###" And Not pubVocabularyCoo(wordInd)._AnyCooccurrence = "" Then
                pubSizeCooccurrence(13) = pubSizeCooccurrence(13) + 1
                pubSizeNiveau(getNivInd(getNiveau(100, wordInd)), 13) = pubSizeNiveau(getNivInd(getNiveau(100, wordInd)), 13) + 1
            End If

            vocabularyCoo = Nothing
            vocabularyCoo = New clsVocabularyCoo

        Next iCount

        ' Once the cooccurrence lists are released, only the group section remains, and it works
        ' from the Gruppe elements and their children alone.
        xmlnodeListCooGer = Nothing
        xmlNodeListCooEsp = Nothing
        xmlNodeListCooEng = Nothing
        xmlNodeListCooFra = Nothing
        xmlNodeListCooSpa = Nothing
        xmlNodeListCooIta = Nothing
        xmlNodeListCooPor = Nothing
        xmlNodeListCooDan = Nothing
        xmlNodeListCooSwe = Nothing
        xmlNodeListCooGre = Nothing
        xmlNodeListCooRus = Nothing
        xmlNodeListCooPol = Nothing
        xmlNodeListCooCro = Nothing
        xmlNodeListCooSyn = Nothing
        xmlNodeListCooKon = Nothing
        xmlNodeListCooAny = Nothing

        ' Groups

        grpInd = 0

        ' Group members are read from the child nodes of each Gruppe, not from document-wide tag
        ' lists, so groups do not depend on the pairing rule used for words.
        xmlNodeListGrp = xmlDoc.GetElementsByTagName("Gruppe")
        ' Until the totals at the end, countVocGroup holds the number of Gruppe elements in this
        ' file, including those the filter below skips. It is replaced later by the base plus the
        ' groups kept.
        countVocGroup = xmlNodeListGrp.Count

        ' With no Gruppe element the loop is skipped and the group total stays at its base.
        For iCount = 1 To countVocGroup

            ' Groups keep their number in attribute 0, unlike word entries, whose attribute 0 is
            ' never read.
            checkGrpString = xmlNodeListGrp.Item(iCount - 1).Attributes.Item(0).InnerText
            ' Only group numbers starting with F, G, C, D or EF are loaded. Every other Gruppe
            ' element is skipped entirely and counted nowhere, so grpInd, not the element count,
            ' gives the number of groups kept.
            If checkGrpString.StartsWith("F") Or checkGrpString.StartsWith("G") Or checkGrpString.StartsWith("EF") Or checkGrpString.StartsWith("C") Or checkGrpString.StartsWith("D") Then

                ' grpInd counts kept groups only; it starts at 0 for each file.
                grpInd = grpInd + 1
                ' Groups are appended only when kept. Skipped Gruppe elements leave no slot
                ' behind, so the kept groups of one file sit next to each other in the list.
                pubVocabularyGrp.Add(vocabularyGrp)
                ' grpInd counts only kept groups, so each group's slot is the earlier group total
                ' plus its position among the kept groups, not among all Gruppe elements.
                wordInd = countVocBasGroup + grpInd

                ' Attributes 0-4 are taken by position. A Gruppe with fewer than five attributes
                ' throws here, because Item returns Nothing for a missing position.
                pubVocabularyGrp(wordInd)._GrpNumber = xmlNodeListGrp.Item(iCount - 1).Attributes.Item(0).InnerText
                ' _GrpType, _GrpName, _GrpTheme and _GrpLink are copied as text without checks.
                ' Only _GrpNumber and the members are validated below.
                pubVocabularyGrp(wordInd)._GrpType = xmlNodeListGrp.Item(iCount - 1).Attributes.Item(1).InnerText
                pubVocabularyGrp(wordInd)._GrpName = xmlNodeListGrp.Item(iCount - 1).Attributes.Item(2).InnerText
                pubVocabularyGrp(wordInd)._GrpTheme = xmlNodeListGrp.Item(iCount - 1).Attributes.Item(3).InnerText
                ' Attribute 4 is the last one read, and any attributes after it are ignored.
                pubVocabularyGrp(wordInd)._GrpLink = xmlNodeListGrp.Item(iCount - 1).Attributes.Item(4).InnerText

                ' iCount1 restarts for every group. It ends equal to the number of slots filled.
                iCount1 = 0

                ' ChildNodes counts every child node, so a comment node inside a Gruppe counts as
                ' a member. Whitespace between elements is dropped, because XmlDocument does not
                ' preserve it by default.
                For iCount2 = 1 To xmlNodeListGrp.Item(iCount - 1).ChildNodes.Count

                    ' Members beyond pubDimGroupMembers are ignored without a warning. Slots 1 to
                    ' pubDimGroupMembers are filled in file order.
                    If iCount2 <= pubDimGroupMembers Then

                        ' iCount1 rises together with iCount2 while the cap has not been reached,
                        ' so inside this branch both hold the same value.
                        iCount1 = iCount1 + 1
                        ' InnerText includes the text of all descendants, so markup inside a
                        ' member element is flattened into one string.
                        pubVocabularyGrp(wordInd)._GrpMember(iCount2) = xmlNodeListGrp.Item(iCount - 1).ChildNodes.Item(iCount2 - 1).InnerText

                        ' Accepted member lengths are 8 or 12 for any group, and 9 or 13 only when
                        ' the group number starts with E. A failing length only warns; the member
                        ' stays stored as read.
                        If pubVocabularyGrp(wordInd)._GrpMember(iCount2).Length = 8 Or pubVocabularyGrp(wordInd)._GrpMember(iCount2).Length = 12 Or (pubVocabularyGrp(wordInd)._GrpNumber.StartsWith("E") And (pubVocabularyGrp(wordInd)._GrpMember(iCount2).Length = 9 Or pubVocabularyGrp(wordInd)._GrpMember(iCount2).Length = 13)) Then
                        Else
                            ' The warning names the group number and the member position, not a
                            ' word index, so the member can be found in the file.
                            MsgBox("Warning: Length of Group Member ID <> 8/12 (standard) <> 9/13 (extra) for Group Number = " + pubVocabularyGrp(wordInd)._GrpNumber + " / Group Member = " + iCount2.ToString, vbOKOnly + vbExclamation, "readVocabulary: Checking")
                        End If

                        ' Groups whose number starts with EH take this branch instead of the E
                        ' rewrite below, and their members are expected to be 13 characters long.
                        If pubVocabularyGrp(wordInd)._GrpNumber.StartsWith("EH") Then
                            If pubVocabularyGrp(wordInd)._GrpMember(iCount2).Length = 13 Then
                                ' In a 13-character member, characters 0-2 give the class,
                                ' character 3 is skipped, characters 4-8 give the number and
                                ' characters 9-12 are kept in vocTypeExt0.
                                vocTypeClass = pubVocabularyGrp(wordInd)._GrpMember(iCount2).Substring(0, 3)
                                ' Val reads the five characters as a number and gives 0 if they do
                                ' not start with digits. Such a member is then shifted from 0 and
                                ' points at its class base.
                                vocNumber = Val(pubVocabularyGrp(wordInd)._GrpMember(iCount2).Substring(4, 5))
                                vocTypeExt0 = pubVocabularyGrp(wordInd)._GrpMember(iCount2).Substring(9, 4)

                                ' The eight shifted classes and their bases are the same as in the
                                ' E rewrite below. A class that matches none of them keeps its
                                ' number as parsed.
                                If vocTypeClass = "Pro" Then
                                    vocNumber = countVocBasPronomen + vocNumber
                                End If
                                If vocTypeClass = "Nom" Then
                                    vocNumber = countVocBasNomen + vocNumber
                                End If
                                If vocTypeClass = "Ver" Then
                                    vocNumber = countVocBasVerb + vocNumber
                                End If
                                If vocTypeClass = "Adv" Then
                                    vocNumber = countVocBasAdverb + vocNumber
                                End If
                                If vocTypeClass = "Adj" Then
                                    vocNumber = countVocBasAdjective + vocNumber
                                End If
                                If vocTypeClass = "Pre" Then
                                    vocNumber = countVocBasPreposition + vocNumber
                                End If
                                If vocTypeClass = "Par" Then
                                    vocNumber = countVocBasParticle + vocNumber
                                End If
                                If vocTypeClass = "Jun" Then
                                    vocNumber = countVocBasJunction + vocNumber
                                End If

                                ' The rebuilt member is the class, the five-digit shifted number
                                ' and the kept four characters, 12 characters in all while the
                                ' number stays below 100000. Example: with 300 verbs loaded
                                ' before, Ver?00007xxxx becomes Ver00307xxxx.
                                vocHelpString = vocTypeClass + vocNumber.ToString("00000") + vocTypeExt0
                                ' The rebuilt ID replaces the member in place, so later readers of
                                ' _GrpMember see only the shifted form.
                                pubVocabularyGrp(wordInd)._GrpMember(iCount2) = vocHelpString

                            Else
                                ' An EH member of any length other than 13 is left as read, with
                                ' only this warning.
                                MsgBox("Warning: Length of Group Member ID <> 9/13 (extra) for Group Number = " + pubVocabularyGrp(wordInd)._GrpNumber + " / Group Member = " + iCount2.ToString, vbOKOnly + vbExclamation, "readVocabulary: Checking")
                            End If

                        Else
                            ' Only groups whose number starts with E reach this rewrite, and the
                            ' filter above lets through only those starting with EF. Their member
                            ' numbers count from 1 within the file being read, and are shifted
                            ' here by the base count of their class so they point at the entries
                            ' this call appended.
                            If pubVocabularyGrp(wordInd)._GrpNumber.StartsWith("E") Then
                                ' Only 9-character members are rewritten. An 8-, 12- or
                                ' 13-character member passes the length check above, then lands in
                                ' the warning below and is kept unchanged.
                                If pubVocabularyGrp(wordInd)._GrpMember(iCount2).Length = 9 Then
                                    ' Characters 0-2 give the class. Character 3 is skipped, and
                                    ' characters 4-8 give the number. The member must therefore be
                                    ' three class letters, one further character, then five
                                    ' digits.
                                    vocTypeClass = pubVocabularyGrp(wordInd)._GrpMember(iCount2).Substring(0, 3)
                                    ' Val reads the leading digits and gives 0 when the text does
                                    ' not start with a number. Under Option Strict Off the
                                    ' resulting Double is narrowed to Integer implicitly.
                                    vocNumber = Val(pubVocabularyGrp(wordInd)._GrpMember(iCount2).Substring(4, 5))

                                    ' Worked example: with 1500 nouns loaded by earlier calls, the
                                    ' 9-character member Nom?00042 becomes Nom01542, the slot
                                    ' where the 42nd noun of this file was stored. The class is
                                    ' read from characters 0-2 and the number from characters 4-8.
                                    ' Classes not tested here, including expressions and
                                    ' cooccurrences, keep their number unshifted.
                                    If vocTypeClass = "Pro" Then
                                        ' Pronoun members add countVocBasPronomen, the pronoun
                                        ' total that stood before this file.
                                        vocNumber = countVocBasPronomen + vocNumber
                                    End If
                                    If vocTypeClass = "Nom" Then
                                        vocNumber = countVocBasNomen + vocNumber
                                    End If
                                    If vocTypeClass = "Ver" Then
                                        vocNumber = countVocBasVerb + vocNumber
                                    End If
                                    If vocTypeClass = "Adv" Then
                                        vocNumber = countVocBasAdverb + vocNumber
                                    End If
                                    If vocTypeClass = "Adj" Then
                                        vocNumber = countVocBasAdjective + vocNumber
                                    End If
                                    ' Preposition and particle members are shifted even though
                                    ' those classes have no E-level tally. The shift depends only
                                    ' on the member's first three characters.
                                    If vocTypeClass = "Pre" Then
                                        vocNumber = countVocBasPreposition + vocNumber
                                    End If
                                    If vocTypeClass = "Par" Then
                                        vocNumber = countVocBasParticle + vocNumber
                                    End If
                                    If vocTypeClass = "Jun" Then
                                        vocNumber = countVocBasJunction + vocNumber
                                    End If

                                    ' The rebuilt ID has the standard length of 8 only while the
                                    ' shifted number stays below 100000. From 100000 on, the
                                    ' format widens to six digits and the ID grows to 9
                                    ' characters.
                                    vocHelpString = vocTypeClass + vocNumber.ToString("00000")
                                    ' The rewritten ID replaces the member in place, so later
                                    ' readers only ever see the shifted number for these members.
                                    pubVocabularyGrp(wordInd)._GrpMember(iCount2) = vocHelpString

                                Else
                                    ' Shown for an E-group member of length 8, 12 or 13. Such a
                                    ' member is kept as read, without any shift.
                                    MsgBox("Warning: Length of Group Member ID <> 9 (extra) for Group Number = " + pubVocabularyGrp(wordInd)._GrpNumber + " / Group Member = " + iCount2.ToString, vbOKOnly + vbExclamation, "readVocabulary: Checking")
                                End If
                            End If
                        End If

                    End If ' iCount2 <= pubDimGroupMembers

                Next iCount2

                ' Slot 0 holds how many members were stored, which is the child count capped at
                ' pubDimGroupMembers. Example: 7 children with a limit of 5 give members 1-5 and
                ' slot 0 = 5.
                pubVocabularyGrp(wordInd)._GrpMember(0) = iCount1

                ' A fresh holder object is needed for the same reason as in the word sections: a
                ' second Add of one object would share it between two group slots.
                vocabularyGrp = Nothing
                vocabularyGrp = New clsVocabularyGrp

            End If ' Stated groups only

        Next iCount

        ' The counts become running totals again: the base plus this file. Example: 1500 nouns
        ' before and 320 in this file give 1820.
        countVocPronomen = countVocBasPronomen + countVocPronomen
        ' countVocNomen, which held this file's Nomen count since the noun section, becomes the
        ' running total here.
        countVocNomen = countVocBasNomen + countVocNomen
        countVocVerb = countVocBasVerb + countVocVerb
        countVocAdjective = countVocBasAdjective + countVocAdjective
        countVocAdverb = countVocBasAdverb + countVocAdverb
        countVocPreposition = countVocBasPreposition + countVocPreposition
        countVocParticle = countVocBasParticle + countVocParticle
        countVocJunction = countVocBasJunction + countVocJunction
        countVocExpression = countVocBasExpression + countVocExpression
        ' From here on all ten class counters are cumulative again, so the next call takes them as
        ' its bases.
        countVocCooccurrence = countVocBasCooccurrence + countVocCooccurrence
        ' Groups use grpInd, the number of groups kept, not the count of Gruppe elements in the
        ' file.
        countVocGroup = countVocBasGroup + grpInd

        ' pubSizeBas* record, for the classes listed, the totals that stood before this file was
        ' read.
        pubSizeBasPronomen = countVocBasPronomen
        ' These copies are made after the totals, but they hold the bases, not the new totals. No
        ' group counterpart is set among them.
        pubSizeBasNomen = countVocBasNomen
        pubSizeBasVerb = countVocBasVerb
        pubSizeBasAdjective = countVocBasAdjective
        pubSizeBasAdverb = countVocBasAdverb
        pubSizeBasPreposition = countVocBasPreposition
        pubSizeBasParticle = countVocBasParticle
        pubSizeBasJunction = countVocBasJunction
        pubSizeBasExpression = countVocBasExpression
        pubSizeBasCooccurrence = countVocBasCooccurrence

        ' Reached only if no exception was thrown while reading. Errors after Load are not caught
        ' here and propagate to the caller, leaving the entries appended so far in the lists and
        ' the counters already raised.
        correctVocabulary = True

        ' The word summary appears only after the cooccurrence file is loaded. The totals are
        ' cumulative, so they cover every file loaded before it in the same run. Expressions and
        ' cooccurrences are left out of the Words sum.
        If fileType = "cooccurrence" Then
            ' The Words sum adds the eight word-class totals, all cumulative. For example, 200
            ' pronouns and 1820 nouns with no other words show 2020 Words. formatPretty gets 5
            ' here and 4 in the extra summary.
            vocHelpString = formatPretty(countVocPronomen, 5) + " Pronouns" + vbCrLf + formatPretty(countVocNomen, 5) + " Nouns" + vbCrLf + formatPretty(countVocVerb, 5) + " Verbs" + vbCrLf + formatPretty(countVocAdverb, 5) + " Adverbs" + vbCrLf + formatPretty(countVocAdjective, 5) + " Adjectives" + vbCrLf + formatPretty(countVocPreposition, 5) + " Prepositions" + vbCrLf + formatPretty(countVocParticle, 5) + " Particles" + vbCrLf + formatPretty(countVocJunction, 5) + " Junctions" + vbCrLf + " " + vbCrLf + formatPretty(countVocPronomen + countVocNomen + countVocVerb + countVocAdverb + countVocAdjective + countVocPreposition + countVocParticle + countVocJunction, 5) + " Words"
            ' The box is modal, so the function does not return until the user closes it.
            MsgBox(vocHelpString, vbOKOnly + vbInformation, "Standard Vocabulary!")

        ElseIf fileType = "extra" Then
            ' Replaces the -1 marker with the sum of slots 1-20. The slots accumulate over all
            ' calls, so E-levels read from other files are included as well.
            pubVocExtAvail(0) = pubVocExtAvail(1) + pubVocExtAvail(2) + pubVocExtAvail(3) + pubVocExtAvail(4) + pubVocExtAvail(5) + pubVocExtAvail(6) + pubVocExtAvail(7) + pubVocExtAvail(8) + pubVocExtAvail(9) + pubVocExtAvail(10) + pubVocExtAvail(11) + pubVocExtAvail(12) + pubVocExtAvail(13) + pubVocExtAvail(14) + pubVocExtAvail(15) + pubVocExtAvail(16) + pubVocExtAvail(17) + pubVocExtAvail(18) + pubVocExtAvail(19) + pubVocExtAvail(20)

            ' The label order must match the slot order of the EA to EZ tallies in the noun, verb,
            ' adverb and adjective sections.
            vocHelpString = formatPretty(pubVocExtAvail(1), 4) + " Astronomy" + vbCrLf + formatPretty(pubVocExtAvail(2), 4) + " Biology" + vbCrLf + formatPretty(pubVocExtAvail(3), 4) + " Chemestry" + vbCrLf + formatPretty(pubVocExtAvail(4), 4) + " Medicine" + vbCrLf + formatPretty(pubVocExtAvail(5), 4) + " Economy" + vbCrLf + formatPretty(pubVocExtAvail(6), 4) + " Geosciences" + vbCrLf + formatPretty(pubVocExtAvail(7), 4) + " History" + vbCrLf + formatPretty(pubVocExtAvail(8), 4) + " Informatics" + vbCrLf + formatPretty(pubVocExtAvail(9), 4) + " Jurisprudence" + vbCrLf + formatPretty(pubVocExtAvail(10), 4) + " Art/Culture" + vbCrLf + formatPretty(pubVocExtAvail(11), 4) + " Linguistics" + vbCrLf + formatPretty(pubVocExtAvail(12), 4) + " Mathematics" + vbCrLf + formatPretty(pubVocExtAvail(13), 4) + " Physics" + vbCrLf + formatPretty(pubVocExtAvail(14), 4) + " Religion" + vbCrLf + formatPretty(pubVocExtAvail(15), 4) + " Social Sciences" + vbCrLf + formatPretty(pubVocExtAvail(16), 4) + " Technology" + vbCrLf + formatPretty(pubVocExtAvail(17), 4) + " Music" + vbCrLf + formatPretty(pubVocExtAvail(18), 4) + " Philosophy" + vbCrLf + formatPretty(pubVocExtAvail(19), 4) + " Psychology" + vbCrLf + formatPretty(pubVocExtAvail(20), 4) + " Sports" + vbCrLf + " " + vbCrLf + formatPretty(pubVocExtAvail(0), 4) + " Words"
            ' Shows the twenty per-code counts and their sum. The counts are cumulative over every
            ' file read, so calling with extra twice shows each code counted twice.
            MsgBox(vocHelpString, vbOKOnly + vbInformation, "Technical Vocabulary!")
        End If

        ' Returns True after a full read, also for an unrecognised fileType. On a load failure the
        ' Exit Function in the Catch returns False instead.
        Return correctVocabulary


    End Function

End Module
