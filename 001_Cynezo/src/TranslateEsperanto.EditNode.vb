' Resets the Esperanto form's edit panel, and writes edited values back to both the selected tree
' node and the grammar data. saveNode branches on pubActiveNodeType. Word-type nodes keep the
' label before the colon in their own text, append the content of TextBoxEditElement, and store
' that text in the matching array entry of pubDataGrammar at pubActiveNumber. Property-type nodes
' turn each combo box's SelectedIndex into a fixed code, then write it to a fixed child node
' position and to the matching field. pubActiveNode, pubActiveNodeType, pubActiveNumber,
' pubFromLanguage and pubDataGrammar must all be set before saveNode runs, because it reads them
' but never sets them. clearEdit puts the panel back to placeholder labels, empty text and empty
' combo lists.
Partial Module TranslateEsperanto

    Public Sub clearEdit(ByVal par As Integer)

        'Clear the edit tool
        frmEsperanto.LabelEditElement.Text = "T"
        frmEsperanto.LabelProperty1.Text = "1"
        frmEsperanto.LabelProperty2.Text = "2"
        frmEsperanto.LabelProperty3.Text = "3"
        frmEsperanto.LabelProperty4.Text = "4"
        frmEsperanto.LabelProperty5.Text = "5"
        frmEsperanto.LabelProperty6.Text = "6"
        frmEsperanto.LabelProperty7.Text = "7"
        frmEsperanto.TextBoxEditElement.Text = ""
        frmEsperanto.ComboBoxProperty1.Items.Clear()
        frmEsperanto.ComboBoxProperty2.Items.Clear()
        frmEsperanto.ComboBoxProperty3.Items.Clear()
        frmEsperanto.ComboBoxProperty4.Items.Clear()
        frmEsperanto.ComboBoxProperty5.Items.Clear()
        frmEsperanto.ComboBoxProperty6.Items.Clear()
        frmEsperanto.ComboBoxProperty7.Items.Clear()
        ' Text is cleared separately from Items, so a value typed into an editable combo box is
        ' removed as well as the list of choices.
        frmEsperanto.ComboBoxProperty1.Text = ""
        frmEsperanto.ComboBoxProperty2.Text = ""
        frmEsperanto.ComboBoxProperty3.Text = ""
        frmEsperanto.ComboBoxProperty4.Text = ""
        frmEsperanto.ComboBoxProperty5.Text = ""
        frmEsperanto.ComboBoxProperty6.Text = ""
        frmEsperanto.ComboBoxProperty7.Text = ""

        ' saveNode sets the same white background after storing a sentence, so both paths leave
        ' the original-sentence box in the same state.
        frmEsperanto.RichTextBoxOriginal.BackColor = Color.White

    End Sub

    ''' <summary>
    ''' Copies the edit panel into the active tree node and into pubDataGrammar, choosing one branch
    ''' by pubActiveNodeType. Every path that completes returns True. If no branch matches the node
    ''' type, nothing is changed and the result is still True. Word branches need a colon in the
    ''' node text, because IndexOf returns -1 without one and Substring(0, -1) throws. Property
    ''' branches need the node to have as many children as the highest index they write, and
    ''' pubActiveNumber must be a valid index into the array being written.
    ''' </summary>
    Public Function saveNode(ByVal Par As Integer) As Boolean

        Dim TermText As String = ""
        Dim Parametre As String

        ' A sentence is stored whole from the rich text box into _Original, and no tree node text
        ' is changed in this branch.
        If pubActiveNodeType = EleType.Sentence Then
            'original sentence
            Parametre = frmEsperanto.RichTextBoxOriginal.Text
            pubDataGrammar._Original = Parametre
            frmEsperanto.RichTextBoxOriginal.BackColor = Color.White

        ElseIf pubActiveNodeType = EleType.Junction Then
            'Junction
            TermText = pubActiveNode.Text
            ' Everything before the first colon is kept as the label. For example, "Junction: und"
            ' gives IndexOf 8 and keeps "Junction", and a new value "aber" makes the node read
            ' "Junction: aber". A colon inside the old value does not matter, because only the
            ' first colon is used.
            TermText = TermText.Substring(0, TermText.IndexOf(":"))
            Parametre = frmEsperanto.TextBoxEditElement.Text
            pubActiveNode.Text = TermText & ": " & Parametre
            ' The node text and the stored value come from the same Parametre, so the tree and the
            ' data stay in step.
            pubDataGrammar._Junction(pubActiveNumber)._Text = Parametre

        ElseIf pubActiveNodeType = EleType.Particle Then
            'Particle
            TermText = pubActiveNode.Text
            TermText = TermText.Substring(0, TermText.IndexOf(":"))
            Parametre = frmEsperanto.TextBoxEditElement.Text
            pubActiveNode.Text = TermText & ": " & Parametre
            pubDataGrammar._Particle(pubActiveNumber)._Text = Parametre

        ElseIf pubActiveNodeType = EleType.Subject Then
            'Subject
            TermText = pubActiveNode.Text
            ' For a subject, the edited word is stored as _Nominativ, while its properties are
            ' saved through the SubjectProperties branch.
            TermText = TermText.Substring(0, TermText.IndexOf(":"))
            Parametre = frmEsperanto.TextBoxEditElement.Text
            pubActiveNode.Text = TermText & ": " & Parametre
            pubDataGrammar._Subject(pubActiveNumber)._Nominativ = Parametre

        ElseIf pubActiveNodeType = EleType.SubjectProperties Then
            'Subject Property
            TermText = pubTermType(pubFromLanguage)
            ' SelectedIndex is -1 when nothing is chosen, which falls into Case Else, so the empty
            ' string is stored and the earlier value is overwritten. For example, index 2 gives
            ' "Name", and the first child reads the label looked up by pubFromLanguage, then ":
            ' Name".
            Select Case frmEsperanto.ComboBoxProperty1.SelectedIndex
                Case 0 : Parametre = "Pronomen"
                Case 1 : Parametre = "Nomen"
                Case 2 : Parametre = "Name"
                Case 3 : Parametre = "Relativpron"
                Case Else : Parametre = ""
            End Select
            ' Child positions are fixed: 0 type, 1 gender, 2 number, 3 article, 4 double. The
            ' subject properties node must have at least five children in that order, or the wrong
            ' child is overwritten or indexing throws.
            pubActiveNode.Nodes(0).Text = TermText & ": " & Parametre
            pubDataGrammar._Subject(pubActiveNumber)._Type = Parametre

            TermText = pubTermGender(pubFromLanguage)
            ' Gender has four codes, and index 3 maps to the string "0" rather than to a letter.
            Select Case frmEsperanto.ComboBoxProperty2.SelectedIndex
                Case 0 : Parametre = "m"
                Case 1 : Parametre = "f"
                Case 2 : Parametre = "n"
                Case 3 : Parametre = "0"
                Case Else : Parametre = ""
            End Select
            pubActiveNode.Nodes(1).Text = TermText & ": " & Parametre
            pubDataGrammar._Subject(pubActiveNumber)._Genus = Parametre

            TermText = pubTermNumber(pubFromLanguage)
            ' Number is stored as "1" or "2", from index 0 or 1.
            Select Case frmEsperanto.ComboBoxProperty3.SelectedIndex
                Case 0 : Parametre = "1"
                Case 1 : Parametre = "2"
                Case Else : Parametre = ""
            End Select
            pubActiveNode.Nodes(2).Text = TermText & ": " & Parametre
            pubDataGrammar._Subject(pubActiveNumber)._Number = Parametre

            TermText = pubTermArticle(pubFromLanguage)
            ' Article is stored as "0" or "1", so here the code equals the index.
            Select Case frmEsperanto.ComboBoxProperty4.SelectedIndex
                Case 0 : Parametre = "0"
                Case 1 : Parametre = "1"
                Case Else : Parametre = ""
            End Select
            pubActiveNode.Nodes(3).Text = TermText & ": " & Parametre
            pubDataGrammar._Subject(pubActiveNumber)._Article = Parametre

            TermText = pubTermDouble(pubFromLanguage)
            ' This value is taken from the combo box Text and not from an index, so any typed
            ' string is stored exactly as entered, including an empty one.
            Parametre = frmEsperanto.ComboBoxProperty5.Text
            pubActiveNode.Nodes(4).Text = TermText & ": " & Parametre
            pubDataGrammar._Subject(pubActiveNumber)._Duplicate = Parametre

        ElseIf pubActiveNodeType = EleType.SubjectAdjective Then
            'Subject Adjective
            TermText = pubActiveNode.Text
            ' The adjective branch saves the word and its two properties in one step: the node's
            ' own text plus children 0 and 1.
            TermText = TermText.Substring(0, TermText.IndexOf(":"))
            Parametre = frmEsperanto.TextBoxEditElement.Text
            pubActiveNode.Text = TermText & ": " & Parametre
            pubDataGrammar._Subject(pubActiveNumber)._Adjective = Parametre

            TermText = pubTermType(pubFromLanguage)
            ' ComboBoxProperty1 is shared by every node type, but its codes differ per branch:
            ' here index 0 is "Normal" and index 1 is "Possesiv". The mapping assumes the combo
            ' items are listed in this same order.
            Select Case frmEsperanto.ComboBoxProperty1.SelectedIndex
                Case 0 : Parametre = "Normal"
                Case 1 : Parametre = "Possesiv"
                Case Else : Parametre = ""
            End Select
            pubActiveNode.Nodes(0).Text = TermText & ": " & Parametre
            pubDataGrammar._Subject(pubActiveNumber)._AdjType = Parametre

            TermText = pubTermComparison(pubFromLanguage)
            ' The comparison codes Positiv, Komparativ and Superlativ are the same for adjectives
            ' and adverbs of subject, predicate and object.
            Select Case frmEsperanto.ComboBoxProperty2.SelectedIndex
                Case 0 : Parametre = "Positiv"
                Case 1 : Parametre = "Komparativ"
                Case 2 : Parametre = "Superlativ"
                Case Else : Parametre = ""
            End Select
            pubActiveNode.Nodes(1).Text = TermText & ": " & Parametre
            pubDataGrammar._Subject(pubActiveNumber)._AdjKomp = Parametre

        ElseIf pubActiveNodeType = EleType.SubjectAdverb Then
            'Subject Adverb
            TermText = pubActiveNode.Text
            ' The subject adverb follows the adjective pattern: the word goes to _Adverb, and the
            ' type and comparison go to _AdvType and _AdvKomp.
            TermText = TermText.Substring(0, TermText.IndexOf(":"))
            Parametre = frmEsperanto.TextBoxEditElement.Text
            pubActiveNode.Text = TermText & ": " & Parametre
            pubDataGrammar._Subject(pubActiveNumber)._Adverb = Parametre

            TermText = pubTermType(pubFromLanguage)
            ' Adverb type offers "Original" or "Derivat" where the adjective type offers Normal or
            ' Possesiv.
            Select Case frmEsperanto.ComboBoxProperty1.SelectedIndex
                Case 0 : Parametre = "Original"
                Case 1 : Parametre = "Derivat"
                Case Else : Parametre = ""
            End Select
            pubActiveNode.Nodes(0).Text = TermText & ": " & Parametre
            pubDataGrammar._Subject(pubActiveNumber)._AdvType = Parametre

            TermText = pubTermComparison(pubFromLanguage)
            Select Case frmEsperanto.ComboBoxProperty2.SelectedIndex
                Case 0 : Parametre = "Positiv"
                Case 1 : Parametre = "Komparativ"
                Case 2 : Parametre = "Superlativ"
                Case Else : Parametre = ""
            End Select
            pubActiveNode.Nodes(1).Text = TermText & ": " & Parametre
            pubDataGrammar._Subject(pubActiveNumber)._AdvKomp = Parametre

        ElseIf pubActiveNodeType = EleType.SubjectParticipe Then
            'Subject Participe
            TermText = pubActiveNode.Text
            ' The participle word goes to _Participe, and its three properties go to children 0 to
            ' 2.
            TermText = TermText.Substring(0, TermText.IndexOf(":"))
            Parametre = frmEsperanto.TextBoxEditElement.Text
            pubActiveNode.Text = TermText & ": " & Parametre
            pubDataGrammar._Subject(pubActiveNumber)._Participe = Parametre

            TermText = pubTermTime(pubFromLanguage)
            Select Case frmEsperanto.ComboBoxProperty1.SelectedIndex
                Case 0 : Parametre = "Praesens"
                Case 1 : Parametre = "Praeteritum"
                Case 2 : Parametre = "Futur"
                Case Else : Parametre = ""
            End Select
            pubActiveNode.Nodes(0).Text = TermText & ": " & Parametre
            pubDataGrammar._Subject(pubActiveNumber)._ParTemp = Parametre

            TermText = pubTermMode(pubFromLanguage)
            ' The participle mode has only two choices, while the predicate mode adds Imperativ as
            ' a third.
            Select Case frmEsperanto.ComboBoxProperty2.SelectedIndex
                Case 0 : Parametre = "Indikativ"
                Case 1 : Parametre = "Konjunktiv"
                Case Else : Parametre = ""
            End Select
            pubActiveNode.Nodes(1).Text = TermText & ": " & Parametre
            pubDataGrammar._Subject(pubActiveNumber)._ParMod = Parametre

            TermText = pubTermGenusVerbi(pubFromLanguage)
            ' The participle genus verbi allows only Aktiv or Passiv, while the predicate version
            ' adds a third value.
            Select Case frmEsperanto.ComboBoxProperty3.SelectedIndex
                Case 0 : Parametre = "Aktiv"
                Case 1 : Parametre = "Passiv"
                Case Else : Parametre = ""
            End Select
            pubActiveNode.Nodes(2).Text = TermText & ": " & Parametre
            pubDataGrammar._Subject(pubActiveNumber)._ParGenV = Parametre

        ElseIf pubActiveNodeType = EleType.Predicate Then
            'Predicate
            TermText = pubActiveNode.Text
            ' For a predicate, the edited word is stored as _Infinitiv.
            TermText = TermText.Substring(0, TermText.IndexOf(":"))
            Parametre = frmEsperanto.TextBoxEditElement.Text
            pubActiveNode.Text = TermText & ": " & Parametre
            pubDataGrammar._Predicate(pubActiveNumber)._Infinitiv = Parametre

        ElseIf pubActiveNodeType = EleType.PredicateProperties Then
            'Predicate Property
            TermText = pubTermPerson(pubFromLanguage)
            ' The predicate properties node uses all seven combos and children 0 to 6: person,
            ' number, tense, mode, genus verbi, valence, double. Person index 0 to 2 becomes "1"
            ' to "3".
            Select Case frmEsperanto.ComboBoxProperty1.SelectedIndex
                Case 0 : Parametre = "1"
                Case 1 : Parametre = "2"
                Case 2 : Parametre = "3"
                Case Else : Parametre = ""
            End Select
            pubActiveNode.Nodes(0).Text = TermText & ": " & Parametre
            pubDataGrammar._Predicate(pubActiveNumber)._Person = Parametre

            TermText = pubTermNumber(pubFromLanguage)
            Select Case frmEsperanto.ComboBoxProperty2.SelectedIndex
                Case 0 : Parametre = "1"
                Case 1 : Parametre = "2"
                Case Else : Parametre = ""
            End Select
            pubActiveNode.Nodes(1).Text = TermText & ": " & Parametre
            pubDataGrammar._Predicate(pubActiveNumber)._Number = Parametre

            TermText = pubTermTime(pubFromLanguage)
            Select Case frmEsperanto.ComboBoxProperty3.SelectedIndex
                Case 0 : Parametre = "Praesens"
                Case 1 : Parametre = "Praeteritum"
                Case 2 : Parametre = "Futur"
                Case Else : Parametre = ""
            End Select
            pubActiveNode.Nodes(2).Text = TermText & ": " & Parametre
            pubDataGrammar._Predicate(pubActiveNumber)._Tempus = Parametre

            TermText = pubTermMode(pubFromLanguage)
            ' Index 2 of the mode combo gives "Imperativ", a choice that appears only for
            ' predicates.
            Select Case frmEsperanto.ComboBoxProperty4.SelectedIndex
                Case 0 : Parametre = "Indikativ"
                Case 1 : Parametre = "Konjunktiv"
                Case 2 : Parametre = "Imperativ"
                Case Else : Parametre = ""
            End Select
            pubActiveNode.Nodes(3).Text = TermText & ": " & Parametre
            pubDataGrammar._Predicate(pubActiveNumber)._Modus = Parametre

            TermText = pubTermGenusVerbi(pubFromLanguage)
            ' Index 2 gives "Auxiliarcomes", which is kept as its own code distinct from the
            ' valence value "Auxiliarum" below.
            Select Case frmEsperanto.ComboBoxProperty5.SelectedIndex
                Case 0 : Parametre = "Aktiv"
                Case 1 : Parametre = "Passiv"
                Case 2 : Parametre = "Auxiliarcomes"
                Case Else : Parametre = ""
            End Select
            pubActiveNode.Nodes(4).Text = TermText & ": " & Parametre
            pubDataGrammar._Predicate(pubActiveNumber)._GenusVerbi = Parametre

            TermText = pubTermSpecValence(pubFromLanguage)
            ' Valence has four choices. For example, index 3 stores "Auxiliarum" in _SpezValenz.
            Select Case frmEsperanto.ComboBoxProperty6.SelectedIndex
                Case 0 : Parametre = "Intransitiv"
                Case 1 : Parametre = "Transitiv"
                Case 2 : Parametre = "Reflexiv"
                Case 3 : Parametre = "Auxiliarum"
                Case Else : Parametre = ""
            End Select
            pubActiveNode.Nodes(5).Text = TermText & ": " & Parametre
            pubDataGrammar._Predicate(pubActiveNumber)._SpezValenz = Parametre

            TermText = pubTermDouble(pubFromLanguage)
            ' The seventh combo is read as free text, in the same way as the subject's double
            ' field.
            Parametre = frmEsperanto.ComboBoxProperty7.Text
            pubActiveNode.Nodes(6).Text = TermText & ": " & Parametre
            pubDataGrammar._Predicate(pubActiveNumber)._Duplicate = Parametre

        ElseIf pubActiveNodeType = EleType.PredicateAdverb Then
            'Predicate Adverb
            TermText = pubActiveNode.Text
            ' The predicate adverb mirrors the subject adverb branch but writes to _Predicate at
            ' pubActiveNumber.
            TermText = TermText.Substring(0, TermText.IndexOf(":"))
            Parametre = frmEsperanto.TextBoxEditElement.Text
            pubActiveNode.Text = TermText & ": " & Parametre
            pubDataGrammar._Predicate(pubActiveNumber)._Adverb = Parametre

            TermText = pubTermType(pubFromLanguage)
            Select Case frmEsperanto.ComboBoxProperty1.SelectedIndex
                Case 0 : Parametre = "Original"
                Case 1 : Parametre = "Derivat"
                Case Else : Parametre = ""
            End Select
            pubActiveNode.Nodes(0).Text = TermText & ": " & Parametre
            pubDataGrammar._Predicate(pubActiveNumber)._AdvType = Parametre

            TermText = pubTermComparison(pubFromLanguage)
            Select Case frmEsperanto.ComboBoxProperty2.SelectedIndex
                Case 0 : Parametre = "Positiv"
                Case 1 : Parametre = "Komparativ"
                Case 2 : Parametre = "Superlativ"
                Case Else : Parametre = ""
            End Select
            pubActiveNode.Nodes(1).Text = TermText & ": " & Parametre
            pubDataGrammar._Predicate(pubActiveNumber)._AdvKomp = Parametre

        ElseIf pubActiveNodeType = EleType.Objekt Then
            'Object
            TermText = pubActiveNode.Text
            TermText = TermText.Substring(0, TermText.IndexOf(":"))
            Parametre = frmEsperanto.TextBoxEditElement.Text
            pubActiveNode.Text = TermText & ": " & Parametre
            ' For an object, the edited word is stored as _Nominativ, matching how subjects are
            ' stored.
            pubDataGrammar._Object(pubActiveNumber)._Nominativ = Parametre

        ElseIf pubActiveNodeType = EleType.ObjectProperties Then
            'Object Property
            TermText = pubTermType(pubFromLanguage)
            ' The object properties node also needs seven children, but its order differs from the
            ' subject's: type, case, gender, number, article, preposition, double.
            Select Case frmEsperanto.ComboBoxProperty1.SelectedIndex
                Case 0 : Parametre = "Pronomen"
                Case 1 : Parametre = "Nomen"
                Case 2 : Parametre = "Name"
                Case 3 : Parametre = "Relativpron"
                Case Else : Parametre = ""
            End Select
            pubActiveNode.Nodes(0).Text = TermText & ": " & Parametre
            pubDataGrammar._Object(pubActiveNumber)._Type = Parametre

            TermText = pubTermCase(pubFromLanguage)
            ' The case code is the index plus two. For example, index 1 stores "3", and with no
            ' selection the value is "".
            Select Case frmEsperanto.ComboBoxProperty2.SelectedIndex
                Case 0 : Parametre = "2"
                Case 1 : Parametre = "3"
                Case 2 : Parametre = "4"
                Case Else : Parametre = ""
            End Select
            pubActiveNode.Nodes(1).Text = TermText & ": " & Parametre
            pubDataGrammar._Object(pubActiveNumber)._Case = Parametre

            TermText = pubTermGender(pubFromLanguage)
            ' Gender is child 2 here, not child 1 as for subjects, so a shared helper could not
            ' use the same positions for both.
            Select Case frmEsperanto.ComboBoxProperty3.SelectedIndex
                Case 0 : Parametre = "m"
                Case 1 : Parametre = "f"
                Case 2 : Parametre = "n"
                Case 3 : Parametre = "0"
                Case Else : Parametre = ""
            End Select
            pubActiveNode.Nodes(2).Text = TermText & ": " & Parametre
            pubDataGrammar._Object(pubActiveNumber)._Genus = Parametre

            TermText = pubTermNumber(pubFromLanguage)
            ' Number uses the fourth combo for objects but the third for subjects.
            Select Case frmEsperanto.ComboBoxProperty4.SelectedIndex
                Case 0 : Parametre = "1"
                Case 1 : Parametre = "2"
                Case Else : Parametre = ""
            End Select
            pubActiveNode.Nodes(3).Text = TermText & ": " & Parametre
            pubDataGrammar._Object(pubActiveNumber)._Number = Parametre

            TermText = pubTermArticle(pubFromLanguage)
            ' Article codes match the subject's, "0" or "1", and come from the fifth combo.
            Select Case frmEsperanto.ComboBoxProperty5.SelectedIndex
                Case 0 : Parametre = "0"
                Case 1 : Parametre = "1"
                Case Else : Parametre = ""
            End Select
            pubActiveNode.Nodes(4).Text = TermText & ": " & Parametre
            pubDataGrammar._Object(pubActiveNumber)._Article = Parametre

            TermText = pubTermPreposition(pubFromLanguage)
            ' The preposition is free text from the sixth combo, so any typed value is stored
            ' unchecked.
            Parametre = frmEsperanto.ComboBoxProperty6.Text
            pubActiveNode.Nodes(5).Text = TermText & ": " & Parametre
            pubDataGrammar._Object(pubActiveNumber)._Preposition = Parametre

            TermText = pubTermDouble(pubFromLanguage)
            ' The double value for objects comes from the seventh combo, whereas subjects take it
            ' from the fifth.
            Parametre = frmEsperanto.ComboBoxProperty7.Text
            pubActiveNode.Nodes(6).Text = TermText & ": " & Parametre
            pubDataGrammar._Object(pubActiveNumber)._Duplicate = Parametre

        ElseIf pubActiveNodeType = EleType.ObjectAdjective Then
            'Object Adjective
            TermText = pubActiveNode.Text
            ' The object adjective mirrors the subject adjective branch but writes to _Object.
            TermText = TermText.Substring(0, TermText.IndexOf(":"))
            Parametre = frmEsperanto.TextBoxEditElement.Text
            pubActiveNode.Text = TermText & ": " & Parametre
            pubDataGrammar._Object(pubActiveNumber)._Adjective = Parametre

            TermText = pubTermType(pubFromLanguage)
            Select Case frmEsperanto.ComboBoxProperty1.SelectedIndex
                Case 0 : Parametre = "Normal"
                Case 1 : Parametre = "Possesiv"
                Case Else : Parametre = ""
            End Select
            pubActiveNode.Nodes(0).Text = TermText & ": " & Parametre
            pubDataGrammar._Object(pubActiveNumber)._AdjType = Parametre

            TermText = pubTermComparison(pubFromLanguage)
            Select Case frmEsperanto.ComboBoxProperty2.SelectedIndex
                Case 0 : Parametre = "Positiv"
                Case 1 : Parametre = "Komparativ"
                Case 2 : Parametre = "Superlativ"
                Case Else : Parametre = ""
            End Select
            pubActiveNode.Nodes(1).Text = TermText & ": " & Parametre
            pubDataGrammar._Object(pubActiveNumber)._AdjKomp = Parametre

        ElseIf pubActiveNodeType = EleType.ObjectAdverb Then
            'Object Adverb
            TermText = pubActiveNode.Text
            ' The object adverb mirrors the subject adverb branch but writes to _Object.
            TermText = TermText.Substring(0, TermText.IndexOf(":"))
            Parametre = frmEsperanto.TextBoxEditElement.Text
            pubActiveNode.Text = TermText & ": " & Parametre
            pubDataGrammar._Object(pubActiveNumber)._Adverb = Parametre

            TermText = pubTermType(pubFromLanguage)
            Select Case frmEsperanto.ComboBoxProperty1.SelectedIndex
                Case 0 : Parametre = "Original"
                Case 1 : Parametre = "Derivat"
                Case Else : Parametre = ""
            End Select
            pubActiveNode.Nodes(0).Text = TermText & ": " & Parametre
            pubDataGrammar._Object(pubActiveNumber)._AdvType = Parametre

            TermText = pubTermComparison(pubFromLanguage)
            Select Case frmEsperanto.ComboBoxProperty2.SelectedIndex
                Case 0 : Parametre = "Positiv"
                Case 1 : Parametre = "Komparativ"
                Case 2 : Parametre = "Superlativ"
                Case Else : Parametre = ""
            End Select
            pubActiveNode.Nodes(1).Text = TermText & ": " & Parametre
            pubDataGrammar._Object(pubActiveNumber)._AdvKomp = Parametre

        ElseIf pubActiveNodeType = EleType.ObjectParticipe Then
            'Object Participe
            TermText = pubActiveNode.Text
            ' The object participle mirrors the subject participle branch, with the same three
            ' property mappings, but writes to _Object.
            TermText = TermText.Substring(0, TermText.IndexOf(":"))
            Parametre = frmEsperanto.TextBoxEditElement.Text
            pubActiveNode.Text = TermText & ": " & Parametre
            pubDataGrammar._Object(pubActiveNumber)._Participe = Parametre

            TermText = pubTermTime(pubFromLanguage)
            Select Case frmEsperanto.ComboBoxProperty1.SelectedIndex
                Case 0 : Parametre = "Praesens"
                Case 1 : Parametre = "Praeteritum"
                Case 2 : Parametre = "Futur"
                Case Else : Parametre = ""
            End Select
            pubActiveNode.Nodes(0).Text = TermText & ": " & Parametre
            pubDataGrammar._Object(pubActiveNumber)._ParTemp = Parametre

            TermText = pubTermMode(pubFromLanguage)
            Select Case frmEsperanto.ComboBoxProperty2.SelectedIndex
                Case 0 : Parametre = "Indikativ"
                Case 1 : Parametre = "Konjunktiv"
                Case Else : Parametre = ""
            End Select
            pubActiveNode.Nodes(1).Text = TermText & ": " & Parametre
            pubDataGrammar._Object(pubActiveNumber)._ParMod = Parametre

            TermText = pubTermGenusVerbi(pubFromLanguage)
            Select Case frmEsperanto.ComboBoxProperty3.SelectedIndex
                Case 0 : Parametre = "Aktiv"
                Case 1 : Parametre = "Passiv"
                Case Else : Parametre = ""
            End Select
            pubActiveNode.Nodes(2).Text = TermText & ": " & Parametre
            pubDataGrammar._Object(pubActiveNumber)._ParGenV = Parametre

        ElseIf pubActiveNodeType = EleType.Interpunctuation Then
            'Interpunctuation
            TermText = pubActiveNode.Text
            ' Punctuation nodes use the same colon-label rule as the other word nodes and store
            ' their text in _Interpunct.
            TermText = TermText.Substring(0, TermText.IndexOf(":"))
            Parametre = frmEsperanto.TextBoxEditElement.Text
            pubActiveNode.Text = TermText & ": " & Parametre
            pubDataGrammar._Interpunct(pubActiveNumber)._Text = Parametre
        End If

        ' The result does not depend on which branch ran or on whether any field changed.
        Return True

    End Function

End Module
