' Runs the two converters as a user does: the form is shown, Start is clicked and the file
' dialog gets the list's path and Open. Both parts write into the current directory, so all tests
' stay in one class and run one after another, each in its own temporary folder.
Public Class ConverterTests
    Implements IDisposable

    ''' <summary>
    ''' Each folder that Start makes is added here so that Dispose can delete it after the test; the
    ''' list holds only the folders of the current test.
    ''' </summary>
    Private ReadOnly folders As New List(Of String)
    ''' <summary>
    ''' Header lines of the list format that ConvList2Voca reads. With "Nom#40", the first noun of
    ''' the list is numbered 41, which is why the group assertions below expect Nom00041.
    ''' </summary>
    Private Shared ReadOnly header002 As String() = {"Pro#0", "Nom#40", "Ver#0", "Adv#0", "Adj#0", "Pre#0", "Par#0", "Jun#0", "Exp#0"}
    ''' <summary>
    ''' Same header for ConvCooc2Voca, with an extra "Coo#0" line. In these lists each word carries
    ''' its own number in the third tab-separated column.
    ''' </summary>
    Private Shared ReadOnly header003 As String() = {"Pro#0", "Nom#120", "Ver#0", "Adv#0", "Adj#0", "Pre#0", "Par#0", "Jun#0", "Exp#0", "Coo#0"}

    ''' <summary>
    ''' Runs a converter on the given list lines inside a new temporary folder and returns that
    ''' folder. Setting the current directory first makes the converter's output files land in that
    ''' folder.
    ''' </summary>
    Private Function Start(form As Form, button As Button, lines As String()) As String
        Dim folder As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())
        Directory.CreateDirectory(folder)
        folders.Add(folder)
        Directory.SetCurrentDirectory(folder)
        Dim list As String = Path.Combine(folder, "list.txt")
        ' The list is written as UTF-16 (Encoding.Unicode), so words such as "Töne" reach the
        ' converter intact.
        File.WriteAllLines(list, lines, System.Text.Encoding.Unicode)
        ' The timer must be running before the click, because PerformClick returns only after the
        ' dialog has closed and the conversion is done. The ticks are handled while the dialog
        ' waits for input.
        Dim timer As New Timer() With {.Interval = 100}
        AddHandler timer.Tick,
            Sub()
                For Each dialog As Form In Application.OpenForms
                    ' The first open form that is not the converter and has an accept button is
                    ' taken as the file dialog.
                    If dialog IsNot form AndAlso dialog.AcceptButton IsNot Nothing Then
                        ' The timer is stopped before the dialog is answered, so a later tick
                        ' cannot fill in or click a second time.
                        timer.Stop()
                        For Each c As Control In dialog.Controls
                            ' Only a combo box with an editable text field gets the path; a combo
                            ' box of the drop-down-list style keeps its selection.
                            If TypeOf c Is ComboBox AndAlso CType(c, ComboBox).DropDownStyle = ComboBoxStyle.DropDown Then c.Text = list
                        Next
                        dialog.AcceptButton.PerformClick()
                        Exit For
                    End If
                Next
            End Sub
        timer.Start()
        button.PerformClick()
        ' By this point the click has returned, so the conversion is finished and the files can be
        ' read.
        timer.Dispose()
        Return folder
    End Function

    Private Shared Function Load(folder As String, name As String) As XmlDocument
        Dim doc As New XmlDocument()
        doc.Load(Path.Combine(folder, name))
        Return doc
    End Function

    ''' <summary>
    ''' Returns the text of the n-th element with that tag, counting from zero in document order. A
    ''' missing element fails the test with an exception.
    ''' </summary>
    Private Shared Function Text(doc As XmlDocument, tag As String, n As Integer) As String
        Return doc.GetElementsByTagName(tag)(n).InnerText
    End Function

    ' Attributes 1 to 3 as readVocabulary reads them: level, theme, group.
    Private Shared Function Attrs(doc As XmlDocument, tag As String, n As Integer) As String
        ' The count comes first, so an extra or missing attribute also fails the comparison. For
        ' example, "4 A1 21 F012" means four attributes: level A1, theme 21 and group F012.
        Dim a As XmlAttributeCollection = doc.GetElementsByTagName(tag)(n).Attributes
        Return a.Count & " " & a(1).Value & " " & a(2).Value & " " & a(3).Value
    End Function

    ''' <summary>
    ''' Joins the GrpMem texts of every Gruppe whose Nr matches, separated by spaces. The result is
    ''' "" when no group has that number.
    ''' </summary>
    Private Shared Function Members(doc As XmlDocument, group As String) As String
        Dim result As String = ""
        For Each g As XmlElement In doc.GetElementsByTagName("Gruppe")
            If g.GetAttribute("Nr") = group Then
                For Each m As XmlNode In g.GetElementsByTagName("GrpMem")
                    result = result & m.InnerText & " "
                Next
            End If
        Next
        Return result.Trim()
    End Function

    Private Shared Function List002(ParamArray lines As String()) As String()
        Return header002.Concat(lines).ToArray()
    End Function

    Private Shared Function List003(ParamArray lines As String()) As String()
        Return header003.Concat(lines).ToArray()
    End Function

    <Fact>
    Public Sub List2Voca_WritesEveryWordInItsColumnAndGroup()
        Using form As New ConvList2Voca.FormConvert()
            form.Show()
            form.ComboBoxLang.SelectedIndex = 1
            Dim folder As String = Start(form, form.ButtonStart, List002(
                "Gp:F012#Farben#21*-", "Nom Farbe (A1) {21} <F012> [colour] [hue]", "Nom Haus", "Adj rot (A1) {21} <F012>"))
            ' Three words were converted; the group line is not counted.
            Assert.Equal("3", form.TextBoxResult.Text)
            Dim doc As XmlDocument = Load(folder, "VocaAutoGen.xml")
            Assert.Equal(2, doc.GetElementsByTagName("Nomen").Count)
            Assert.Equal(1, doc.GetElementsByTagName("Adjektiv").Count)
            For Each column As String In {"Ger", "Esp", "Eng", "Fra", "Spa", "Ita", "Por", "Dan", "Swe", "Gre", "Rus", "Pol", "Cro", "Syn", "Kon", "Any"}
                Assert.Equal(2, doc.GetElementsByTagName("Nom" & column).Count)
            Next
            Assert.Equal("4 A1 21 F012", Attrs(doc, "Nomen", 0))
            ' The first bracketed meaning, [colour], goes to Kon and the second, [hue], goes to
            ' Syn.
            Assert.Equal("Farbe|***|**o|hue|colour", Text(doc, "NomEng", 0) & "|" & Text(doc, "NomGer", 0) & "|" & Text(doc, "NomEsp", 0) & "|" & Text(doc, "NomSyn", 0) & "|" & Text(doc, "NomKon", 0))
            Assert.Equal("4 -- 00 -", Attrs(doc, "Nomen", 1))
            Assert.Equal("**a", Text(doc, "AdjEsp", 0))
            ' Haus has no group code, so F012 holds only Farbe (41) and rot (the first adjective).
            Assert.Equal("Nom00041 Adj00001", Members(doc, "F012"))
        End Using
    End Sub

    <Fact>
    Public Sub List2Voca_OutputLoadsInCynezoAsAdditionalVocabulary()
        ' Shows the main form only once per test run. Its current noun count sets the list header,
        ' so the new noun is numbered nouns + 1.
        StartCynezo()
        Dim nouns As Integer = Cynezo.countVocNomen
        Using form As New ConvList2Voca.FormConvert()
            form.Show()
            Dim folder As String = Start(form, form.ButtonStart, {"Pro#0", "Nom#" & nouns, "Ver#0", "Adv#0", "Adj#0", "Pre#0", "Par#0", "Jun#0", "Exp#0",
                "Gp:F012#Farben#21*-", "Nom Farbe (A1) {21} <F012> [colour]", "Ver malen"})
            Dim named As String = Cynezo.pubVocabularyFile2
            ' The vocabulary file setting is swapped to point at the converter's output and
            ' restored right after the read. Later tests that use the form then see the setting it
            ' had before.
            Cynezo.pubVocabularyFile2 = Path.Combine(folder, "VocaAutoGen.xml")
            Watch()
            Dim read As Boolean = Cynezo.readVocabulary("addition")
            Done()
            Cynezo.pubVocabularyFile2 = named
            Assert.True(read)
            ' No message box opened while the file was read.
            Assert.Empty(Titles)
            Assert.Equal("Farbe **o A1 21", Cynezo.pubVocabularyNom(nouns + 1)._GerNomen & " " & Cynezo.pubVocabularyNom(nouns + 1)._EspNomen & " " & Cynezo.pubVocabularyNom(nouns + 1)._NivNomen & " " & Cynezo.pubVocabularyNom(nouns + 1)._ThmNomen)
            Assert.Equal("malen", Cynezo.pubVocabularyVer(Cynezo.countVocVerb)._GerVerb)
            Dim group As Cynezo.clsVocabularyGrp = Cynezo.pubVocabularyGrp(Cynezo.countVocGroup)
            ' Group member 1 is the first member of the group and must name the new noun's number,
            ' padded to five digits.
            Assert.Equal("F012 Nom" & (nouns + 1).ToString("00000"), group._GrpNumber & " " & group._GrpMember(1))
        End Using
    End Sub

    <Fact>
    Public Sub List2Voca_SortsOnlyWhenChecked()
        Using form As New ConvList2Voca.FormConvert()
            form.Show()
            For Each sorted As Boolean In {False, True}
                form.CheckBoxSort.Checked = sorted
                ' Each pass gets its own folder. With sorting on, Apfel comes first and takes
                ' number 41, so Zebra becomes Nom00042 and the group follows the sorted numbering.
                Dim doc As XmlDocument = Load(Start(form, form.ButtonStart, List002("Nom Zebra <F012>", "Nom Apfel")), "VocaAutoGen.xml")
                Assert.Equal(If(sorted, "Apfel", "Zebra"), Text(doc, "NomGer", 0))
                Assert.Equal(If(sorted, "Nom00042", "Nom00041"), Members(doc, "F012"))
            Next
        End Using
    End Sub

    <Fact>
    Public Sub List2Voca_SettingsAndReflexiveApplyToFollowingWords()
        Using form As New ConvList2Voca.FormConvert()
            form.Show()
            Dim doc As XmlDocument = Load(Start(form, form.ButtonStart, List002(
                "Set Nv:B2", "Set Th:07", "Ver waschen (r) [wash]", "Nom Haus (A1) [house]", "Set Off", "Adv schnell")), "VocaAutoGen.xml")
            ' The settings give the verb level B2 and theme 07. The "(r)" mark puts "sich" before
            ' the verb.
            Assert.Equal("4 B2 07 -", Attrs(doc, "Verb", 0))
            Assert.Equal("sich waschen", Text(doc, "VerGer", 0))
            ' The word's own (A1) overrides the level set by "Set Nv", but the theme set by "Set
            ' Th" still applies.
            Assert.Equal("4 A1 07 -", Attrs(doc, "Nomen", 0))
            ' After "Set Off" both settings fall back to the defaults "--" and "00".
            Assert.Equal("4 -- 00 -", Attrs(doc, "Adverb", 0))
        End Using
    End Sub

    ' Level E is counted anew on each run, area D holds topic 26, and 5-character E codes, alone
    ' or two in a line, join their group while another group exists. Each code of a line joins
    ' or makes its own group; a group line may hold "*" in its name and "#" in its link; a "<" or
    ' "[" left open runs to the end of the line.
    <Fact>
    Public Sub List2Voca_MendedCountsGroupsAndBrackets()
        Using form As New ConvList2Voca.FormConvert()
            form.Show()
            Dim folder As String = ""
            ' The list is converted twice with the same form, and only the second run's file is
            ' checked.
            For run As Integer = 1 To 2
                folder = Start(form, form.ButtonStart, List002(
                    "Gp:F012#Farben#26*-", "Gp:F013#Farben*Töne#07*F#1", "Set Nv:EX", "Exp ins Blaue {26} <E0001>", "Exp aufs Geratewohl <E0001>", "Set Off",
                    "Exp querfeldein <E0001 E0002>", "Nom Farbe <F013", "Adj rot <F030 F031> [red", "Adj blau <F031>"))
            Next
            Dim xml As String = File.ReadAllText(Path.Combine(folder, "VocaAutoGen.xml"))
            ' Two Exp lines fall under "Set Nv:EX", so the count reads 00002 and not 00004 after
            ' the second run.
            Assert.Contains("EX/technical     00002", xml)
            Assert.Contains("D/Allgemeine und Strukturelle Begriffe 00001 / 001", xml)
            Assert.Contains("Nr=""F013"" Tp=""Field"" Nm=""Farben*Töne"" Th=""07"" Lk=""F#1""", xml)
            Dim doc As XmlDocument = Load(folder, "VocaAutoGen.xml")
            ' E0001 gets all three expressions and E0002 only querfeldein. "<F013" without its
            ' closing bracket still joins F013, rot joins both F030 and F031, and the unclosed
            ' "[red" still fills AdjKon.
            Assert.Equal("Exp00001 Exp00002 Exp00003|Exp00003|Nom00041|Adj00001 Adj00002|red", Members(doc, "E0001") & "|" & Members(doc, "E0002") & "|" & Members(doc, "F013") & "|" & Members(doc, "F031") & "|" & Text(doc, "AdjKon", 0))
        End Using
    End Sub

    <Fact>
    Public Sub Cooc2Voca_WritesWordsCooccurrencesAndLinks()
        Using form As New ConvCooc2Voca.FormConvert()
            form.Show()
            Dim folder As String = Start(form, form.ButtonStart, List003(
                "Gp:F012#Farben#21*-", "Set Nv:A1",
                "Nom" & vbTab & "Nom" & vbTab & "121" & vbTab & "Haus" & vbTab & "house" & vbTab & "{06}" & vbTab & "<F012>",
                "Nom" & vbTab & "Nom" & vbTab & "122" & vbTab & "Farbe" & vbTab & "colour" & vbTab & "{21}" & vbTab & "<F012>",
                "Set Off", "Coo" & vbTab & "Nom" & vbTab & "121" & vbTab & "ein Haus bauen" & vbTab & "build a house"))
            ' Three lines are counted here: the two nouns and the cooccurrence.
            Assert.Equal("3", form.TextBoxResult.Text)
            Dim doc As XmlDocument = Load(folder, "VocaAutoGen.xml")
            Assert.Equal(2, doc.GetElementsByTagName("NomAny").Count)
            ' Element 1 is Farbe. Its level comes from "Set Nv:A1" and its theme from its own
            ' {21}.
            Assert.Equal("4 A1 21 F012", Attrs(doc, "Nomen", 1))
            Assert.Equal("Farbe|**o|***|colour", Text(doc, "NomGer", 1) & "|" & Text(doc, "NomEsp", 1) & "|" & Text(doc, "NomEng", 1) & "|" & Text(doc, "NomKon", 1))
            ' The cooccurrence comes after "Set Off", so it gets the default attributes.
            Assert.Equal("4 -- 00 -", Attrs(doc, "Kookkurrenz", 0))
            Assert.Equal("ein Haus bauen", Text(doc, "CooGer", 0))
            Assert.Equal("Nom00121 Nom00122", Members(doc, "F012"))
            Dim link As XmlDocument = Load(folder, "VocaCoocLink.xml")
            Dim cooc As XmlElement = link.GetElementsByTagName("Kookkurrenz")(0)
            ' The "Coo" line's "Nom" and "121" link cooccurrence 1 to noun 00121.
            Assert.Equal("1 Nom 00121 1", cooc.GetAttribute("Nr") & " " & cooc.GetAttribute("PoS") & " " & cooc.GetAttribute("Num") & " " & cooc.InnerText)
            ' The file's leading comment is compared word for word.
            Assert.Equal("Link of words an cooccurrence expressions", link.SelectSingleNode("/comment()").Value)
        End Using
    End Sub

    <Fact>
    Public Sub Cooc2Voca_MendedCountsGroupsAndBrackets()
        Using form As New ConvCooc2Voca.FormConvert()
            form.Show()
            Dim folder As String = ""
            For run As Integer = 1 To 2
                folder = Start(form, form.ButtonStart, List003("Gp:F012#Farben#26*-", "Gp:F013#Farben*Töne#07*F#1", "Set Nv:EX",
                    "Exp" & vbTab & "Exp" & vbTab & "1" & vbTab & "ins Blaue" & vbTab & "into the blue" & vbTab & "{26}" & vbTab & "<E0001>",
                    "Exp" & vbTab & "Exp" & vbTab & "2" & vbTab & "aufs Geratewohl" & vbTab & "at random" & vbTab & "<E0001>", "Set Off",
                    "Exp" & vbTab & "Exp" & vbTab & "3" & vbTab & "querfeldein" & vbTab & "across country" & vbTab & "<E0001 E0002>",
                    "Nom" & vbTab & "Nom" & vbTab & "121" & vbTab & "Farbe" & vbTab & "colour" & vbTab & "<F013",
                    "Adj" & vbTab & "Adj" & vbTab & "1" & vbTab & "rot" & vbTab & "red" & vbTab & "<F030 F031>",
                    "Adj" & vbTab & "Adj" & vbTab & "2" & vbTab & "blau" & vbTab & "blue" & vbTab & "<F031>"))
            Next
            Dim xml As String = File.ReadAllText(Path.Combine(folder, "VocaAutoGen.xml"))
            Assert.Contains("EX/technical     00002", xml)
            Assert.Contains("D/Allgemeine und Strukturelle Begriffe 00001 / 001", xml)
            Assert.Contains("Nr=""F013"" Tp=""Field"" Nm=""Farben*Töne"" Th=""07"" Lk=""F#1""", xml)
            Dim doc As XmlDocument = Load(folder, "VocaAutoGen.xml")
            ' Same groups as the list test, but the noun number comes from the line itself, so
            ' F013 holds Nom00121.
            Assert.Equal("Exp00001 Exp00002 Exp00003|Exp00003|Nom00121|Adj00001 Adj00002", Members(doc, "E0001") & "|" & Members(doc, "E0002") & "|" & Members(doc, "F013") & "|" & Members(doc, "F031"))
        End Using
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' The current directory is moved off the test folders first, because a folder that is the
        ' current directory cannot be deleted.
        Directory.SetCurrentDirectory(Path.GetTempPath())
        For Each folder As String In folders
            ' The delete is recursive, so the list file and all output files are removed with the
            ' folder.
            Directory.Delete(folder, True)
        Next
    End Sub
End Class
