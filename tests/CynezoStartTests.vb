Imports Cynezo

Public Class CynezoStartTests

    <Fact>
    Public Sub StartUpLoadsVocabulariesGroupsAndLinks()
        Dim form = StartCynezo()
        ' The one box at start-up is the summary of the words loaded.
        Assert.Equal({"Standard Vocabulary!"}, StartTitles)
        ' Three standard nouns, then one from each of the first two additional files
        Assert.Equal("hundo", pubVocabularyNom(1)._EspNomen)
        Assert.Equal("muso", pubVocabularyNom(4)._EspNomen)
        Assert.Equal("birdo", pubVocabularyNom(5)._EspNomen)
        Assert.Equal("nigra", pubVocabularyAdj(3)._EspAdjective)
        Assert.Equal("vidi hundon", pubVocabularyCoo(1)._EspCooccurrence)
        Assert.Equal("F001", pubVocabularyGrp(1)._GrpNumber)
        Assert.Equal("Nom00002", pubVocabularyGrp(1)._GrpMember(2))
        ' The link file's one link, on the first noun
        Assert.Equal("1;", pubVocabularyNom(1)._CooNomen)
        Assert.Equal("Deutsch", form.ComboBoxLanguage.Text)
        Assert.Equal(1, pubFromLanguage)
    End Sub

    <Fact>
    Public Sub TechnicalVocabularyLoadsFromTheMenu()
        Dim form = StartCynezo()
        Dim nouns As Integer = countVocNomen
        Watch()
        form.MenuExtra.PerformClick()
        Done()
        Assert.Equal({"Technical Vocabulary!"}, Titles)
        Assert.Equal(nouns + 1, countVocNomen)
        Assert.Equal("stelo", pubVocabularyNom(countVocNomen)._EspNomen)
        ' Level EA counts as astronomy.
        Assert.True(pubVocExtAvail(1) >= 1)
    End Sub

    <Fact>
    Public Sub MissingVocabularyFileIsNotRead()
        StartCynezo()
        Dim nouns As Integer = countVocNomen
        Dim named As String = pubVocabularyFile2
        pubVocabularyFile2 = Path.Combine(Path.GetTempPath(), "no-such-vocabulary.xml")
        Watch()
        Dim read As Boolean = readVocabulary("addition")
        Done()
        pubVocabularyFile2 = named
        Assert.False(read)
        Assert.Equal({"Additional Vocabulary"}, Titles)
        Assert.Equal(nouns, countVocNomen)
    End Sub

End Class
