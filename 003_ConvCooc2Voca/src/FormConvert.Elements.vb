' Builds the vocabulary and cooccurrence-link XML documents through late-bound DOM calls on
' vocaDOM and linkDOM. initInstanz puts one blank entry at index 0 of each word list and of the
' group list, so the other methods walk them from 1 and counts such as wcnt(k) match list
' positions. createwords and creategroups append to root inside vocaDOM, and createlinks appends
' to root inside linkDOM, so root must be set to the matching document before each call.
' Indentation is written by hand as whitespace text nodes placed before each element.
Imports System.Text.RegularExpressions

Partial Public Class FormConvert
    Inherits System.Windows.Forms.Form

    '--------------------------------------------------------------------------
    ''' <summary>
    ''' These are late-bound Objects. root must come from the document being filled: vocaDOM for
    ''' creategroups, linkDOM for createlinks. Appending nodes from another document throws.
    ''' </summary>
    Private root, node, frag, elem, attr As Object
    '--------------------------------------------------------------------------


    ''' <summary>
    ''' Appends one element per registered word, class by class in list order, as readVocabulary
    ''' reads them: attributes by position (0 running number, 1 level, 2 theme, 3 group) and the
    ''' 16 columns once each. The word goes into the column of setLang, Esp gets the placeholder of
    ''' its class and the other languages "***". The running number steps by par from counter(k).
    ''' </summary>
    Private Sub createwords(ByVal counter() As Integer, ByVal par As Integer)

        ' Slot 0 is Nothing so that k from 1 to 10 picks the list, element name, Esp placeholder
        ' and prefix of the same class; the loop never reads slot 0.
        Dim lists() As List(Of wordtype) = {Nothing, wordPro, wordNom, wordVer, wordAdv, wordAdj, wordPre, wordPar, wordJun, wordExp, wordCoo}
        Dim names() As String = {"", "Pronomen", "Nomen", "Verb", "Adverb", "Adjektiv", "Praeposition", "Partikel", "Junktion", "Ausdruck", "Kookkurrenz"}
        Dim esp() As String = {"", "***", "**o", "**i", "***", "**a", "***", "***", "***", "***", "***"}
        Dim prefix() As String = initmarkers(0)
        Dim columns() As String = {"Ger", "Esp", "Eng", "Fra", "Spa", "Ita", "Por", "Dan", "Swe", "Gre", "Rus", "Pol", "Cro", "Syn", "Kon", "Any"}
        ' Column of each combo entry de, en, ..., hr, xy.
        Dim langcol() As Integer = {0, 2, 3, 4, 5, 6, 7, 8, 9, 10, 11, 12, 15}
        Dim attrnames() As String = {"Nr", "Nv", "Th", "Gp"}
        Dim texts(15) As String
        Dim nr As Integer

        For k As Integer = 1 To 10
            ' nr is raised before it is used, so with counter(k) = 100 and par = 1 the first word
            ' gets 101 and the second 102; counter itself stays unchanged.
            nr = counter(k)
            ' Starts at 1 because index 0 holds the placeholder from initInstanz, so wcnt(k) may
            ' be at most the list's Count minus one.
            For i As Integer = 1 To wcnt(k)
                nr = nr + par
                Dim w As wordtype = lists(k)(i)
                Dim values() As String = {nr.ToString, w.textlev, w.textthm, w.textgrp}

                ' This newline-and-tab text node indents each word element; the output layout
                ' comes only from such nodes.
                root.appendChild(vocaDOM.CreateTextNode(vbNewLine & vbTab))
                node = vocaDOM.CreateElement("ns1:" & names(k))
                For a As Integer = 0 To 3
                    attr = vocaDOM.CreateAttribute(attrnames(a))
                    attr.Value = values(a)
                    node.setAttributeNode(attr)
                Next

                ' texts is reused for every word, so it is reset here; otherwise the previous
                ' word's text would stay in the columns.
                For c As Integer = 0 To 15
                    texts(c) = "***"
                Next
                texts(1) = esp(k)
                texts(13) = w.textsyn
                texts(14) = w.textkon
                ' langcol never yields 1, 13 or 14, so the word cannot overwrite Esp, Syn or Kon;
                ' for example, setLang 1 maps to column 2, Eng.
                texts(langcol(setLang)) = w.textrefl & w.textword

                For c As Integer = 0 To 15
                    ' Appending a fragment moves its children into node and leaves the fragment
                    ' empty, so a new fragment is made for each column.
                    frag = vocaDOM.CreateDocumentFragment()
                    frag.appendChild(vocaDOM.CreateTextNode(vbNewLine & vbTab & vbTab))
                    ' prefix(k) sits between the namespace prefix and the column name, so the
                    ' child element names differ by class.
                    elem = vocaDOM.CreateElement("ns1:" & prefix(k) & columns(c))
                    elem.appendChild(vocaDOM.CreateTextNode(texts(c)))
                    frag.appendChild(elem)
                    node.appendChild(frag)
                Next
                ' Puts the word's closing tag on its own indented line.
                node.appendChild(vocaDOM.CreateTextNode(vbNewLine & vbTab))
                root.appendChild(node)
            Next
        Next
    End Sub


    Private Sub creategroups(ByVal par As Integer)

        ' Starts at 1 to skip the placeholder group; if only the placeholder exists, Count - 1 is
        ' 0 and no group is written.
        For j As Integer = 1 To groupAll.Count - 1
            root.appendChild(vocaDOM.CreateTextNode(vbNewLine & vbTab))
            node = vocaDOM.CreateElement("ns1:Gruppe")
            attr = vocaDOM.CreateAttribute("Nr")
            attr.Value = (groupAll(j).ID) : node.setAttributeNode(attr)
            attr = vocaDOM.CreateAttribute("Tp")
            attr.Value = groupAll(j).type : node.setAttributeNode(attr)
            attr = vocaDOM.CreateAttribute("Nm")
            attr.Value = groupAll(j).nam : node.setAttributeNode(attr)
            attr = vocaDOM.CreateAttribute("Th")
            attr.Value = groupAll(j).thm : node.setAttributeNode(attr)
            attr = vocaDOM.CreateAttribute("Lk")
            attr.Value = groupAll(j).link : node.setAttributeNode(attr)

            For k As Integer = 1 To groupAll(j).count
                ' Members whose part of speech starts with XXX are left out, while count still
                ' covers them.
                If Not groupAll(j).partofspeech(k).StartsWith("XXX") Then

                    frag = vocaDOM.CreateDocumentFragment()
                    frag.appendChild(vocaDOM.CreateTextNode(vbNewLine & vbTab & vbTab))
                    elem = vocaDOM.CreateElement("ns1:GrpMem")
                    ' The member text is the part of speech followed directly by the index, for
                    ' example "Nom" and 12 giving "Nom12".
                    elem.appendChild(vocaDOM.CreateTextNode(groupAll(j).partofspeech(k) & groupAll(j).index(k)))
                    frag.appendChild(elem)
                    node.appendChild(frag)
                End If

            Next
            node.appendChild(vocaDOM.CreateTextNode(vbNewLine & vbTab))
            root.appendChild(node)
        Next
        ' A final newline puts the root's closing tag on its own line.
        root.appendChild(vocaDOM.CreateTextNode(vbNewLine))

        '--------------------------------------------------------------------------------------------------------------------------------------------------
    End Sub

    Private Sub createlinks(ByVal counter As Integer(), ByVal increment As Integer)

        '--------------------------------------------------------------------------------------------------------------------------------------------------
        Dim wert(9) As String
        Dim i, index As Integer
        index = 0


        ' Walks the cooccurrence list from 1, past the placeholder.
        For i = 1 To wcnt(10)
            ' counter is an array, so the additions to counter(1) are visible to the caller after
            ' return; index always equals i.
            index = index + 1 : counter(1) = counter(1) + increment


            wert(1) = wordCoo(i).textword
            wert(2) = wordCoo(i).textrefl
            wert(3) = wordCoo(i).textkon
            wert(4) = wordCoo(i).textsyn
            wert(5) = wordCoo(i).textlev
            wert(6) = wordCoo(i).textthm
            wert(7) = wordCoo(i).textgrp
            wert(8) = wordCoo(i).textcdeu
            wert(9) = wordCoo(i).textceng

            root.appendChild(linkDOM.CreateTextNode(vbNewLine & vbTab))
            node = linkDOM.CreateElement("ns1:Kookkurrenz")
            ' The element's text content is the running index.
            node.appendChild(linkDOM.CreateTextNode(index.ToString))

            attr = linkDOM.CreateAttribute("Nr") : attr.Value = i.ToString
            node.setAttributeNode(attr)

            ' textsyn needs at least 8 characters: the first three go into PoS and the next five
            ' into Num, so "Nom00012" gives "Nom" and "00012"; a shorter value makes Substring
            ' throw.
            attr = linkDOM.CreateAttribute("PoS") : attr.Value = wert(4).Substring(0, 3)
            node.setAttributeNode(attr)


            attr = linkDOM.CreateAttribute("Num") : attr.Value = wert(4).Substring(3, 5)
            node.setAttributeNode(attr)


            root.appendChild(node)
        Next
        root.appendChild(linkDOM.CreateTextNode(vbNewLine))
    End Sub

    '   initierung
    '   -------------------------------------
    Private Sub initInstanz()

        Dim fakeword As New wordtype

        ' Each list gets its own new wordtype at index 0, so no two lists share one placeholder
        ' object and the 1-based loops line up with wcnt.
        wordPro.Add(fakeword) : fakeword = Nothing
        fakeword = New wordtype
        wordNom.Add(fakeword) : fakeword = Nothing
        fakeword = New wordtype
        wordVer.Add(fakeword) : fakeword = Nothing
        fakeword = New wordtype
        wordAdv.Add(fakeword) : fakeword = Nothing
        fakeword = New wordtype
        wordAdj.Add(fakeword) : fakeword = Nothing
        fakeword = New wordtype
        wordPre.Add(fakeword) : fakeword = Nothing
        fakeword = New wordtype
        wordPar.Add(fakeword) : fakeword = Nothing
        fakeword = New wordtype
        wordJun.Add(fakeword) : fakeword = Nothing
        fakeword = New wordtype
        wordExp.Add(fakeword) : fakeword = Nothing
        fakeword = New wordtype
        wordCoo.Add(fakeword) : fakeword = Nothing

        ' The group list gets the same index-0 placeholder that creategroups skips.
        Dim fakegroup As New grouptype
        groupAll.Add(fakegroup) : fakegroup = Nothing


    End Sub


End Class
