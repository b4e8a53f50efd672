' Defines the plain data holders that the rest of the TranslateEsperanto module fills and reads.
' There is one vocabulary row class per word class, each a flat set of public string columns (Niv,
' Thm, Grp, Ger, Esp and further three-letter columns), plus a group record, synonym and theme
' index structures, and a family of structures that describe a parsed sentence. WordListElement is
' the only type with behaviour: it offers two orderings over its _wordListSort key. Grammar ties
' the parse structures together by holding one count and one array per part kind, and GSentence
' carries per-sentence tallies of those same kinds. Every field is public and starts as Nothing or
' zero, so callers must assign values and size arrays themselves.
Partial Module TranslateEsperanto

    ''' <summary>
    ''' Row of twenty string columns. The following seven word-class classes repeat the same column
    ''' order with a different suffix, so code written for one class's columns can be mirrored for
    ''' the others. Each field is Nothing, not an empty string, until assigned.
    ''' </summary>
    Public Class clsVocabularyPro
        Public _NivPronomen As String
        Public _ThmPronomen As String
        Public _GrpPronomen As String
        Public _GerPronomen As String
        Public _EspPronomen As String
        Public _EngPronomen As String
        Public _FraPronomen As String
        Public _SpaPronomen As String
        Public _ItaPronomen As String
        Public _PorPronomen As String
        Public _DanPronomen As String
        Public _SwePronomen As String
        Public _GrePronomen As String
        Public _RusPronomen As String
        Public _PolPronomen As String
        Public _CroPronomen As String
        Public _SynPronomen As String
        Public _KonPronomen As String
        Public _AnyPronomen As String
        Public _CooPronomen As String
    End Class

    ''' <summary>
    ''' Same twenty-column order as clsVocabularyPro, with the Nomen suffix.
    ''' </summary>
    Public Class clsVocabularyNom
        Public _NivNomen As String
        Public _ThmNomen As String
        Public _GrpNomen As String
        Public _GerNomen As String
        Public _EspNomen As String
        Public _EngNomen As String
        Public _FraNomen As String
        Public _SpaNomen As String
        Public _ItaNomen As String
        Public _PorNomen As String
        Public _DanNomen As String
        Public _SweNomen As String
        Public _GreNomen As String
        Public _RusNomen As String
        Public _PolNomen As String
        Public _CroNomen As String
        Public _SynNomen As String
        Public _KonNomen As String
        Public _AnyNomen As String
        Public _CooNomen As String
    End Class

    ''' <summary>
    ''' Same twenty-column order as clsVocabularyPro, with the Verb suffix.
    ''' </summary>
    Public Class clsVocabularyVer
        Public _NivVerb As String
        Public _ThmVerb As String
        Public _GrpVerb As String
        Public _GerVerb As String
        Public _EspVerb As String
        Public _EngVerb As String
        Public _FraVerb As String
        Public _SpaVerb As String
        Public _ItaVerb As String
        Public _PorVerb As String
        Public _DanVerb As String
        Public _SweVerb As String
        Public _GreVerb As String
        Public _RusVerb As String
        Public _PolVerb As String
        Public _CroVerb As String
        Public _SynVerb As String
        Public _KonVerb As String
        Public _AnyVerb As String
        Public _CooVerb As String
    End Class

    Public Class clsVocabularyAdj
        Public _NivAdjective As String
        Public _ThmAdjective As String
        Public _GrpAdjective As String
        Public _GerAdjective As String
        Public _EspAdjective As String
        Public _EngAdjective As String
        Public _FraAdjective As String
        Public _SpaAdjective As String
        Public _ItaAdjective As String
        Public _PorAdjective As String
        Public _DanAdjective As String
        Public _SweAdjective As String
        Public _GreAdjective As String
        Public _RusAdjective As String
        Public _PolAdjective As String
        Public _CroAdjective As String
        Public _SynAdjective As String
        Public _KonAdjective As String
        Public _AnyAdjective As String
        Public _CooAdjective As String
    End Class

    Public Class clsVocabularyAdv
        Public _NivAdverb As String
        Public _ThmAdverb As String
        Public _GrpAdverb As String
        Public _GerAdverb As String
        Public _EspAdverb As String
        Public _EngAdverb As String
        Public _FraAdverb As String
        Public _SpaAdverb As String
        Public _ItaAdverb As String
        Public _PorAdverb As String
        Public _DanAdverb As String
        Public _SweAdverb As String
        Public _GreAdverb As String
        Public _RusAdverb As String
        Public _PolAdverb As String
        Public _CroAdverb As String
        Public _SynAdverb As String
        Public _KonAdverb As String
        Public _AnyAdverb As String
        Public _CooAdverb As String
    End Class

    Public Class clsVocabularyPre
        Public _NivPreposition As String
        Public _ThmPreposition As String
        Public _GrpPreposition As String
        Public _GerPreposition As String
        Public _EspPreposition As String
        Public _EngPreposition As String
        Public _FraPreposition As String
        Public _SpaPreposition As String
        Public _ItaPreposition As String
        Public _PorPreposition As String
        Public _DanPreposition As String
        Public _SwePreposition As String
        Public _GrePreposition As String
        Public _RusPreposition As String
        Public _PolPreposition As String
        Public _CroPreposition As String
        Public _SynPreposition As String
        Public _KonPreposition As String
        Public _AnyPreposition As String
        Public _CooPreposition As String
    End Class

    Public Class clsVocabularyPar
        Public _NivParticle As String
        Public _ThmParticle As String
        Public _GrpParticle As String
        Public _GerParticle As String
        Public _EspParticle As String
        Public _EngParticle As String
        Public _FraParticle As String
        Public _SpaParticle As String
        Public _ItaParticle As String
        Public _PorParticle As String
        Public _DanParticle As String
        Public _SweParticle As String
        Public _GreParticle As String
        Public _RusParticle As String
        Public _PolParticle As String
        Public _CroParticle As String
        Public _SynParticle As String
        Public _KonParticle As String
        Public _AnyParticle As String
        Public _CooParticle As String
    End Class

    Public Class clsVocabularyJun
        Public _NivJunction As String
        Public _ThmJunction As String
        Public _GrpJunction As String
        Public _GerJunction As String
        Public _EspJunction As String
        Public _EngJunction As String
        Public _FraJunction As String
        Public _SpaJunction As String
        Public _ItaJunction As String
        Public _PorJunction As String
        Public _DanJunction As String
        Public _SweJunction As String
        Public _GreJunction As String
        Public _RusJunction As String
        Public _PolJunction As String
        Public _CroJunction As String
        Public _SynJunction As String
        Public _KonJunction As String
        Public _AnyJunction As String
        Public _CooJunction As String
    End Class

    ''' <summary>
    ''' Unlike the eight row classes above, this one has only nineteen columns and ends at
    ''' _AnyExpression with no _Coo column, so code that copies columns across classes by position
    ''' must not expect a twentieth field here.
    ''' </summary>
    Public Class clsVocabularyExp
        Public _NivExpression As String
        Public _ThmExpression As String
        Public _GrpExpression As String
        Public _GerExpression As String
        Public _EspExpression As String
        Public _EngExpression As String
        Public _FraExpression As String
        Public _SpaExpression As String
        Public _ItaExpression As String
        Public _PorExpression As String
        Public _DanExpression As String
        Public _SweExpression As String
        Public _GreExpression As String
        Public _RusExpression As String
        Public _PolExpression As String
        Public _CroExpression As String
        Public _SynExpression As String
        Public _KonExpression As String
        Public _AnyExpression As String
    End Class

    ''' <summary>
    ''' Also nineteen columns ending at _AnyCooccurrence; there is no _Coo column in this class.
    ''' </summary>
    Public Class clsVocabularyCoo
        Public _NivCooccurrence As String
        Public _ThmCooccurrence As String
        Public _GrpCooccurrence As String
        Public _GerCooccurrence As String
        Public _EspCooccurrence As String
        Public _EngCooccurrence As String
        Public _FraCooccurrence As String
        Public _SpaCooccurrence As String
        Public _ItaCooccurrence As String
        Public _PorCooccurrence As String
        Public _DanCooccurrence As String
        Public _SweCooccurrence As String
        Public _GreCooccurrence As String
        Public _RusCooccurrence As String
        Public _PolCooccurrence As String
        Public _CroCooccurrence As String
        Public _SynCooccurrence As String
        Public _KonCooccurrence As String
        Public _AnyCooccurrence As String
    End Class

    ''' <summary>
    ''' Value type that holds a count and four arrays. The arrays are Nothing until allocated, and
    ''' copying a VSynonym copies only the array references, so an element changed through one copy
    ''' shows through the other.
    ''' </summary>
    Public Structure VSynonym
        Public _num As Integer
        Public _Indices() As Integer
        Public _Syn() As String
        Public _Kon() As String
        Public _Esp() As String
    End Structure

    ''' <summary>
    ''' _Tables holds Integer entries while _Words uses Long, which allows wider values. Both arrays
    ''' start as Nothing and are shared, not duplicated, when the structure is copied.
    ''' </summary>
    Public Structure ThemBook
        Public _Tables() As Integer
        Public _Words() As Long
    End Structure

    ''' <summary>
    ''' Word list row whose only ordering key is _wordListSort. The other seven strings are carried
    ''' along unchanged when a list of these is sorted.
    ''' </summary>
    Public Class WordListElement
        Implements IComparable

        Public _wordListFrom As String
        Public _wordListTo As String
        Public _wordListCon As String
        Public _wordListSyn As String
        Public _wordListType As String
        Public _wordListIndex As String
        Public _wordListText As String
        Public _wordListSort As String

        ''' <summary>
        ''' Natural ordering, used when a sort is run without an explicit comparer. Passing an
        ''' object that is not a WordListElement throws InvalidCastException, and passing Nothing
        ''' makes CType yield Nothing, so reading its field then throws NullReferenceException.
        ''' </summary>
        Public Function CompareTo(obj As Object) As Integer Implements IComparable.CompareTo
            Dim compareTo_wordListElement As WordListElement = CType(obj, WordListElement)
            ' String.Compare with no options compares by the current culture and places Nothing
            ' before any string; for example, a key of Nothing against "a" gives a negative
            ' result.
            Dim order As Integer = String.Compare(Me._wordListSort, compareTo_wordListElement._wordListSort)
            Return order
        End Function

        ''' <summary>
        ''' Returns a new comparer on each call. It agrees with CompareTo on every pair the current
        ''' culture ranks as unequal, and differs only where the culture reports 0, where it adds an
        ''' ordinal tie-break.
        ''' </summary>
        Public Shared Function sortAscending() As System.Collections.IComparer
            Return New WordListElementSortingHelper()
        End Function

        Private Class WordListElementSortingHelper
            Implements System.Collections.IComparer

            Public Function Compare(a As Object, b As Object) As Integer Implements System.Collections.IComparer.Compare
                Dim wordListElement_a As WordListElement = CType(a, WordListElement)
                Dim wordListElement_b As WordListElement = CType(b, WordListElement)
                ' The primary order follows the current culture's collation, so the same list can
                ' sort differently if the thread's culture changes between sorts.
                Dim order As Integer = System.StringComparer.CurrentCulture.Compare(wordListElement_a._wordListSort, wordListElement_b._wordListSort)
                ' When the culture calls two distinct strings equal, the ordinal comparison of
                ' UTF-16 code units decides, which gives such pairs a fixed order instead of
                ' leaving it to the sort algorithm. Identical strings, or two Nothing keys, still
                ' return 0.
                If order = 0 Then
                    order = System.StringComparer.Ordinal.Compare(wordListElement_a._wordListSort, wordListElement_b._wordListSort)
                End If
                Return order
            End Function
        End Class
    End Class

    ''' <summary>
    ''' Container for a parse result. Each countX field sits beside the array it describes, but
    ''' nothing here links a count to its array's length, so whoever fills Grammar must keep each
    ''' pair in step and allocate each array before writing into it. _Original and _Done are not
    ''' tied to any array.
    ''' </summary>
    Public Structure Grammar
        Public _Original As String
        ''' <summary>
        ''' Counts and arrays live in one value type: assigning a Grammar to another variable copies
        ''' the counts but shares the arrays, so the copies can drift apart.
        ''' </summary>
        Public countSentence As Integer
        Public _Sentence() As GSentence
        Public countSubject As Integer
        Public _Subject() As GSubject
        Public countPredicate As Integer
        Public _Predicate() As GPredicate
        Public countObject As Integer
        Public _Object() As GObject
        Public countJunction As Integer
        Public _Junction() As GJunction
        Public countParticle As Integer
        Public _Particle() As GParticle
        Public countInterpunct As Integer
        Public _Interpunct() As GInterpunct
        Public _Done As Boolean
    End Structure

    ''' <summary>
    ''' Holds, for one sentence, a _numX field and a _cumNumX field for each of the six part kinds
    ''' that Grammar stores in arrays; all start at zero.
    ''' </summary>
    Public Structure GSentence
        Public _numSubjects As Integer
        Public _numPredicates As Integer
        Public _numObjects As Integer
        Public _numJunctions As Integer
        Public _numParticles As Integer
        Public _numInterpuncts As Integer
        Public _cumNumSubjects As Integer
        Public _cumNumPredicates As Integer
        Public _cumNumObjects As Integer
        Public _cumNumJunctions As Integer
        Public _cumNumParticles As Integer
        Public _cumNumInterpuncts As Integer
    End Structure

    ''' <summary>
    ''' Describes one subject phrase as strings. GObject repeats every field except _Duplicate's
    ''' position and adds _Case and _Preposition, so shared handling of the common fields must leave
    ''' those two out for subjects.
    ''' </summary>
    Public Structure GSubject
        Public _Nominativ As String
        Public _Type As String
        Public _Genus As String
        Public _Number As String
        Public _Article As String
        Public _Adjective As String
        Public _AdjType As String
        Public _AdjKomp As String
        Public _Adverb As String
        Public _AdvType As String
        Public _AdvKomp As String
        Public _Participe As String
        Public _ParTemp As String
        Public _ParMod As String
        Public _ParGenV As String
        Public _Duplicate As String
    End Structure

    ''' <summary>
    ''' Verb counterpart of GSubject: verb features plus the same _Adverb, _AdvType and _AdvKomp
    ''' trio that GSubject and GObject carry.
    ''' </summary>
    Public Structure GPredicate
        Public _Infinitiv As String
        Public _Person As String
        Public _Number As String
        Public _Tempus As String
        Public _Modus As String
        Public _GenusVerbi As String
        Public _SpezValenz As String
        Public _Adverb As String
        Public _AdvType As String
        Public _AdvKomp As String
        Public _Duplicate As String
    End Structure

    ''' <summary>
    ''' Object phrase descriptor. It has all of GSubject's fields, in the same relative order, plus
    ''' _Case after _Type and _Preposition before _Duplicate.
    ''' </summary>
    Public Structure GObject
        Public _Nominativ As String
        Public _Type As String
        Public _Case As String
        Public _Genus As String
        Public _Number As String
        Public _Article As String
        Public _Adjective As String
        Public _AdjType As String
        Public _AdjKomp As String
        Public _Adverb As String
        Public _AdvType As String
        Public _AdvKomp As String
        Public _Participe As String
        Public _ParTemp As String
        Public _ParMod As String
        Public _ParGenV As String
        Public _Preposition As String
        Public _Duplicate As String
    End Structure

    ''' <summary>
    ''' GJunction, GParticle and GInterpunct have the same _Text and _Type pair but are distinct
    ''' types, so a value of one cannot be assigned to another without copying the fields one by
    ''' one.
    ''' </summary>
    Public Structure GJunction
        Public _Text As String
        Public _Type As String
    End Structure

    Public Structure GParticle
        Public _Text As String
        Public _Type As String
    End Structure

    Public Structure GInterpunct
        Public _Text As String
        Public _Type As String
    End Structure

    ''' <summary>
    ''' Group record. Unlike the word-class rows, it holds arrays whose sizes are fixed when each
    ''' instance is created.
    ''' </summary>
    Public Class clsVocabularyGrp
        Public _GrpNumber As String
        Public _GrpType As String
        Public _GrpName As String
        Public _GrpTheme As String
        Public _GrpLink As String
        ''' <summary>
        ''' VB declares the upper bound, so this array has Globals.pubDimGroupMembers + 1 slots; for
        ''' example, a bound of 9 gives indices 0 to 9. The bound is read when the instance is
        ''' constructed, so a later change to that value does not resize existing instances.
        ''' </summary>
        Public _GrpMember(Globals.pubDimGroupMembers) As String
        Public _GrpAllTheme As String
        ''' <summary>
        ''' An upper bound of 2 gives three slots, indices 0, 1 and 2, each Nothing until assigned.
        ''' </summary>
        Public _GrpAllName(2) As String
    End Class

End Module
