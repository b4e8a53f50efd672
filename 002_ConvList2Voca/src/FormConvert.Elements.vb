' Builds the vocabulary XML under root in vocaDOM. createwords adds one element per word from the
' nine per-class lists, and creategroups adds one ns1:Gruppe element per group with its ns1:GrpMem
' children. Both methods insert newline-and-tab text nodes so the output is indented. They reuse
' the shared node, attr, frag and elem fields. initInstanz puts an empty placeholder at index 0 of
' every list and of groupAll, so it must run before real entries are added; every loop here starts
' at 1 to skip that slot.
Partial Public Class FormConvert
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Appends one element per registered word, class by class in list order, as readVocabulary
    ''' reads them: attributes by position (0 running number, 1 level, 2 theme, 3 group) and the
    ''' 16 columns once each. The word goes into the column of setLang, Esp gets the placeholder of
    ''' its class and the other languages "***". The running number steps by par from counter(k).
    ''' </summary>
    Private Sub createwords(ByVal counter() As Integer, ByVal par As Integer)

        ' Index 0 is Nothing so that k from 1 to 9 selects the same class in lists, names, esp and
        ' prefix.
        Dim lists() As List(Of wordtype) = {Nothing, wordPro, wordNom, wordVer, wordAdv, wordAdj, wordPre, wordPar, wordJun, wordExp}
        Dim names() As String = {"", "Pronomen", "Nomen", "Verb", "Adverb", "Adjektiv", "Praeposition", "Partikel", "Junktion", "Ausdruck"}
        Dim esp() As String = {"", "***", "**o", "**i", "***", "**a", "***", "***", "***", "***"}
        ' prefix(k) goes before each column name, so each child tag is ns1: plus the class prefix
        ' plus a column such as Ger.
        Dim prefix() As String = initmarkers(0)
        Dim columns() As String = {"Ger", "Esp", "Eng", "Fra", "Spa", "Ita", "Por", "Dan", "Swe", "Gre", "Rus", "Pol", "Cro", "Syn", "Kon", "Any"}
        ' Column of each combo entry de, en, ..., hr, xy.
        Dim langcol() As Integer = {0, 2, 3, 4, 5, 6, 7, 8, 9, 10, 11, 12, 15}
        Dim attrnames() As String = {"Nr", "Nv", "Th", "Gp"}
        ' One buffer is reused for every word; the loop below resets all 16 entries before each
        ' word is filled in.
        Dim texts(15) As String
        Dim nr As Integer

        For k As Integer = 1 To 9
            nr = counter(k)
            ' Starting at 1 skips the placeholder from initInstanz; wcnt(k) gives how many real
            ' words follow it.
            For i As Integer = 1 To wcnt(k)
                ' The number is raised before use: with counter(k)=100 and par=2, the first word
                ' gets 102 and the second 104.
                nr = nr + par
                Dim w As wordtype = lists(k)(i)
                Dim values() As String = {nr.ToString, w.textlev, w.textthm, w.textgrp}

                ' Indents the word element one tab under root.
                root.appendChild(vocaDOM.createtextnode(vbNewLine & vbTab))
                node = vocaDOM.createelement("ns1:" & names(k))
                For a As Integer = 0 To 3
                    attr = vocaDOM.createattribute(attrnames(a))
                    attr.Value = values(a)
                    node.setAttributeNode(attr)
                Next

                For c As Integer = 0 To 15
                    texts(c) = "***"
                Next
                texts(1) = esp(k)
                texts(13) = w.textsyn
                texts(14) = w.textkon
                ' This is written last, so it replaces the default in the setLang column. For
                ' example, setLang 0 fills Ger and setLang 12 fills Any. No langcol entry is 1, 13
                ' or 14, so Esp, Syn and Kon keep their values.
                texts(langcol(setLang)) = w.textrefl & w.textword

                For c As Integer = 0 To 15
                    ' Each fragment carries its indent text and its element together, so one
                    ' appendChild adds both in order.
                    frag = vocaDOM.CreateDocumentFragment
                    frag.appendChild(vocaDOM.createtextnode(vbNewLine & vbTab & vbTab))
                    elem = vocaDOM.createelement("ns1:" & prefix(k) & columns(c))
                    elem.appendChild(vocaDOM.createtextnode(texts(c)))
                    frag.appendChild(elem)
                    node.appendChild(frag)
                Next
                ' Puts the closing tag back at the word's indent level.
                node.appendChild(vocaDOM.createtextnode(vbnewline & vbTab))
                root.appendChild(node)
            Next
        Next
    End Sub

    Private Sub creategroups(ByVal par As Integer)

        ' Index 0 holds the placeholder group from initInstanz and is skipped.
        For n As Integer = 1 To groupAll.Count - 1

            root.appendChild(vocaDOM.createtextnode(vbNewLine & vbTab))
            node = vocaDOM.createelement("ns1:Gruppe")
            attr = vocaDOM.createattribute("Nr")
            attr.Value = groupAll.Item(n).ID
            node.setAttributeNode(attr)
            attr = vocaDOM.createattribute("Tp")
            attr.Value = groupAll.Item(n).type
            node.setAttributeNode(attr)
            attr = vocaDOM.createattribute("Nm")
            attr.Value = groupAll.Item(n).nam
            node.setAttributeNode(attr)
            attr = vocaDOM.createattribute("Th")
            attr.Value = groupAll.Item(n).thm
            node.setAttributeNode(attr)
            attr = vocaDOM.createattribute("Lk")
            attr.Value = groupAll.Item(n).link
            node.setAttributeNode(attr)

            For v As Integer = 1 To groupAll.Item(n).count
                ' Members whose part of speech starts with "XXX" are left out. The others are
                ' written as part of speech followed by index, so "Nom" and "12" give "Nom12".
                If Not groupAll.Item(n).partofspeech(v).StartsWith("XXX") Then
                    frag = vocaDOM.CreateDocumentFragment
                    frag.appendChild(vocaDOM.createtextnode(vbNewLine & vbTab & vbTab))
                    elem = vocaDOM.createelement("ns1:GrpMem")
                    elem.appendChild(vocaDOM.createtextnode(groupAll.Item(n).partofspeech(v) & _
                                                     groupAll.Item(n).index(v)))

                    frag.appendChild(elem)
                    node.appendChild(frag)
                End If
            Next
            node.appendChild(vocaDOM.createtextnode(vbnewline & vbTab))
            root.appendChild(node)
        Next
        ' Ends root's content with a newline after the last group.
        root.appendChild(vocaDOM.createtextnode(vbnewline))
    End Sub
    ''' <summary>
    ''' Fills index 0 of each word list and of groupAll with an empty instance, so real entries
    ''' start at 1.
    ''' </summary>
    Private Sub initInstanz()
        Dim fakeword As wordtype
        fakeword = New wordtype
        wordPro.Add(fakeword)
        fakeword = Nothing
        fakeword = New wordtype
        wordNom.Add(fakeword)
        fakeword = Nothing
        fakeword = New wordtype
        wordVer.Add(fakeword)
        fakeword = Nothing
        fakeword = New wordtype
        wordAdv.Add(fakeword)
        fakeword = Nothing
        fakeword = New wordtype
        wordAdj.Add(fakeword)
        fakeword = Nothing
        fakeword = New wordtype
        wordPre.Add(fakeword)
        fakeword = Nothing
        fakeword = New wordtype
        wordPar.Add(fakeword)
        fakeword = Nothing
        fakeword = New wordtype
        wordJun.Add(fakeword)
        fakeword = Nothing
        fakeword = New wordtype
        wordExp.Add(fakeword)
        fakeword = Nothing

        Dim fakegroup As grouptype
        fakegroup = New grouptype
        groupAll.Add(fakegroup)
        fakegroup = Nothing

    End Sub
End Class
