Imports Cynezo

Public Class CynezoStartTests

    <Fact>
    Public Sub StartUpLoadsVocabulariesGroupsAndLinks()
        Dim form = StartCynezo()
        ' The one box at start-up is the summary of the words loaded.
        Assert.Equal({"Standard Vocabulary!"}, StartTitles)
        ' 3 standard nouns, one in each of the first two additional files
        Assert.Equal(5, countVocNomen)
        Assert.Equal("hundo", pubVocabularyNom(1)._EspNomen)
        Assert.Equal("muso", pubVocabularyNom(4)._EspNomen)
        Assert.Equal("nigra", pubVocabularyAdj(3)._EspAdjective)
        Assert.Equal(1, countVocCooccurrence)
        Assert.Equal("F001", pubVocabularyGrp(1)._GrpNumber)
        Assert.Equal("Nom00002", pubVocabularyGrp(1)._GrpMember(2))
        Assert.Equal("1;", pubVocabularyNom(1)._CooNomen)
        Assert.Equal("Deutsch", form.ComboBoxLanguage.Text)
        Assert.Equal(1, pubFromLanguage)
    End Sub

End Class
