Partial Public Class FormConvert
    Inherits System.Windows.Forms.Form


    Private Sub creategroups(ByVal par As Integer)

        ' Starts at 1 because index 0 holds the placeholder group from initInstanz; with only that
        ' entry, no group is written.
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

            ' Slots run from 1 to count, and grouptype arrays have 36 slots (0 to 35), so a count
            ' above 35 fails here.
            For v As Integer = 1 To groupAll.Item(n).count
                ' Members whose part of speech begins with "XXX" get no GrpMem element.
                If Not groupAll.Item(n).partofspeech(v).StartsWith("XXX") Then
                    frag = vocaDOM.CreateDocumentFragment
                    frag.appendChild(vocaDOM.createtextnode(vbNewLine & vbTab & vbTab))
                    elem = vocaDOM.createelement("ns1:GrpMem")
                    ' The two values are joined without a separator, e.g. "ab" and "7" give "ab7".
                    elem.appendChild(vocaDOM.createtextnode(groupAll.Item(n).partofspeech(v) & _
                                                     groupAll.Item(n).index(v)))

                    frag.appendChild(elem)
                    node.appendChild(frag)
                End If
            Next
            ' Puts the closing tag on its own line, indented one tab like the group's opening.
            node.appendChild(vocaDOM.createtextnode(vbnewline & vbTab))
            root.appendChild(node)
        Next
        root.appendChild(vocaDOM.createtextnode(vbnewline))
    End Sub
    ''' <summary>
    ''' Adds an empty entry at index 0 of every list, so real entries start at 1 as creategroups
    ''' expects. The lists must already exist.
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
