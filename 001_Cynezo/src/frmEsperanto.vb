''' <summary>
''' A Windows form that holds the Esperanto grammar and vocabulary tools. On load it sizes the
''' shared tree arrays and reads the vocabularies. After that, each menu or button passes a file
''' name or a choice to a module routine: opening and saving sentence XML, translating, detecting
''' the language, importing text lists and exporting TeX tables. The language list sets
''' pubFromLanguage, which translation reads. pubDataGrammar is replaced only when a file is read
''' completely.
''' </summary>
Public Class frmEsperanto

    ''' <summary>
    ''' Sets the sizes, then loads languages, themes, flags and the vocabularies in the order the
    ''' module expects: the standard file first, the cooccurrences last, the links after them.
    ''' </summary>
    Private Sub frmEsperanto_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        ' Tree tags hold two digits, so no element number goes beyond 99.
        pubSizeSentence = 99 : pubSizeSubject = 99 : pubSizePredicate = 99 : pubSizeObject = 99
        pubSizeGJunction = 99 : pubSizeGParticle = 99 : pubSizeInterpunct = 99
        ' The converters write at most 33 members into groups of 0 to 35.
        pubDimGroupMembers = 35
        ' An upper bound of 99 gives 100 slots, 0 to 99, so the bounds follow whatever sizes are
        ' set above.
        ReDim sentenceNode(pubSizeSentence), gJunctionNode(pubSizeGJunction), gParticleNode(pubSizeGParticle)
        ReDim subjectNode(pubSizeSubject), predicateNode(pubSizePredicate), objectNode(pubSizeObject), interpunctNode(pubSizeInterpunct)
        ' Each element row has component columns 0 to 4 for subjects and objects, and 0 to 2 for
        ' predicates.
        ReDim sComponentNode(pubSizeSubject, 4), pComponentNode(pubSizePredicate, 2), oComponentNode(pubSizeObject, 4)

        initLanguages(0)
        initThemes(0)
        initExtNames(0)
        initFlagInfo(0)
        initVocabulary(0)
        redimGrammar(0)
        ' VB's And does not short-circuit, so all five files are read even if one fails, and
        ' readCoocLink runs only when every read returned True.
        If readVocabulary("standard") And readVocabulary("addition") And readVocabulary("addition2") And readVocabulary("addition3") And readVocabulary("cooccurrence") Then
            readCoocLink(0)
        End If

        ' Entries hold languages 1 to 13 at indices 0 to 12, so language number = index + 1; the
        ' selection handler and MenuDetect rely on this offset.
        For i As Integer = 1 To 13
            Me.ComboBoxLanguage.Items.Add(pubLanguage(i))
        Next
        ' Changing the index from -1 raises SelectedIndexChanged, so pubFromLanguage is already 1
        ' before any menu is used.
        Me.ComboBoxLanguage.SelectedIndex = 0
    End Sub

    Private Sub ComboBoxLanguage_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles ComboBoxLanguage.SelectedIndexChanged
        ' Example: the third entry, index 2, sets language 3.
        pubFromLanguage = Me.ComboBoxLanguage.SelectedIndex + 1
    End Sub

    ''' <summary>
    ''' Reads a sentence file; only a complete one replaces the grammar shown.
    ''' </summary>
    Public Function openGrammar(ByVal xmlFile As String) As Boolean
        Dim newGrammar As Grammar = readGrammar(xmlFile)
        ' On a failed read, the current grammar, text and tree stay as they were.
        If Not newGrammar._Done Then Return False
        pubDataGrammar = newGrammar
        Me.RichTextBoxOriginal.Text = pubDataGrammar._Original
        ' The old nodes and edit fields are cleared before the tree is rebuilt from the new
        ' grammar, and the result of the rebuild is returned.
        Me.TreeViewGrammatik.Nodes.Clear()
        clearEdit(0)
        Return showGrammarAsTreeview(0)
    End Function

    Private Sub MenuOpen_Click(sender As System.Object, e As System.EventArgs) Handles MenuOpen.Click
        Me.OpenFileDialog1.Filter = "*.xml|*.xml"
        ' The empty name keeps the dialog from offering the last file chosen.
        Me.OpenFileDialog1.FileName = ""
        ' The Boolean result is dropped, so a failed open gives no message.
        If Me.OpenFileDialog1.ShowDialog() = DialogResult.OK Then openGrammar(Me.OpenFileDialog1.FileName)
    End Sub

    Private Sub MenuSave_Click(sender As System.Object, e As System.EventArgs) Handles MenuSave.Click
        Me.SaveFileDialog1.Filter = "*.xml|*.xml"
        If Me.SaveFileDialog1.ShowDialog() = DialogResult.OK Then writeGrammar(Me.SaveFileDialog1.FileName)
    End Sub

    Private Sub TreeViewGrammatik_AfterSelect(sender As System.Object, e As System.Windows.Forms.TreeViewEventArgs) Handles TreeViewGrammatik.AfterSelect
        ' Nodes without a Tag are ignored, and the edit fields keep their contents.
        If e.Node.Tag IsNot Nothing Then
            clearEdit(0)
            showNode(e.Node.Tag.ToString, e.Node)
        End If
    End Sub

    Private Sub ButtonSave_Click(sender As System.Object, e As System.EventArgs) Handles ButtonSave.Click
        saveNode(0)
    End Sub

    Private Sub MenuTranslate_Click(sender As System.Object, e As System.EventArgs) Handles MenuTranslate.Click
        Me.TextBoxEsperanto.Text = printPretty(translateToEsperanto(pubFromLanguage))
    End Sub

    Private Sub MenuDetect_Click(sender As System.Object, e As System.EventArgs) Handles MenuDetect.Click
        ' A result of 0 or less means no language was found. Example: 4 selects index 3, and the
        ' change handler then sets pubFromLanguage back to 4.
        Dim language As Integer = checkLanguage(0)
        If language > 0 Then
            Me.ComboBoxLanguage.SelectedIndex = language - 1
        Else
            MsgBox("No language wins.", MsgBoxStyle.Information, "Detect Language")
        End If
    End Sub

    Private Sub MenuExtra_Click(sender As System.Object, e As System.EventArgs) Handles MenuExtra.Click
        readVocabulary("extra")
    End Sub

    Private Sub MenuImportAny_Click(sender As System.Object, e As System.EventArgs) Handles MenuImportAny.Click
        Me.OpenFileDialog1.Filter = "*.txt|*.txt"
        Me.OpenFileDialog1.FileName = ""
        If Me.OpenFileDialog1.ShowDialog() = DialogResult.OK Then
            MsgBox(importAnyFromTextFile(Me.OpenFileDialog1.FileName, 0).ToString & " words imported.", MsgBoxStyle.Information, "Import")
        End If
    End Sub

    Private Sub MenuImportGroups_Click(sender As System.Object, e As System.EventArgs) Handles MenuImportGroups.Click
        Me.OpenFileDialog1.Filter = "*.txt|*.txt"
        Me.OpenFileDialog1.FileName = ""
        If Me.OpenFileDialog1.ShowDialog() = DialogResult.OK Then importSemanticGroupAll(Me.OpenFileDialog1.FileName, 0)
    End Sub

    ''' <summary>
    ''' Both menus share this handler, and sender chooses the exporter.
    ''' </summary>
    Private Sub MenuExport_Click(sender As System.Object, e As System.EventArgs) Handles MenuExport.Click, MenuExportParts.Click
        Me.SaveFileDialog1.Filter = "*.tex|*.tex"
        If Me.SaveFileDialog1.ShowDialog() <> DialogResult.OK Then Exit Sub
        ' Font size 0-2, title 1 German / 2 English, languages of the columns, minimum rows
        Dim choice() As String = InputBox("Font size (0-2), title language (1|2)," & vbNewLine & "first column (1|2), second column (1-13)," & vbNewLine & "third column (1-13 or -1), minimum rows", "Export", "1 2 2 1 -1 1").Split(" "c)
        If choice.Length < 6 Then Exit Sub
        Dim book As ThemBook
        If sender Is Me.MenuExportParts Then
            book = exportGroupsBySubthemesTwoParts(Me.SaveFileDialog1.FileName, CInt(choice(0)), CInt(choice(1)), CInt(choice(2)), CInt(choice(3)), CInt(choice(4)), CInt(choice(5)))
        Else
            book = exportGroupsBySubthemes(Me.SaveFileDialog1.FileName, CInt(choice(0)), CInt(choice(1)), CInt(choice(2)), CInt(choice(3)), CInt(choice(4)), CInt(choice(5)))
        End If
        ' Only element 0 of each count array is reported.
        MsgBox(book._Tables(0).ToString & " tables, " & book._Words(0).ToString & " rows written.", MsgBoxStyle.Information, "Export")
    End Sub

    Private Sub MenuExit_Click(sender As System.Object, e As System.EventArgs) Handles MenuExit.Click
        Me.Close()
    End Sub

End Class
