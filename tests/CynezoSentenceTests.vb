Imports Cynezo

' The sentence jobs as Cynezo's window joins them: the menus' dialogs aside, each test runs the
' form's handlers and the module routines they call on the shipped example.
Public Class CynezoSentenceTests

    ''' <summary>
    ''' Climbs four folders above the test binaries' folder to reach the shipped example beside the
    ''' project sources.
    ''' </summary>
    Private Shared ReadOnly Example As String = Path.GetFullPath(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "..", "..", "..", "..", "001_Cynezo", "src", "Beispiel.xml"))

    ''' <summary>
    ''' Opens a sentence file as the Open menu does after its dialog, with German labels.
    ''' </summary>
    Private Shared Function Open(xmlFile As String) As frmEsperanto
        ' Selecting index 0 before openGrammar gives the German tree labels that the expected
        ' texts such as "Subjekt1" and "Eigenschaften" assume.
        Dim form = StartCynezo()
        form.ComboBoxLanguage.SelectedIndex = 0
        ' Watch and Done bracket only the opening, so Titles afterwards reflects openGrammar
        ' alone, which the tests check as a single "Grammar Parser".
        Watch()
        Dim taken As Boolean = form.openGrammar(xmlFile)
        Done()
        ' A file that openGrammar rejects fails the calling test here rather than in its later
        ' assertions.
        Assert.True(taken)
        Return form
    End Function

    ''' <summary>
    ''' The example with its text changed (old and new text in pairs), written to a temporary file.
    ''' </summary>
    Private Shared Function ExampleWith(ParamArray edits As String()) As String
        ' A random name gives each call its own file.
        Dim xmlFile As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName() & ".xml")
        Dim text As String = File.ReadAllText(Example)
        ' Pairs are read as old and new text at even and odd indexes. String.Replace changes every
        ' occurrence, and each pair works on the text left by the pairs before it. For example,
        ' ("verstehen", "razumjeti") swaps the second sentence's verb wherever it stands.
        For i As Integer = 0 To edits.Length - 1 Step 2
            text = text.Replace(edits(i), edits(i + 1))
        Next
        File.WriteAllText(xmlFile, text)
        Return xmlFile
    End Function

    ''' <summary>
    ''' A subject as the sentence file holds it: a noun with article, its number, an original
    ''' adverb, an active present participle and the duplicate word.
    ''' </summary>
    Private Shared Function Subject(noun As String, number As String, adverb As String, participle As String, duplicate As String) As String
        ' The fixed parts are a masculine noun with article 1, no adjective, an adverb of type
        ' Original in the positive, and a participle tagged present, indicative and active. Empty
        ' arguments leave their elements empty.
        Return "<Subjekt><SubNominativ>" & noun & "</SubNominativ><SubType>Nomen</SubType><SubGenus>m</SubGenus><SubNumerus>" & number &
            "</SubNumerus><SubArtikel>1</SubArtikel><SubAdjektiv></SubAdjektiv><SubAdjType></SubAdjType><SubAdjKomp></SubAdjKomp><SubAdverb>" & adverb &
            "</SubAdverb><SubAdvType>Original</SubAdvType><SubAdvKomp>Positiv</SubAdvKomp><SubPartizip>" & participle &
            "</SubPartizip><SubParTemp>Praesens</SubParTemp><SubParMod>Indikativ</SubParMod><SubParGenV>Aktiv</SubParGenV><SubDuplikat>" & duplicate & "</SubDuplikat></Subjekt>"
    End Function

    ''' <summary>
    ''' Reads one level only and does not visit child nodes.
    ''' </summary>
    Private Shared Function Texts(nodes As TreeNodeCollection) As String()
        Return nodes.Cast(Of TreeNode).Select(Function(node) node.Text).ToArray()
    End Function

    ''' <summary>
    ''' Works recursively: each node becomes its text followed by its children's rendering in
    ''' parentheses, with siblings joined by "|". A leaf therefore shows as "Typ: Nomen()", and two
    ''' renderings match only if both the texts and the shape of the trees match.
    ''' </summary>
    Private Shared Function TreeText(nodes As TreeNodeCollection) As String
        Return String.Join("|", nodes.Cast(Of TreeNode).Select(Function(node) node.Text & "(" & TreeText(node.Nodes) & ")"))
    End Function

    <Fact>
    Public Sub OpenShowsTheOriginalAndTheSentencesAsTree()
        Dim form = Open(Example)
        Assert.Equal({"Grammar Parser"}, Titles)
        Assert.Equal("Der Hund sieht die Katze. Und die Katze versteht den Hund.", form.RichTextBoxOriginal.Text)
        Dim tree = form.TreeViewGrammatik.Nodes
        Assert.Equal({"Satz1", "Satz2"}, Texts(tree))
        ' Children follow the sentence's elements in order, and the text after ": " is each
        ' element's word, with the predicate given as its infinitive.
        Assert.Equal({"Subjekt1: Hund", "Prädikat1: sehen", "Objekt1: Katze", "Interpunktion: ."}, Texts(tree(0).Nodes))
        ' The second sentence's junction comes before its subject.
        Assert.Equal({"Junktion: und", "Subjekt1: Katze", "Prädikat1: verstehen", "Objekt1: Hund", "Interpunktion: ."}, Texts(tree(1).Nodes))
        ' Tags count over all sentences: sentence 2 holds the second subject.
        Assert.Equal({"junction01", "subject02", "predicate02", "object02", "interpunct02"}, tree(1).Nodes.Cast(Of TreeNode).Select(Function(node) node.Tag.ToString))
        ' A subject's first child gathers its properties. The numbered adjective, adverb and
        ' participle nodes are present even when empty, ending in ": ".
        Assert.Equal({"Eigenschaften", "Adjektiv1: ", "Adverb1: ", "Partizip1: "}, Texts(tree(0).Nodes(0).Nodes))
        Assert.Equal({"Typ: Nomen", "Genus: m", "Numerus: 1", "Artikel: 1", "Duplikat: "}, Texts(tree(0).Nodes(0).Nodes(0).Nodes))
    End Sub

    <Fact>
    Public Sub EditingTheGenderOfASubjectChangesNodeAndData()
        Dim form = Open(Example)
        ' Takes the second sentence, then its subject Katze, then that subject's properties node;
        ' selecting this node fills the edit panel.
        Dim qualities = form.TreeViewGrammatik.Nodes(1).Nodes(1).Nodes(0)
        form.TreeViewGrammatik.SelectedNode = qualities
        Assert.Equal("Subject Properties", form.LabelEditElement.Text)
        ' The panel shows the example's stored "f" under its English label.
        Assert.Equal("female", form.ComboBoxProperty2.Text)
        ' "undetermined", the fourth gender, is stored as "0"
        form.ComboBoxProperty2.SelectedIndex = 3
        form.ButtonSave.PerformClick()
        ' Saving rewrites the children of the selected node, and only the gender line differs.
        Assert.Equal({"Typ: Nomen", "Genus: 0", "Numerus: 1", "Artikel: 1", "Duplikat: "}, Texts(qualities.Nodes))
        ' The second sentence's subject is record 2 because subjects are numbered across
        ' sentences. The first sentence's object Katze, record 1, keeps "f", so the edit reached
        ' only the selected element.
        Assert.Equal("0", pubDataGrammar._Subject(2)._Genus)
        Assert.Equal("f", pubDataGrammar._Object(1)._Genus)
    End Sub

    <Fact>
    Public Sub TranslateShowsEsperantoAndListsWordsNotFound()
        Dim form = Open(Example)
        Watch()
        form.MenuTranslate.PerformClick()
        Done()
        Assert.Empty(Titles)
        ' Objects take the accusative -n, nouns end in -o, and "Und" becomes a lower-case "kaj".
        ' The full stop stands as its own word, and every word, including the last, is followed by
        ' a space.
        Assert.Equal("La hundo vidas la katon . kaj la kato komprenas la hundon . ", form.TextBoxEsperanto.Text)
        Assert.Equal("", form.TextBoxFehler.Text)
        ' The German words are no English ones.
        form.ComboBoxLanguage.SelectedIndex = 1
        form.MenuTranslate.PerformClick()
        ' German is selected again before the check runs, so the assertion's outcome cannot leave
        ' English chosen.
        form.ComboBoxLanguage.SelectedIndex = 0
        ' The list begins with ", " before the first word and names every word in sentence order,
        ' including the repeated Hund and Katze.
        Assert.Equal("Not in Vocabulary: , Hund, sehen, Katze, und, Katze, verstehen, Hund", form.TextBoxFehler.Text)
    End Sub

    <Fact>
    Public Sub DetectChoosesGermanFromTheLaterSentence()
        ' Only "verstehen" of the second sentence counts for a language.
        Dim form = Open(Example)
        ' Starting from English means that a result of 0 can only come from detection.
        form.ComboBoxLanguage.SelectedIndex = 1
        Watch()
        form.MenuDetect.PerformClick()
        Done()
        Dim chosen As Integer = form.ComboBoxLanguage.SelectedIndex
        form.ComboBoxLanguage.SelectedIndex = 0
        Assert.Equal(0, chosen)
        Assert.Empty(Titles)
    End Sub

    <Fact>
    Public Sub DetectKnowsCroatianVerbsByTheirEnding()
        Dim form = Open(ExampleWith("verstehen", "razumjeti"))
        Watch()
        form.MenuDetect.PerformClick()
        Done()
        Dim chosen As Integer = form.ComboBoxLanguage.SelectedIndex
        form.ComboBoxLanguage.SelectedIndex = 0
        ' Only the verb changes, and by the test's name the chosen index 11 is Croatian.
        Assert.Equal(11, chosen)
    End Sub

    <Fact>
    Public Sub DetectTellsWhenNoLanguageWins()
        ' With "sehen" in both sentences, the message titled "Detect Language" appears and the
        ' German selection stays.
        Dim form = Open(ExampleWith("verstehen", "sehen"))
        Watch()
        form.MenuDetect.PerformClick()
        Done()
        Assert.Equal({"Detect Language"}, Titles)
        Assert.Equal(0, form.ComboBoxLanguage.SelectedIndex)
    End Sub

    <Fact>
    Public Sub SavedFileOpensAgainToTheSameTreeWithItsJunction()
        ' The second sentence also holds a particle.
        Dim form = Open(ExampleWith("</Junktion>", "</Junktion><Partikel><ParText>nicht</ParText><ParType>Negation</ParType></Partikel>"))
        ' Captures the tree rendering before saving, to compare it after the round trip through
        ' writeGrammar and openGrammar.
        Dim before As String = TreeText(form.TreeViewGrammatik.Nodes)
        Dim saved As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName() & ".xml")
        ' writeGrammar takes no form, so it writes from module-level state such as pubDataGrammar.
        writeGrammar(saved)
        Open(saved)
        Assert.Equal({"Grammar Parser"}, Titles)
        Assert.Equal(before, TreeText(form.TreeViewGrammatik.Nodes))
        Assert.Equal("Der Hund sieht die Katze. Und die Katze versteht den Hund.", form.RichTextBoxOriginal.Text)
        ' The reopened data hold the one junction, the inserted particle, and the second
        ' sentence's full stop as interpunct record 2.
        Assert.Equal(1, pubDataGrammar.countJunction)
        Assert.Equal("Konjunktion", pubDataGrammar._Junction(1)._Type)
        Assert.Equal("Negation", pubDataGrammar._Particle(1)._Type)
        Assert.Equal("Punkt", pubDataGrammar._Interpunct(2)._Type)
        File.Delete(saved)
    End Sub

    <Fact>
    Public Sub UndeterminedGenderOfAnObjectIsSavedAsZero()
        Dim form = Open(Example)
        ' Takes the first sentence, then its object Katze, then that object's properties node.
        Dim qualities = form.TreeViewGrammatik.Nodes(0).Nodes(2).Nodes(0)
        form.TreeViewGrammatik.SelectedNode = qualities
        ' Objects use ComboBoxProperty3 for the gender, while subjects use ComboBoxProperty2.
        Assert.Equal("female", form.ComboBoxProperty3.Text)
        form.ComboBoxProperty3.SelectedIndex = 3
        form.ButtonSave.PerformClick()
        ' Among an object's properties the gender line sits at index 2, not at index 1 as it does
        ' for a subject.
        Assert.Equal("Genus: 0", qualities.Nodes(2).Text)
        Assert.Equal("0", pubDataGrammar._Object(1)._Genus)
    End Sub

    <Fact>
    Public Sub RelativePronounObjectGoesInFrontOfItsSentence()
        ' "..., den der Hund sieht": the first sentence's object is a relative pronoun.
        Dim form = Open(ExampleWith("<ObjNominativ>Katze</ObjNominativ><ObjType>Nomen</ObjType><ObjKasus>4</ObjKasus><ObjGenus>f</ObjGenus><ObjNumerus>1</ObjNumerus><ObjArtikel>1", "<ObjNominativ>der</ObjNominativ><ObjType>Relativpron</ObjType><ObjKasus>4</ObjKasus><ObjGenus>m</ObjGenus><ObjNumerus>1</ObjNumerus><ObjArtikel>0"))
        Watch()
        form.MenuTranslate.PerformClick()
        Done()
        ' The relative pronoun becomes "Kiun" at the front, the rest of that sentence loses its
        ' capital, and no object follows the verb.
        Assert.Equal("Kiun la hundo vidas . kaj la kato komprenas la hundon . ", form.TextBoxEsperanto.Text)
        ' "..., den der Hund im Haus sieht": the other objects follow in their usual place.
        form = Open(ExampleWith("<ObjNominativ>Katze</ObjNominativ><ObjType>Nomen</ObjType><ObjKasus>4</ObjKasus><ObjGenus>f</ObjGenus><ObjNumerus>1</ObjNumerus><ObjArtikel>1", "<ObjNominativ>der</ObjNominativ><ObjType>Relativpron</ObjType><ObjKasus>4</ObjKasus><ObjGenus>m</ObjGenus><ObjNumerus>1</ObjNumerus><ObjArtikel>0",
            "<ObjDuplikat></ObjDuplikat></Objekt>", "<ObjDuplikat></ObjDuplikat></Objekt><Objekt><ObjNominativ>Haus</ObjNominativ><ObjType>Nomen</ObjType><ObjKasus></ObjKasus><ObjGenus>n</ObjGenus><ObjNumerus>1</ObjNumerus><ObjArtikel>1</ObjArtikel><ObjAdjektiv></ObjAdjektiv><ObjAdjType></ObjAdjType><ObjAdjKomp></ObjAdjKomp><ObjAdverb></ObjAdverb><ObjAdvType></ObjAdvType><ObjAdvKomp></ObjAdvKomp><ObjPartizip></ObjPartizip><ObjParTemp></ObjParTemp><ObjParMod></ObjParMod><ObjParGenV></ObjParGenV><ObjPraeposition>in</ObjPraeposition><ObjDuplikat></ObjDuplikat></Objekt>"))
        form.MenuTranslate.PerformClick()
        Assert.Equal("Kiun la hundo vidas en la domo . kaj la kato komprenas la hundon en la domo . ", form.TextBoxEsperanto.Text)
    End Sub

    <Fact>
    Public Sub ParticipleAndAdverbStayWithTheirOwnWord()
        ' Two more subjects before the first: the participle belongs to the first of them only,
        ' an adverb takes no plural "j", and a derived adverb missing from the vocabulary is
        ' reported.
        Dim form = Open(ExampleWith("<Subjekt><SubNominativ>Hund", Subject("Hund", "2", "schnell", "sehen", "") & Subject("Katze", "1", "", "", "und") & "<Subjekt><SubNominativ>Hund",
            "<PreAdverb></PreAdverb><PreAdvType></PreAdvType><PreAdvKomp></PreAdvKomp>", "<PreAdverb>rot</PreAdverb><PreAdvType>Derivat</PreAdvType><PreAdvKomp>Positiv</PreAdvKomp>"))
        Watch()
        form.MenuTranslate.PerformClick()
        Done()
        Assert.Empty(Titles)
        ' Number 2 makes "hundoj", while the adverb "rapide" and the participle "vidanta" take no
        ' -j, and the Katze subject gets no participle.
        Assert.Equal("La rapide hundoj vidanta kaj la kato la hundo vidas <!notfound!> la katon . kaj la kato komprenas <!notfound!> la hundon . ", form.TextBoxEsperanto.Text)
        Assert.Equal("Not in Vocabulary: , rot, rot", form.TextBoxFehler.Text)
    End Sub

    <Fact>
    Public Sub SentenceFileWithAMissingTagIsNotTaken()
        Dim form = Open(Example)
        ' Replace removes every masculine subject gender tag, so the file lacks a tag that
        ' openGrammar requires.
        Dim broken As String = ExampleWith("<SubGenus>m</SubGenus>", "")
        Watch()
        Assert.False(form.openGrammar(broken))
        Done()
        Assert.Equal({"Grammar Parser", "Grammar Parser"}, Titles)
        ' The rejected file leaves the data and tree of the previous Open in place.
        Assert.Equal("m", pubDataGrammar._Subject(1)._Genus)
        Assert.Equal(2, form.TreeViewGrammatik.Nodes.Count)
    End Sub

End Class
