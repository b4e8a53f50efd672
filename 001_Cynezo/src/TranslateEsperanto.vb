' Holds public word-class counters, theme tables and a completion flag as module-wide shared
' state.
Partial Module TranslateEsperanto

    Public countVocPronomen, countVocNomen, countVocVerb, countVocAdjective, countVocAdverb, countVocPreposition, countVocParticle, countVocJunction, countVocExpression, countVocCooccurrence, countVocGroup As Integer
    Public countVocBasPronomen, countVocBasNomen, countVocBasVerb, countVocBasAdjective, countVocBasAdverb, countVocBasPreposition, countVocBasParticle, countVocBasJunction, countVocBasExpression, countVocBasCooccurrence, countVocBasGroup As Integer
    ''' <summary>
    ''' Visual Basic array bounds are upper indices, so this holds 27 entries, 0 through 26.
    ''' </summary>
    Public pubVocThemes(26) As String
    ''' <summary>
    ''' Gives 257 rows by 5 columns, indexed 0 to 256 and 0 to 4.
    ''' </summary>
    Public pubVocSubThemes(256, 4) As String
    Public _isVocDone As Boolean

End Module
