''' <summary>
''' Types, settings and shared state of the translator. The configuration values come from the
''' application settings; the sizes are set when frmEsperanto starts.
''' </summary>
Module Globals

    ''' <summary>
    ''' The members follow the same order as the first eight vocabulary lists below, pronouns
    ''' through junctions.
    ''' </summary>
    Public Enum WordType
        Pronomen
        Nomen
        Verb
        Adjective
        Adverb
        Preposition
        Particle
        Junction
    End Enum

    ' Codes 1 to 13 index pubLanguage and the pubTerm* labels.
    Public Enum LangName
        ''' <summary>
        ''' Numbering starts at 1 so that slot 0 of the per-language arrays stays free for
        ''' Esperanto. AnyLang is 13, the top bound of those arrays, and checkLanguage returns only
        ''' 1 to 12 or -1.
        ''' </summary>
        Deutsch = 1
        English
        Francais
        Espanol
        Italiano
        Portoguese
        Dansk
        Svenska
        Ellenika
        Russkij
        Polski
        Hrvatski
        AnyLang
    End Enum

    ''' <summary>
    ''' saveNode branches on this type. Sentence stores the whole original text, single-text types
    ''' replace what follows the node's first colon, and the Properties, Adjective, Adverb and
    ''' Participe types also rewrite child nodes from index 0.
    ''' </summary>
    Public Enum EleType
        Sentence
        Junction
        Particle
        Subject
        SubjectProperties
        SubjectAdjective
        SubjectAdverb
        SubjectParticipe
        Predicate
        PredicateProperties
        PredicateAdverb
        Objekt
        ObjectProperties
        ObjectAdjective
        ObjectAdverb
        ObjectParticipe
        Interpunctuation
    End Enum

    ' Files, from the application settings; a relative name is taken beside the program.
    Private programDir As String = AppDomain.CurrentDomain.BaseDirectory
    ''' <summary>
    ''' programDir must stay declared above, because module fields are initialised in text order and
    ''' Path.Combine throws on a Nothing first path. A rooted setting comes back from Combine
    ''' unchanged.
    ''' </summary>
    Public pubVocabularyFile As String = IO.Path.Combine(programDir, My.Settings.VocabularyFile)
    Public pubVocabularyFile2 As String = IO.Path.Combine(programDir, My.Settings.VocabularyFile2)
    Public pubVocabularyFile3 As String = IO.Path.Combine(programDir, My.Settings.VocabularyFile3)
    Public pubVocabularyFile4 As String = IO.Path.Combine(programDir, My.Settings.VocabularyFile4)
    Public pubVocabularyFile5 As String = IO.Path.Combine(programDir, My.Settings.VocabularyFile5)
    Public pubVocabularyExt As String = IO.Path.Combine(programDir, My.Settings.VocabularyExt)
    Public pubVocaLinkingFile As String = IO.Path.Combine(programDir, My.Settings.VocaLinkingFile)
    Public pubDirFlagIcons As String = IO.Path.Combine(programDir, My.Settings.DirFlagIcons)

    ''' <summary>
    ''' saveNode uses this as the index into every pubTerm* array, so it must stay within 0 to 13.
    ''' checkMultiples prompts in German only when it is 1.
    ''' </summary>
    Public pubFromLanguage As Integer

    ' Bounds of the grammar arrays and of the group members
    Public pubSizeSentence, pubSizeSubject, pubSizePredicate, pubSizeObject, pubSizeGJunction, pubSizeGParticle, pubSizeInterpunct As Integer
    Public pubDimGroupMembers As Integer

    ''' <summary>
    ''' Declared without New, so it is Nothing until assigned, while checkLanguage and saveNode both
    ''' dereference it.
    ''' </summary>
    Public pubDataGrammar As Grammar

    Public pubVocabularyPro As New List(Of clsVocabularyPro)
    Public pubVocabularyNom As New List(Of clsVocabularyNom)
    Public pubVocabularyVer As New List(Of clsVocabularyVer)
    Public pubVocabularyAdj As New List(Of clsVocabularyAdj)
    Public pubVocabularyAdv As New List(Of clsVocabularyAdv)
    Public pubVocabularyPre As New List(Of clsVocabularyPre)
    Public pubVocabularyPar As New List(Of clsVocabularyPar)
    Public pubVocabularyJun As New List(Of clsVocabularyJun)
    Public pubVocabularyExp As New List(Of clsVocabularyExp)
    Public pubVocabularyCoo As New List(Of clsVocabularyCoo)
    Public pubVocabularyGrp As New List(Of clsVocabularyGrp)

    ' Entries per language slot (0 Esperanto, 1-13 as LangName) and per level
    Public pubSizePronomen(13), pubSizeNomen(13), pubSizeVerb(13), pubSizeAdjective(13), pubSizeAdverb(13), pubSizePreposition(13), pubSizeParticle(13), pubSizeJunction(13), pubSizeExpression(13), pubSizeCooccurrence(13) As Integer
    Public pubSizeNiveau(6, 13) As Integer
    Public pubSizeBasPronomen, pubSizeBasNomen, pubSizeBasVerb, pubSizeBasAdjective, pubSizeBasAdverb, pubSizeBasPreposition, pubSizeBasParticle, pubSizeBasJunction, pubSizeBasExpression, pubSizeBasCooccurrence As Integer
    Public pubVocExtAvail(20) As Integer
    Public pubVocExtNames(20) As String

    ''' <summary>
    ''' checkLanguage rewrites slots 1 to 12 on each call, and the number it returns indexes this
    ''' array.
    ''' </summary>
    Public pubLanguage(13) As String
    Public pubImpLang As String
    Public pubFlagInfo(2, 20) As String

    ' Element chosen in the tree for editing
    Public pubActiveNode As TreeNode
    ''' <summary>
    ''' saveNode reads this together with pubActiveNumber and pubActiveNode. The type picks the
    ''' branch, the number indexes the grammar array, and the node receives the new text, so all
    ''' three must describe the same element.
    ''' </summary>
    Public pubActiveNodeType As EleType
    Public pubActiveNumber As Integer

    ''' <summary>
    ''' Declared without bounds, these arrays are Nothing until ReDim gives them a size.
    ''' </summary>
    Public sentenceNode(), gJunctionNode(), gParticleNode(), subjectNode(), predicateNode(), objectNode(), interpunctNode() As TreeNode
    Public sComponentNode(,), pComponentNode(,), oComponentNode(,) As TreeNode

    ''' <summary>
    ''' saveNode picks one label per property by pubFromLanguage and writes it before ": value" in
    ''' the child node.
    ''' </summary>
    Public pubTermSentence(13), pubTermJunction(13), pubTermParticle(13), pubTermSubject(13), pubTermPredicate(13), pubTermObject(13), pubTermInterpunction(13), pubTermQualities(13) As String
    Public pubTermType(13), pubTermGender(13), pubTermNumber(13), pubTermCase(13), pubTermArticle(13), pubTermPreposition(13), pubTermDouble(13), pubTermAdjective(13) As String
    Public pubTermAdverb(13), pubTermComparison(13), pubTermParticipe(13), pubTermPerson(13), pubTermTime(13), pubTermMode(13), pubTermGenusVerbi(13), pubTermSpecValence(13) As String

    ' Affixes that checkLanguage looks for
    Public pubDeuNomen(20), pubEngNomen(20), pubFraNomen(20), pubSpaNomen(20), pubItaNomen(20), pubPorNomen(20), pubDanNomen(20), pubSweNomen(20), pubGreNomen(20), pubRusNomen(20), pubPolNomen(20), pubCroNomen(20) As String
    ''' <summary>
    ''' The bounds 20 and, for verbs, 10 match the loop limits in checkLanguage, which would go out
    ''' of range if either shrank.
    ''' </summary>
    Public pubDeuAdj(20), pubEngAdj(20), pubFraAdj(20), pubSpaAdj(20), pubItaAdj(20), pubPorAdj(20), pubDanAdj(20), pubSweAdj(20), pubGreAdj(20), pubRusAdj(20), pubPolAdj(20), pubCroAdj(20) As String
    Public pubDeuVerb(10), pubEngVerb(10), pubFraVerb(10), pubSpaVerb(10), pubItaVerb(10), pubPorVerb(10), pubDanVerb(10), pubSweVerb(10), pubGreVerb(10), pubRusVerb(10), pubPolVerb(10), pubCroVerb(10) As String

End Module
