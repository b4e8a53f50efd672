' Converts a UTF-16 list file into two UTF-16 XML files: a vocabulary file and a file that links
' words to cooccurrence expressions. conv2voka reads the list once. The first ten count lines go
' through checkcounters and fill a counter array. Every later line goes to getgroupinfo, which
' stores "Gp:" group records in groupAll and tallies them, and to checkword and registerword for
' word entries. After reading, the words are sorted, the groups are built, and both documents are
' filled and saved. initmarkers must run before reading, because the count-line check depends on
' its tag array.
Imports System.IO
Imports System.Xml
Partial Public Class FormConvert
    Public Function conv2voka(ByVal UnicodeFile As String, ByVal par As Integer, ByVal sortpar As Boolean) As Integer

        Dim marker(10) As String
        Dim counter(10) As Integer
        Dim outfilename As String = "VocaAutoGen.xml"
        Dim outlinkname As String = "VocaCoocLink.xml"

        Dim result As Integer = 0
        Dim fstream As FileStream
        Dim strreader As StreamReader
        Dim cline As String
        Dim parts() As String = {"", "", "", "", "", "", "", "", "", ""}
        Dim ergvocab As Integer
        Dim ergLink As Integer

        ' Resetting cdone makes the coming lines count lines again, so no group or word is parsed
        ' until ten count lines have matched.
        Me.cdone = 0
        marker = initmarkers(0)
        Me.setactive = False
        Me.setLevel = "--"
        Me.setTheme = "00"

        initInstanz()
        fstream = New FileStream(UnicodeFile, FileMode.Open, FileAccess.Read)
        strreader = New StreamReader(fstream, System.Text.Encoding.Unicode)

        Try
            Do While Not strreader.EndOfStream
                cline = strreader.ReadLine()
                ' While the header is incomplete, a line that matches no tag is dropped with no
                ' warning, so group or word lines placed before the tenth count line are skipped.
                If (Me.cdone < 10) Then
                    counter = checkcounters(cline, marker, counter)
                Else
                    ' The return value is ignored, so a "Gp:" line also goes on to checkword and
                    ' is then exempted from the warning below.
                    getgroupinfo(cline, marker)
                    parts = checkword(cline, marker)
                    If parts(0) <> "none" And parts(0) <> "Setting" Then
                        registerword(parts, marker)
                    Else
                        If (parts(0) = "Setting") Then
                        Else
                            ' A line that checkword rejects raises a modal box unless it contains
                            ' "---" or "Gp:". Reading pauses until the user closes the box.
                            If ((Me.cdone = 10) And Not (cline.Contains("---")) And Not (cline.Contains("Gp:"))) Then
                                MsgBox(cline, MsgBoxStyle.Exclamation, "No parsing!")
                            End If
                        End If
                    End If
                End If
            Loop
        Finally
            ' The Finally block releases the input file even when parsing throws, and the
            ' exception still reaches the caller.
            strreader.Close()
            fstream.Close()
        End Try

        Me.TextBoxResult.Text = "Import"
        ' DoEvents lets the form repaint the status text before sorting and building block the UI
        ' thread.
        Application.DoEvents()

        ' Sorting and group building must wait for the whole read, since they work on everything
        ' gathered above, including the header counts.
        Me.sortwords(sortpar)
        Me.buildgroups(counter)

        Me.TextBoxResult.Text = "Sort&Build"
        Application.DoEvents()

        ' Root Element.
        dataDOM = vocaDOM.CreateXmlDeclaration("1.0", "UTF-16", "yes")
        ' XmlDocument accepts only one declaration, and it must be its first node, so it is
        ' appended before the header and the root.
        vocaDOM.AppendChild(dataDOM)

        Me.createheader(0)

        root = vocaDOM.CreateElement("Esperanto")
        attr = vocaDOM.CreateAttribute("xmlns:ns1")
        attr.Value = "http://www.esperanto.de"
        root.setAttributeNode(attr)
        vocaDOM.AppendChild(root)

        ' The flag is 1 only when the header gave a positive count for the first tag ("Pro");
        ' otherwise it is -1.
        If (counter(1) > 0) Then
            ergvocab = 1
        Else
            ergvocab = -1
        End If
        Me.createwords(counter, ergvocab)
        Me.creategroups(0)
        ' The file name is relative, so the file is written to the current directory. Passing
        ' False overwrites an existing file instead of appending to it.
        Using writer As New System.IO.StreamWriter(outfilename, False, System.Text.Encoding.Unicode)
            vocaDOM.Save(writer)
        End Using

        ' Root Element.
        dataDOM = linkDOM.CreateXmlDeclaration("1.0", "UTF-16", "yes")
        linkDOM.AppendChild(dataDOM)
        dataDOM = linkDOM.CreateComment("Link of words an cooccurrence expressions")
        linkDOM.AppendChild(dataDOM)

        root = linkDOM.CreateElement("Esperanto")
        attr = linkDOM.CreateAttribute("xmlns:ns1")
        attr.Value = "http://www.esperanto.de"
        root.setAttributeNode(attr)
        linkDOM.AppendChild(root)

        If (counter(1) > 0) Then
            ergLink = 1
        Else
            ergLink = -1
        End If
        Me.createlinks(counter, ergLink)
        Using writer As New System.IO.StreamWriter(outlinkname, False, System.Text.Encoding.Unicode)
            linkDOM.Save(writer)
        End Using

        Return Me.wcnt(0)
    End Function

    ''' <summary>
    ''' Slots 1 to 10 hold the tags that checkcounters expects before a '#', and slot 0 stays
    ''' Nothing. This also sets Me.setting.
    ''' </summary>
    Private Function initmarkers(ByVal par As Integer) As String()
        Dim marker(10) As String

        marker(1) = "Pro"
        marker(2) = "Nom"
        marker(3) = "Ver"
        marker(4) = "Adv"
        marker(5) = "Adj"
        marker(6) = "Pre"
        marker(7) = "Par"
        marker(8) = "Jun"
        marker(9) = "Exp"
        marker(10) = "Coo"
        Me.setting = "Set"

        Return marker
    End Function

    ''' <summary>
    ''' For "Nom#1234" the second tag matches, counter(2) becomes 1234 and cdone rises by one. Val
    ''' reads the leading number after the last '#' and gives 0 when there is none. Exit For stops
    ''' at the first matching tag. A repeated tag still advances cdone, so any ten matching lines
    ''' end the header. The array is updated in place and also returned.
    ''' </summary>
    Private Function checkcounters(ByVal cline As String, ByVal marker As String(), ByVal counter As Integer()) As Integer()
        'check for Nominal- and Verbal_Elements
        For i = 1 To 10
            If (cline.StartsWith(marker(i) + "#")) Then
                counter(i) = CInt(Val(cline.Substring(cline.LastIndexOf("#") + 1)))
                Me.cdone += 1
                Exit For
            End If
        Next
        Return counter
    End Function

    ''' <summary>
    ''' Parses Gp:{id}#{name}#{theme}*{link} and stores a new group. Returns 1 for a stored group,
    ''' and 0 for other lines or after a separator error.
    ''' </summary>
    Private Function getgroupinfo(ByVal cline As String, ByVal marker As String()) As Integer
        Dim result As Integer = 0
        Dim gID As String
        Dim gLink As String
        Dim gName As String
        Dim gTheme As String
        Dim gType As String
        Dim posGrp1, posGrp2, posDelim As Integer
        ' Fields            Gp:{id}#{name}#{theme}*{link}

        If (cline.StartsWith("Gp:")) Then
            result = result + 1
            ' For example, 'Gp:F12#Colours#03*abc' gives ID 'F12', name 'Colours', theme '03' and
            ' link 'abc'. The theme lies between the last '#' before the last '*' and the first '*'
            ' after that '#', so the name may hold '#' and '*' and the link '#' or '*'.
            posGrp1 = cline.IndexOf("#")
            posDelim = cline.LastIndexOf("*")
            posGrp2 = If(posDelim = -1, cline.LastIndexOf("#"), cline.LastIndexOf("#", posDelim))
            posDelim = cline.IndexOf("*", posGrp2 + 1)
            ' "Gp:F12#Colours*abc" has only one '#', so posGrp1 equals posGrp2 and the line is
            ' rejected. Each rejection returns 0 before anything is counted or stored.
            If (posGrp1 = -1 Or posGrp2 = -1) Then
                MsgBox(cline + " enthält zuwenige Trenner (#)!", MsgBoxStyle.Critical, "Missing Separators")
                Return 0
            End If
            If (posGrp1 = posGrp2) Then
                MsgBox(cline + " enthält zuwenige Trenner (#)!", MsgBoxStyle.Critical, "Missing Separators")
                Return 0
            End If
            If (posDelim = -1) Then
                MsgBox(cline + " enthält zuwenige Trenner (*)!", MsgBoxStyle.Critical, "Missing Separators")
                Return 0
            End If
            ' The ID starts after the three-character "Gp:" prefix. "Gp:#…" gives an empty ID,
            ' which matches no letter below and keeps the type "---".
            gID = cline.Substring(3, posGrp1 - 3)
            gName = cline.Substring(posGrp1 + 1, posGrp2 - posGrp1 - 1)
            gTheme = cline.Substring(posGrp2 + 1, posDelim - posGrp2 - 1)
            gLink = cline.Substring(posDelim + 1)
            gType = "---"
            ' fcnt(1) counts IDs starting with F, G, C or D, and slots 2 to 11 each count one
            ' letter. For example, S, Y, Z and X all give "Synonym" but keep separate counts.
            ' StartsWith is case-sensitive, and other letters are not counted.
            If (gID.StartsWith("F") Or gID.StartsWith("G") Or gID.StartsWith("C") Or gID.StartsWith("D")) Then
                Me.fcnt(1) += 1
                gType = "Field"
            ElseIf (gID.StartsWith("K")) Then
                Me.fcnt(2) += 1
                gType = "Complement"
            ElseIf (gID.StartsWith("H")) Then
                Me.fcnt(3) += 1
                gType = "Hierarchy"
            ElseIf (gID.StartsWith("S")) Then
                Me.fcnt(4) += 1
                gType = "Synonym"
            ElseIf (gID.StartsWith("Y")) Then
                Me.fcnt(5) += 1
                gType = "Synonym"
            ElseIf (gID.StartsWith("Z")) Then
                Me.fcnt(6) += 1
                gType = "Synonym"
            ElseIf (gID.StartsWith("X")) Then
                Me.fcnt(7) += 1
                gType = "Synonym"
            ElseIf (gID.StartsWith("A")) Then
                Me.fcnt(8) += 1
                gType = "Antonym"
            ElseIf (gID.StartsWith("U")) Then
                Me.fcnt(9) += 1
                gType = "Antonym"
            ElseIf (gID.StartsWith("V")) Then
                Me.fcnt(10) += 1
                gType = "Antonym"
            ElseIf (gID.StartsWith("W")) Then
                Me.fcnt(11) += 1
                gType = "Antonym"
            End If

            ' Every accepted line adds a group with count 1 and placeholder first entries.
            ' Clearing grpnew does not remove it from groupAll.
            Dim grpnew As New grouptype
            grpnew.ID = gID
            grpnew.thm = gTheme
            grpnew.nam = gName
            grpnew.type = gType
            grpnew.link = gLink
            grpnew.count = 1
            grpnew.partofspeech(1) = "XXX"
            grpnew.index(1) = Format("0", "00000")
            Me.groupAll.Add(grpnew)
            grpnew = Nothing

            ' Only two-digit themes "01" to "26" are tallied, in slots 1 to 26. "3" or "27" counts
            ' nothing, but the group is still stored.
            If (gTheme = "01") Then
                Me.gcnt(1) += 1
            ElseIf (gTheme = "02") Then
                Me.gcnt(2) += 1
            ElseIf (gTheme = "03") Then
                Me.gcnt(3) += 1
            ElseIf (gTheme = "04") Then
                Me.gcnt(4) += 1
            ElseIf (gTheme = "05") Then
                Me.gcnt(5) += 1
            ElseIf (gTheme = "06") Then
                Me.gcnt(6) += 1
            ElseIf (gTheme = "07") Then
                Me.gcnt(7) += 1
            ElseIf (gTheme = "08") Then
                Me.gcnt(8) += 1
            ElseIf (gTheme = "09") Then
                Me.gcnt(9) += 1
            ElseIf (gTheme = "10") Then
                Me.gcnt(10) += 1
            ElseIf (gTheme = "11") Then
                Me.gcnt(11) += 1
            ElseIf (gTheme = "12") Then
                Me.gcnt(12) += 1
            ElseIf (gTheme = "13") Then
                Me.gcnt(13) += 1
            ElseIf (gTheme = "14") Then
                Me.gcnt(14) += 1
            ElseIf (gTheme = "15") Then
                Me.gcnt(15) += 1
            ElseIf (gTheme = "16") Then
                Me.gcnt(16) += 1
            ElseIf (gTheme = "17") Then
                Me.gcnt(17) += 1
            ElseIf (gTheme = "18") Then
                Me.gcnt(18) += 1
            ElseIf (gTheme = "19") Then
                Me.gcnt(19) += 1
            ElseIf (gTheme = "20") Then
                Me.gcnt(20) += 1
            ElseIf (gTheme = "21") Then
                Me.gcnt(21) += 1
            ElseIf (gTheme = "22") Then
                Me.gcnt(22) += 1
            ElseIf (gTheme = "23") Then
                Me.gcnt(23) += 1
            ElseIf (gTheme = "24") Then
                Me.gcnt(24) += 1
            ElseIf (gTheme = "25") Then
                Me.gcnt(25) += 1
            ElseIf (gTheme = "26") Then
                Me.gcnt(26) += 1
            End If


        End If
        Return result
    End Function

End Class
