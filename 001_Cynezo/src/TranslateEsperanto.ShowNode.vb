' Fills the editing area of the Esperanto window for a grammar tree node chosen by the user,
' working from the node's tag name alone. The tag's prefix picks the element kind, and its last
' two characters give the index of that element in the shared pubDataGrammar collections. The
' kind, the index and the node itself go into module-wide variables, so a later edit step can tell
' which element to write back. For property nodes, the stored codes (digits or German grammar
' terms) are turned into positions in combo boxes that are filled here in a fixed order, so item
' order and code mapping must change together.
Imports System.Xml.XPath
Imports iTextSharp.text.pdf
Imports iTextSharp.text

Partial Module TranslateEsperanto

'****************************************************************************************************************************************************************************************************************
'*** Display node and elements for "Editing Sentence" and "Select Translations" in "Esperanto" window
'****************************************************************************************************************************************************************************************************************

    Public Function showNode(ByVal tagname As String, ByVal nodeHandle As TreeNode) As Boolean

        '*** Description:       Display node and elements in "Esperanto" window, "Editing Sentence" and "Select Translations".
        '***                    Get number digits and transfer to public Integer for processing calling function.
        '***                    Get number if node to public Node for further execution with EDIT button.
        '*** Functions called:  none
        '*** Routines called:   none 

        Dim intNext As Integer = Int(Val(tagname.Substring(tagname.Length - 2, 2))) ' get the last two digits
        ' intNext comes from the tag's last two characters. For example, "subject03" gives "03";
        ' Val turns that into 3 and Int keeps 3, so indices run from 0 to 99. Val reads a number
        ' from the start of the string and stops at the first character that is not part of it, so
        ' "subject7" gives "t7" and then index 0. A tag shorter than two characters makes
        ' Substring throw before anything is stored.
        pubActiveNumber = intNext       ' and pass them as node number to the 'edit' routine
        ' The node and the number are stored before the kind is tested. A tag that matches none of
        ' the prefixes below still updates these two globals but leaves pubActiveNodeType as it
        ' was.
        pubActiveNode = nodeHandle      ' save the Node in a global var for further usage

        ' None of the tested prefixes is a prefix of another: "subject" does not match
        ' "subjProperties", "subjAdjective", "subjAdverb" or "subjParticipe", and the same holds
        ' for "predicate" and "object" against their short forms. So the order of the tests does
        ' not decide which branch runs. String.StartsWith compares case-sensitively, so
        ' "Subject01" falls through every branch.
        If tagname.StartsWith("sentence") Then
            ' The sentence branch reads no grammar collection, so intNext is only stored for the
            ' edit step and is not checked against any range here.
            pubActiveNodeType = EleType.Sentence
            frmEsperanto.LabelEditElement.Text = "Original Sentence"
            ' The text box gets an instruction instead of element text, and the original's box
            ' turns red, because the editable text here is the highlighted original sentence
            ' rather than a single grammar element.
            frmEsperanto.TextBoxEditElement.Text = "Edit highlighted Original"
            frmEsperanto.RichTextBoxOriginal.BackColor = Color.PaleVioletRed

        ElseIf tagname.StartsWith("junction") Then
            ' Junction, particle and interpunctuation nodes are plain text elements: only their
            ' _Text is shown, and no property label or combo box is touched. intNext must be a
            ' valid index into _Junction, or the lookup fails.
            pubActiveNodeType = EleType.Junction
            frmEsperanto.LabelEditElement.Text = "Junction"
            frmEsperanto.TextBoxEditElement.Text = pubDataGrammar._Junction(intNext)._Text
        ElseIf tagname.StartsWith("particle") Then
            ' Same pattern as junction: one text value, read at intNext from _Particle, and no
            ' properties.
            pubActiveNodeType = EleType.Particle
            frmEsperanto.LabelEditElement.Text = "Particle"
            frmEsperanto.TextBoxEditElement.Text = pubDataGrammar._Particle(intNext)._Text
        ElseIf tagname.StartsWith("subject") Then
            ' A subject node shows the subject's _Nominativ form as its editable text. Its
            ' grammatical properties belong to the separate "subjProperties" node.
            pubActiveNodeType = EleType.Subject
            frmEsperanto.LabelEditElement.Text = "Subject"
            frmEsperanto.TextBoxEditElement.Text = pubDataGrammar._Subject(intNext)._Nominativ
        ElseIf tagname.StartsWith("subjProperties") Then
            ' Property nodes edit only through combo boxes, so the element text box is emptied
            ' below. This branch uses five property labels: four combo boxes get fixed item lists
            ' and the fifth only gets free text.
            pubActiveNodeType = EleType.SubjectProperties
            frmEsperanto.LabelEditElement.Text = "Subject Properties"
            frmEsperanto.LabelProperty1.Text = "Type"
            frmEsperanto.LabelProperty2.Text = "Gender"
            frmEsperanto.LabelProperty3.Text = "Number"
            frmEsperanto.LabelProperty4.Text = "Article"
            frmEsperanto.LabelProperty5.Text = "Double"
            frmEsperanto.TextBoxEditElement.Text = ""
            ' Items are appended, not replaced, so the positions chosen by the Select Case blocks
            ' below line up with the displayed words only when these combo boxes are empty on
            ' entry. The order added here is the mapping: Pronoun 0, Noun 1, Name 2, RelativePron
            ' 3.
            frmEsperanto.ComboBoxProperty1.Items.Add("Pronoun")
            frmEsperanto.ComboBoxProperty1.Items.Add("Noun")
            frmEsperanto.ComboBoxProperty1.Items.Add("Name")
            frmEsperanto.ComboBoxProperty1.Items.Add("RelativePron")
            frmEsperanto.ComboBoxProperty2.Items.Add("male")
            frmEsperanto.ComboBoxProperty2.Items.Add("female")
            frmEsperanto.ComboBoxProperty2.Items.Add("neuter")
            frmEsperanto.ComboBoxProperty2.Items.Add("undetermined")
            frmEsperanto.ComboBoxProperty3.Items.Add("Singular")
            frmEsperanto.ComboBoxProperty3.Items.Add("Plural")
            frmEsperanto.ComboBoxProperty4.Items.Add("without")
            frmEsperanto.ComboBoxProperty4.Items.Add("with")
            ' One intIndex is reused for every combo box in this branch. Each Select Case sets it
            ' on every path, including Case Else, so no value carries over from the previous box.
            Dim intIndex As Integer
            ' Stored type codes are German terms, and each is turned into the position of its
            ' English display word. For example, "Nomen" gives 1, which selects "Noun".
            Select Case pubDataGrammar._Subject(intNext)._Type
                Case "Pronomen"
                    intIndex = 0
                Case "Nomen"
                    intIndex = 1
                Case "Name"
                    intIndex = 2
                Case "Relativpron"
                    intIndex = 3
                Case Else
                    ' Any other stored value, including an empty string, gives -1. Setting
                    ' SelectedIndex to -1 leaves the combo box with no selection rather than
                    ' picking a wrong entry.
                    intIndex = -1
            End Select
            frmEsperanto.ComboBoxProperty1.SelectedIndex = intIndex
            ' Gender is stored as one character. "m", "f" and "n" map to 0, 1 and 2, and "0" maps
            ' to 3, which selects "undetermined".
            Select Case pubDataGrammar._Subject(intNext)._Genus
                Case "m"
                    intIndex = 0
                Case "f"
                    intIndex = 1
                Case "n"
                    intIndex = 2
                Case "0"
                    intIndex = 3
                Case Else
                    intIndex = -1
            End Select
            frmEsperanto.ComboBoxProperty2.SelectedIndex = intIndex
            ' Number is stored as the text "1" or "2", which selects Singular or Plural. Any other
            ' text leaves Number unselected.
            Select Case pubDataGrammar._Subject(intNext)._Number
                Case "1"
                    intIndex = 0
                Case "2"
                    intIndex = 1
                Case Else
                    intIndex = -1
            End Select
            frmEsperanto.ComboBoxProperty3.SelectedIndex = intIndex
            ' Article is stored as "0" for without and "1" for with, matching the order in which
            ' ComboBoxProperty4 was filled above.
            Select Case pubDataGrammar._Subject(intNext)._Article
                Case "0"
                    intIndex = 0
                Case "1"
                    intIndex = 1
                Case Else
                    intIndex = -1
            End Select
            frmEsperanto.ComboBoxProperty4.SelectedIndex = intIndex
            ' ComboBoxProperty5 gets no items. The stored _Duplicate value is written straight
            ' into its Text, so the box acts as a free text field.
            frmEsperanto.ComboBoxProperty5.Text = pubDataGrammar._Subject(intNext)._Duplicate
        ElseIf tagname.StartsWith("subjAdjective") Then
            ' Adjective nodes show the subject's _Adjective text and use two combo boxes: the
            ' adjective type, and the degree of comparison.
            pubActiveNodeType = EleType.SubjectAdjective
            frmEsperanto.LabelEditElement.Text = "Adjective of Subject"
            frmEsperanto.LabelProperty1.Text = "Type"
            frmEsperanto.LabelProperty2.Text = "Comparison"
            frmEsperanto.TextBoxEditElement.Text = pubDataGrammar._Subject(intNext)._Adjective
            frmEsperanto.ComboBoxProperty1.Items.Add("Normal")
            frmEsperanto.ComboBoxProperty1.Items.Add("Possesive")
            frmEsperanto.ComboBoxProperty2.Items.Add("Positive")
            frmEsperanto.ComboBoxProperty2.Items.Add("1. Comparison")
            frmEsperanto.ComboBoxProperty2.Items.Add("2. Comparison")
            Dim intIndex As Integer
            ' The stored code "Possesiv" differs in spelling from the display item "Possesive".
            ' Only the position (1) links them.
            Select Case pubDataGrammar._Subject(intNext)._AdjType
                Case "Normal"
                    intIndex = 0
                Case "Possesiv"
                    intIndex = 1
                Case Else
                    intIndex = -1
            End Select
            frmEsperanto.ComboBoxProperty1.SelectedIndex = intIndex
            ' Comparison codes map by position: "Positiv" is 0, "Komparativ" is 1 and "Superlativ"
            ' is 2, shown as "Positive", "1. Comparison" and "2. Comparison".
            Select Case pubDataGrammar._Subject(intNext)._AdjKomp
                Case "Positiv"
                    intIndex = 0
                Case "Komparativ"
                    intIndex = 1
                Case "Superlativ"
                    intIndex = 2
                Case Else
                    intIndex = -1
            End Select
            frmEsperanto.ComboBoxProperty2.SelectedIndex = intIndex
        ElseIf tagname.StartsWith("subjAdverb") Then
            ' Adverb of the subject: the editable text is _Adverb, and the type combo box
            ' separates "Original" from "Derivat" adverbs, using the same words for stored code
            ' and display item.
            pubActiveNodeType = EleType.SubjectAdverb
            frmEsperanto.LabelEditElement.Text = "Adverb of Subject"
            frmEsperanto.LabelProperty1.Text = "Type"
            frmEsperanto.LabelProperty2.Text = "Comparison"
            frmEsperanto.TextBoxEditElement.Text = pubDataGrammar._Subject(intNext)._Adverb
            frmEsperanto.ComboBoxProperty1.Items.Add("Original")
            frmEsperanto.ComboBoxProperty1.Items.Add("Derivat")
            ' The first comparison item here reads "Positiv", while the subject adjective list
            ' shows "Positive". Only the text differs; the index mapping of "Positiv",
            ' "Komparativ" and "Superlativ" to 0 to 2 is the same.
            frmEsperanto.ComboBoxProperty2.Items.Add("Positiv")
            frmEsperanto.ComboBoxProperty2.Items.Add("1. Comparison")
            frmEsperanto.ComboBoxProperty2.Items.Add("2. Comparison")
            Dim intIndex As Integer
            Select Case pubDataGrammar._Subject(intNext)._AdvType
                Case "Original"
                    intIndex = 0
                Case "Derivat"
                    intIndex = 1
                Case Else
                    intIndex = -1
            End Select
            frmEsperanto.ComboBoxProperty1.SelectedIndex = intIndex
            Select Case pubDataGrammar._Subject(intNext)._AdvKomp
                Case "Positiv"
                    intIndex = 0
                Case "Komparativ"
                    intIndex = 1
                Case "Superlativ"
                    intIndex = 2
                Case Else
                    intIndex = -1
            End Select
            frmEsperanto.ComboBoxProperty2.SelectedIndex = intIndex
        ElseIf tagname.StartsWith("subjParticipe") Then
            ' Participle of the subject: the editable text is _Participe, and three combo boxes
            ' carry tense, mood and voice, filled in that order.
            pubActiveNodeType = EleType.SubjectParticipe
            frmEsperanto.LabelEditElement.Text = "Participe of Subject"
            frmEsperanto.LabelProperty1.Text = "Time"
            frmEsperanto.LabelProperty2.Text = "Mode"
            frmEsperanto.LabelProperty3.Text = "Genus Verbi"
            frmEsperanto.TextBoxEditElement.Text = pubDataGrammar._Subject(intNext)._Participe
            frmEsperanto.ComboBoxProperty1.Items.Add("Present")
            frmEsperanto.ComboBoxProperty1.Items.Add("Past")
            frmEsperanto.ComboBoxProperty1.Items.Add("Future")
            frmEsperanto.ComboBoxProperty2.Items.Add("Indicative")
            frmEsperanto.ComboBoxProperty2.Items.Add("Konjunctive")
            frmEsperanto.ComboBoxProperty3.Items.Add("Active")
            frmEsperanto.ComboBoxProperty3.Items.Add("Passive")
            Dim intIndex As Integer
            ' Tense codes "Praesens", "Praeteritum" and "Futur" map to 0, 1 and 2, which display
            ' as Present, Past and Future.
            Select Case pubDataGrammar._Subject(intNext)._ParTemp
                Case "Praesens"
                    intIndex = 0
                Case "Praeteritum"
                    intIndex = 1
                Case "Futur"
                    intIndex = 2
                Case Else
                    intIndex = -1
            End Select
            frmEsperanto.ComboBoxProperty1.SelectedIndex = intIndex
            ' Participles offer only two moods, so "Indikativ" gives 0 and "Konjunktiv" gives 1.
            ' Unlike the predicate list, there is no imperative entry, and such a code would give
            ' -1.
            Select Case pubDataGrammar._Subject(intNext)._ParMod
                Case "Indikativ"
                    intIndex = 0
                Case "Konjunktiv"
                    intIndex = 1
                Case Else
                    intIndex = -1
            End Select
            frmEsperanto.ComboBoxProperty2.SelectedIndex = intIndex
            ' Voice codes "Aktiv" and "Passiv" map to 0 and 1, which display as Active and
            ' Passive.
            Select Case pubDataGrammar._Subject(intNext)._ParGenV
                Case "Aktiv"
                    intIndex = 0
                Case "Passiv"
                    intIndex = 1
                Case Else
                    intIndex = -1
            End Select
            frmEsperanto.ComboBoxProperty3.SelectedIndex = intIndex
        ElseIf tagname.StartsWith("predicate") Then
            ' A predicate node shows the verb's _Infinitiv as its editable text. Person, tense and
            ' the other properties belong to the "predProperties" node.
            pubActiveNodeType = EleType.Predicate
            frmEsperanto.LabelEditElement.Text = "Predicate"
            frmEsperanto.TextBoxEditElement.Text = pubDataGrammar._Predicate(intNext)._Infinitiv
        ElseIf tagname.StartsWith("predProperties") Then
            ' This branch uses all seven property labels: six combo boxes get fixed lists and
            ' ComboBoxProperty7 takes free text, the same scheme as the subject properties.
            pubActiveNodeType = EleType.PredicateProperties
            frmEsperanto.LabelEditElement.Text = "Predicate Properties"
            frmEsperanto.LabelProperty1.Text = "Person"
            frmEsperanto.LabelProperty2.Text = "Number"
            frmEsperanto.LabelProperty3.Text = "Time"
            frmEsperanto.LabelProperty4.Text = "Mode"
            frmEsperanto.LabelProperty5.Text = "Genus Verbi"
            frmEsperanto.LabelProperty6.Text = "Spec. Valence"
            frmEsperanto.LabelProperty7.Text = "Double"
            frmEsperanto.TextBoxEditElement.Text = ""
            frmEsperanto.ComboBoxProperty1.Items.Add("1st")
            frmEsperanto.ComboBoxProperty1.Items.Add("2nd")
            frmEsperanto.ComboBoxProperty1.Items.Add("3rd")
            frmEsperanto.ComboBoxProperty2.Items.Add("Singular")
            frmEsperanto.ComboBoxProperty2.Items.Add("Plural")
            frmEsperanto.ComboBoxProperty3.Items.Add("Present")
            frmEsperanto.ComboBoxProperty3.Items.Add("Past")
            frmEsperanto.ComboBoxProperty3.Items.Add("Future")
            frmEsperanto.ComboBoxProperty4.Items.Add("Indicative")
            frmEsperanto.ComboBoxProperty4.Items.Add("Konjunctive")
            frmEsperanto.ComboBoxProperty4.Items.Add("Imperative")
            frmEsperanto.ComboBoxProperty5.Items.Add("Active")
            frmEsperanto.ComboBoxProperty5.Items.Add("Passive")
            frmEsperanto.ComboBoxProperty5.Items.Add("Auxiliary Companion")
            frmEsperanto.ComboBoxProperty6.Items.Add("Intransitive")
            frmEsperanto.ComboBoxProperty6.Items.Add("Transitive")
            frmEsperanto.ComboBoxProperty6.Items.Add("Reflexive Form")
            frmEsperanto.ComboBoxProperty6.Items.Add("Auxiliary")
            Dim intIndex As Integer
            ' Person is stored as the digit "1", "2" or "3", which selects "1st", "2nd" or "3rd"
            ' at positions 0 to 2.
            Select Case pubDataGrammar._Predicate(intNext)._Person
                Case "1"
                    intIndex = 0
                Case "2"
                    intIndex = 1
                Case "3"
                    intIndex = 2
                Case Else
                    intIndex = -1
            End Select
            frmEsperanto.ComboBoxProperty1.SelectedIndex = intIndex
            Select Case pubDataGrammar._Predicate(intNext)._Number
                Case "1"
                    intIndex = 0
                Case "2"
                    intIndex = 1
                Case Else
                    intIndex = -1
            End Select
            frmEsperanto.ComboBoxProperty2.SelectedIndex = intIndex
            ' Predicate tense uses the same German codes as participle tense, but here it fills
            ' ComboBoxProperty3 rather than ComboBoxProperty1.
            Select Case pubDataGrammar._Predicate(intNext)._Tempus
                Case "Praesens"
                    intIndex = 0
                Case "Praeteritum"
                    intIndex = 1
                Case "Futur"
                    intIndex = 2
                Case Else
                    intIndex = -1
            End Select
            frmEsperanto.ComboBoxProperty3.SelectedIndex = intIndex
            ' The predicate mood list has a third entry, so "Imperativ" gives 2 ("Imperative") in
            ' addition to the two participle moods.
            Select Case pubDataGrammar._Predicate(intNext)._Modus
                Case "Indikativ"
                    intIndex = 0
                Case "Konjunktiv"
                    intIndex = 1
                Case "Imperativ"
                    intIndex = 2
                Case Else
                    intIndex = -1
            End Select
            frmEsperanto.ComboBoxProperty4.SelectedIndex = intIndex
            ' The voice list also has a third entry: the code "Auxiliarcomes" gives 2 and displays
            ' as "Auxiliary Companion".
            Select Case pubDataGrammar._Predicate(intNext)._GenusVerbi
                Case "Aktiv"
                    intIndex = 0
                Case "Passiv"
                    intIndex = 1
                Case "Auxiliarcomes"
                    intIndex = 2
                Case Else
                    intIndex = -1
            End Select
            frmEsperanto.ComboBoxProperty5.SelectedIndex = intIndex
            ' Valence codes map to four positions. For example, "Reflexiv" gives 2, shown as
            ' "Reflexive Form", and "Auxiliarum" gives 3, shown as "Auxiliary".
            Select Case pubDataGrammar._Predicate(intNext)._SpezValenz
                Case "Intransitiv"
                    intIndex = 0
                Case "Transitiv"
                    intIndex = 1
                Case "Reflexiv"
                    intIndex = 2
                Case "Auxiliarum"
                    intIndex = 3
                Case Else
                    intIndex = -1
            End Select
            frmEsperanto.ComboBoxProperty6.SelectedIndex = intIndex
            ' Like the subject's double field, _Duplicate is written into the Text of a combo box
            ' that gets no items here.
            frmEsperanto.ComboBoxProperty7.Text = pubDataGrammar._Predicate(intNext)._Duplicate
        ElseIf tagname.StartsWith("predAdverb") Then
            ' Adverb of the predicate: it works the same way as the subject adverb, but every
            ' value is read from _Predicate(intNext).
            pubActiveNodeType = EleType.PredicateAdverb
            frmEsperanto.LabelEditElement.Text = "Adverb of Predicate"
            frmEsperanto.LabelProperty1.Text = "Type"
            frmEsperanto.LabelProperty2.Text = "Comparison"
            frmEsperanto.TextBoxEditElement.Text = pubDataGrammar._Predicate(intNext)._Adverb
            frmEsperanto.ComboBoxProperty1.Items.Add("Original")
            frmEsperanto.ComboBoxProperty1.Items.Add("Derivat")
            frmEsperanto.ComboBoxProperty2.Items.Add("Positiv")
            frmEsperanto.ComboBoxProperty2.Items.Add("1. Comparison")
            frmEsperanto.ComboBoxProperty2.Items.Add("2. Comparison")
            Dim intIndex As Integer
            Select Case pubDataGrammar._Predicate(intNext)._AdvType
                Case "Original"
                    intIndex = 0
                Case "Derivat"
                    intIndex = 1
                Case Else
                    intIndex = -1
            End Select
            frmEsperanto.ComboBoxProperty1.SelectedIndex = intIndex
            Select Case pubDataGrammar._Predicate(intNext)._AdvKomp
                Case "Positiv"
                    intIndex = 0
                Case "Komparativ"
                    intIndex = 1
                Case "Superlativ"
                    intIndex = 2
                Case Else
                    intIndex = -1
            End Select
            frmEsperanto.ComboBoxProperty2.SelectedIndex = intIndex
        ElseIf tagname.StartsWith("object") Then
            ' An object node shows the object's _Nominativ form. The element kind is stored as
            ' EleType.Objekt, spelled as the enum declares it.
            pubActiveNodeType = EleType.Objekt
            frmEsperanto.LabelEditElement.Text = "Object"
            frmEsperanto.TextBoxEditElement.Text = pubDataGrammar._Object(intNext)._Nominativ
        ElseIf tagname.StartsWith("objProperties") Then
            ' Object properties add a Case field as property 2. Because of that, gender, number
            ' and article sit one combo box later than in the subject branch (ComboBoxProperty3 to
            ' ComboBoxProperty5), and any change to one branch's layout has to be matched in the
            ' edit step.
            pubActiveNodeType = EleType.ObjectProperties
            frmEsperanto.LabelEditElement.Text = "Object Properties"
            frmEsperanto.LabelProperty1.Text = "Type"
            frmEsperanto.LabelProperty2.Text = "Case"
            frmEsperanto.LabelProperty3.Text = "Gender"
            frmEsperanto.LabelProperty4.Text = "Number"
            frmEsperanto.LabelProperty5.Text = "Article"
            frmEsperanto.LabelProperty6.Text = "Preposition"
            frmEsperanto.LabelProperty7.Text = "Double"
            frmEsperanto.TextBoxEditElement.Text = ""
            frmEsperanto.ComboBoxProperty1.Items.Add("Pronoun")
            frmEsperanto.ComboBoxProperty1.Items.Add("Noun")
            frmEsperanto.ComboBoxProperty1.Items.Add("Name")
            frmEsperanto.ComboBoxProperty1.Items.Add("RelativePron")
            frmEsperanto.ComboBoxProperty2.Items.Add("Genitive")
            frmEsperanto.ComboBoxProperty2.Items.Add("Dative")
            frmEsperanto.ComboBoxProperty2.Items.Add("Accusative")
            frmEsperanto.ComboBoxProperty3.Items.Add("male")
            frmEsperanto.ComboBoxProperty3.Items.Add("female")
            frmEsperanto.ComboBoxProperty3.Items.Add("neuter")
            frmEsperanto.ComboBoxProperty3.Items.Add("undetermined")
            frmEsperanto.ComboBoxProperty4.Items.Add("Singular")
            frmEsperanto.ComboBoxProperty4.Items.Add("Plural")
            frmEsperanto.ComboBoxProperty5.Items.Add("without")
            frmEsperanto.ComboBoxProperty5.Items.Add("with")
            Dim intIndex As Integer
            Select Case pubDataGrammar._Object(intNext)._Type
                Case "Pronomen"
                    intIndex = 0
                Case "Nomen"
                    intIndex = 1
                Case "Name"
                    intIndex = 2
                Case "Relativpron"
                    intIndex = 3
                Case Else
                    intIndex = -1
            End Select
            frmEsperanto.ComboBoxProperty1.SelectedIndex = intIndex
            ' Case is stored as a grammatical case number. "2" gives Genitive (0), "3" gives
            ' Dative (1) and "4" gives Accusative (2). "1" is not offered and leaves the box
            ' unselected.
            Select Case pubDataGrammar._Object(intNext)._Case
                Case "2"
                    intIndex = 0
                Case "3"
                    intIndex = 1
                Case "4"
                    intIndex = 2
                Case Else
                    intIndex = -1
            End Select
            frmEsperanto.ComboBoxProperty2.SelectedIndex = intIndex
            ' Gender mapping is the same as for the subject ("0" means undetermined at index 3),
            ' but here it targets ComboBoxProperty3.
            Select Case pubDataGrammar._Object(intNext)._Genus
                Case "m"
                    intIndex = 0
                Case "f"
                    intIndex = 1
                Case "n"
                    intIndex = 2
                Case "0"
                    intIndex = 3
                Case Else
                    intIndex = -1
            End Select
            frmEsperanto.ComboBoxProperty3.SelectedIndex = intIndex
            Select Case pubDataGrammar._Object(intNext)._Number
                Case "1"
                    intIndex = 0
                Case "2"
                    intIndex = 1
                Case Else
                    intIndex = -1
            End Select
            frmEsperanto.ComboBoxProperty4.SelectedIndex = intIndex
            Select Case pubDataGrammar._Object(intNext)._Article
                Case "0"
                    intIndex = 0
                Case "1"
                    intIndex = 1
                Case Else
                    intIndex = -1
            End Select
            frmEsperanto.ComboBoxProperty5.SelectedIndex = intIndex
            ' The preposition and the double marker are not mapped. Both are written as free text
            ' into combo boxes that received no items.
            frmEsperanto.ComboBoxProperty6.Text = pubDataGrammar._Object(intNext)._Preposition
            frmEsperanto.ComboBoxProperty7.Text = pubDataGrammar._Object(intNext)._Duplicate

        ElseIf tagname.StartsWith("objAdjective") Then
            ' Adjective of the object: it mirrors the subject adjective branch, reading _AdjType
            ' and _AdjKomp from _Object(intNext), with "Possesiv" again mapped to the "Possesive"
            ' item.
            pubActiveNodeType = EleType.ObjectAdjective
            frmEsperanto.LabelEditElement.Text = "Adjective of Object"
            frmEsperanto.LabelProperty1.Text = "Type"
            frmEsperanto.LabelProperty2.Text = "Comparison"
            frmEsperanto.TextBoxEditElement.Text = pubDataGrammar._Object(intNext)._Adjective
            frmEsperanto.ComboBoxProperty1.Items.Add("Normal")
            frmEsperanto.ComboBoxProperty1.Items.Add("Possesive")
            frmEsperanto.ComboBoxProperty2.Items.Add("Positiv")
            frmEsperanto.ComboBoxProperty2.Items.Add("1. Comparison")
            frmEsperanto.ComboBoxProperty2.Items.Add("2. Comparison")
            Dim intIndex As Integer
            Select Case pubDataGrammar._Object(intNext)._AdjType
                Case "Normal"
                    intIndex = 0
                Case "Possesiv"
                    intIndex = 1
                Case Else
                    intIndex = -1
            End Select
            frmEsperanto.ComboBoxProperty1.SelectedIndex = intIndex
            Select Case pubDataGrammar._Object(intNext)._AdjKomp
                Case "Positiv"
                    intIndex = 0
                Case "Komparativ"
                    intIndex = 1
                Case "Superlativ"
                    intIndex = 2
                Case Else
                    intIndex = -1
            End Select
            frmEsperanto.ComboBoxProperty2.SelectedIndex = intIndex

        ElseIf tagname.StartsWith("objAdverb") Then
            ' Adverb of the object: it mirrors the subject and predicate adverb branches, with the
            ' same two lists and the same code-to-index mapping.
            pubActiveNodeType = EleType.ObjectAdverb
            frmEsperanto.LabelEditElement.Text = "Adverb of Object"
            frmEsperanto.LabelProperty1.Text = "Type"
            frmEsperanto.LabelProperty2.Text = "Comparison"
            frmEsperanto.TextBoxEditElement.Text = pubDataGrammar._Object(intNext)._Adverb
            frmEsperanto.ComboBoxProperty1.Items.Add("Original")
            frmEsperanto.ComboBoxProperty1.Items.Add("Derivat")
            frmEsperanto.ComboBoxProperty2.Items.Add("Positiv")
            frmEsperanto.ComboBoxProperty2.Items.Add("1. Comparison")
            frmEsperanto.ComboBoxProperty2.Items.Add("2. Comparison")
            Dim intIndex As Integer
            Select Case pubDataGrammar._Object(intNext)._AdvType
                Case "Original"
                    intIndex = 0
                Case "Derivat"
                    intIndex = 1
                Case Else
                    intIndex = -1
            End Select
            frmEsperanto.ComboBoxProperty1.SelectedIndex = intIndex
            Select Case pubDataGrammar._Object(intNext)._AdvKomp
                Case "Positiv"
                    intIndex = 0
                Case "Komparativ"
                    intIndex = 1
                Case "Superlativ"
                    intIndex = 2
                Case Else
                    intIndex = -1
            End Select
            frmEsperanto.ComboBoxProperty2.SelectedIndex = intIndex

        ElseIf tagname.StartsWith("objParticipe") Then
            ' Participle of the object: it mirrors the subject participle branch, with three combo
            ' boxes for tense, mood and voice read from _Object(intNext).
            pubActiveNodeType = EleType.ObjectParticipe
            frmEsperanto.LabelEditElement.Text = "Participe of Object"
            frmEsperanto.LabelProperty1.Text = "Time"
            frmEsperanto.LabelProperty2.Text = "Mode"
            frmEsperanto.LabelProperty3.Text = "Genus Verbi"
            frmEsperanto.TextBoxEditElement.Text = pubDataGrammar._Object(intNext)._Participe
            frmEsperanto.ComboBoxProperty1.Items.Add("Present")
            frmEsperanto.ComboBoxProperty1.Items.Add("Past")
            frmEsperanto.ComboBoxProperty1.Items.Add("Future")
            frmEsperanto.ComboBoxProperty2.Items.Add("Indicative")
            frmEsperanto.ComboBoxProperty2.Items.Add("Konjunctive")
            frmEsperanto.ComboBoxProperty3.Items.Add("Active")
            frmEsperanto.ComboBoxProperty3.Items.Add("Passive")
            Dim intIndex As Integer
            Select Case pubDataGrammar._Object(intNext)._ParTemp
                Case "Praesens"
                    intIndex = 0
                Case "Praeteritum"
                    intIndex = 1
                Case "Futur"
                    intIndex = 2
                Case Else
                    intIndex = -1
            End Select
            frmEsperanto.ComboBoxProperty1.SelectedIndex = intIndex
            Select Case pubDataGrammar._Object(intNext)._ParMod
                Case "Indikativ"
                    intIndex = 0
                Case "Konjunktiv"
                    intIndex = 1
                Case Else
                    intIndex = -1
            End Select
            frmEsperanto.ComboBoxProperty2.SelectedIndex = intIndex
            Select Case pubDataGrammar._Object(intNext)._ParGenV
                Case "Aktiv"
                    intIndex = 0
                Case "Passiv"
                    intIndex = 1
                Case Else
                    intIndex = -1
            End Select
            frmEsperanto.ComboBoxProperty3.SelectedIndex = intIndex
        ElseIf tagname.StartsWith("interpunct") Then
            ' Interpunctuation is the last plain text kind: only _Text at intNext is shown, with
            ' no property fields.
            pubActiveNodeType = EleType.Interpunctuation
            frmEsperanto.LabelEditElement.Text = "Interpunctuation"
            frmEsperanto.TextBoxEditElement.Text = pubDataGrammar._Interpunct(intNext)._Text
        End If

        ' Every path returns True, including a tag that matched no prefix, so the result tells the
        ' caller nothing about whether a branch ran.
        Return True

    End Function

End Module
