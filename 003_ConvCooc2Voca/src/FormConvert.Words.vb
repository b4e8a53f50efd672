Imports System.IO
Partial Public Class FormConvert
    Inherits Form

#Region "declarations of 3 core tasks during each read-loop"

    Private Function checkword(cline As String, marker() As String) As String()

        Dim wordinfo(9) As String                                   'Field to get the information for each word for example:
        'and first info for any setting, which is shown in first two chars of the string (setting name), 
        'followed by blank and extra information in the rest of the string
        'or information for the different parts of a word which are devided by tabs for example:
        'hinauf   hin#auf    up    PRÄFIX,-po    C1    350    05    F233    E0000000000-15    E000000000100000-25-35()<A>[]{}

        Dim readline() As String                                    'field temporary used to split different parts of a word into different fields

        Dim wlc As Integer                                          'counter to count all characters of a word or setting example
        Dim findwordinfo(9) As String                               'temporary wordinfo
        'we're looking for a marker which determines which type of word we're facing (line begins with marker)
        'or if we are facing a line for a setting which we have to take into account (line begins with setting)
        'otherwise, no action
        Dim i As Integer                                            'Loop counter

        'defining characters which are used to determine length, position and naming a bloc
        Dim lcur As Integer
        Dim rcur As Integer
        Dim lang As Integer
        Dim rang As Integer

        Dim templine As String

        wordinfo(0) = "empty"

        ' marker must have entries at indices 1 to 10; index 0 is never read. A setting line
        ' leaves the loop on the first pass.
        For i = 1 To 10
            If cline.StartsWith(marker(i) & vbTab) Then             'it's one of ten markers, so we have to collect the info for this word
                wordinfo(0) = marker(i)
                readline = cline.Split(vbTab)
                wlc = 0
                ' Empty fields are dropped, so consecutive tabs do not shift the positions read
                ' below. More than ten non-empty fields overflow findwordinfo and raise an
                ' exception.
                For p = 0 To readline.Length - 1
                    If Not readline(p) = "" Then
                        findwordinfo(wlc) = readline(p)
                        wlc += 1
                    End If
                Next

                ' Position 0 holds the marker itself, since the line starts with marker and tab.
                wordinfo(0) = findwordinfo(0)
                wordinfo(1) = findwordinfo(3)
                wordinfo(2) = ""
                wordinfo(3) = findwordinfo(4)
                ' Joins field 1 with field 2 padded to five digits, e.g. "hin#auf" and "350" give
                ' "hin#auf00350". A non-numeric field 2 gives "00000".
                wordinfo(4) = findwordinfo(1) & Integer.Parse(Val(findwordinfo(2))).ToString("00000")
                wordinfo(5) = ""
                ' Elements 5, 6 and 7 are always replaced below by the setting or bracket values,
                ' so only fields 7 and 8 survive, in elements 8 and 9.
                wordinfo(6) = findwordinfo(5)
                wordinfo(7) = findwordinfo(6)
                wordinfo(8) = findwordinfo(7)
                wordinfo(9) = findwordinfo(8)

                lcur = cline.IndexOf("{")
                lang = cline.IndexOf("<")                         '<    7 for content warning
                rcur = cline.IndexOf("}")                         '}
                rang = cline.IndexOf(">", lang + 1)               '>
                ' A "<" left open runs to the end of the line.
                If rang = -1 Then rang = cline.Length
                '3 defining procedure for level and theme code 
                If setactive Then
                    ' Without an active setting the values "--" and "00" match none of the level
                    ' or theme counters in registerword.
                    wordinfo(5) = setLevel
                    wordinfo(6) = setTheme
                Else
                    wordinfo(5) = "--"
                    wordinfo(6) = "00"
                End If

                ' The brace theme overrides the setting theme for this word only. Index 0 cannot
                ' occur because the line starts with the marker.
                If lcur > 0 Then
                    If rcur - lcur = 3 Then
                        ' Only exactly two characters between the braces are taken, e.g. "{05}"
                        ' gives rcur - lcur = 3 and "05". Any other length resets the theme to
                        ' "00". A trimmed "{ 5}" passes the range test below as 5 but is counted
                        ' under no theme, because registerword compares exact two-digit strings.
                        wordinfo(6) = cline.Substring(lcur + 1, rcur - 1 - (lcur + 1) + 1).Trim
                    Else
                        wordinfo(6) = "00"
                    End If
                    If rcur - lcur = 1 Then
                        MsgBox("Thema-ID von " & wordinfo(1) & " ist leer!", MsgBoxStyle.Exclamation, "Thematic ID is empty")
                    End If
                    If rcur - lcur = 2 Or rcur - lcur > 3 Then
                        MsgBox("Thema-ID von " & wordinfo(1) & " hat falsche Länge!", MsgBoxStyle.Exclamation, "Thematic ID has wrong length")
                    End If
                    ' A reset to "00" also fails this test, so a wrong-length code brings two
                    ' messages. A "{" with no "}" brings only this one, since rcur is then -1.
                    ' Accepted codes 1 to 26 match tcnt(1) to tcnt(26).
                    If CInt(Val(wordinfo(6))) < 1 Then
                        MsgBox("Thema-ID von " & wordinfo(1) & " hat falschen Code!", MsgBoxStyle.Exclamation, "Thematic ID has wrong code")
                    End If
                    If CInt(Val(wordinfo(6))) > 26 Then
                        MsgBox("Thema-ID von " & wordinfo(1) & " hat falschen Code!", MsgBoxStyle.Exclamation, "Thematic ID has wrong code")
                    End If
                End If

                If lang > 0 Then
                    templine = cline.Substring(lang + 1, rang - 1 - (lang + 1) + 1).Trim
                    wlc = rang - lang - 1
                    ' In VB And binds tighter than Or. So this accepts: exactly 4 characters; 4
                    ' plus a multiple of 5 (e.g. "F233 K100" is 9); 5 characters only when the
                    ' code starts with "E"; or 5 plus a multiple of 6 (e.g. 11). wlc counts the
                    ' untrimmed characters between "<" and the ">" after it.
                    If wlc = 4 Or wlc > 4 And ((wlc - 4) Mod 5 = 0) Or templine.StartsWith("E") And wlc = 5 Or wlc > 5 And ((wlc - 5) Mod 6 = 0) Then
                        wordinfo(7) = cline.Substring(lang + 1, rang - 1 - (lang + 1) + 1).Trim
                    Else
                        wordinfo(7) = "-"                           'add warning if 4er- or 5er- or 6er- or 11er-coderow lenght is wrong
                        MsgBox("Gruppen-ID von " & wordinfo(1) & " hat falsche Länge!", MsgBoxStyle.Exclamation, "Group ID to has wrong length")
                    End If
                Else
                    wordinfo(7) = "-"
                End If

                ' Only the first matching marker is used.
                Exit For

            ElseIf cline.StartsWith(setting & " ") Then             'when changing active setting
                'set boolean flag and save current setting for level and theme translations

                If cline.Contains("Nv") Then
                    ' Level and theme take everything after the last colon, untrimmed, so "A1 "
                    ' would not match the exact comparisons in registerword. A line containing
                    ' both "Nv" and "Th" sets both to the same text.
                    setLevel = cline.Substring(cline.LastIndexOf(":") + 1)
                    setactive = True
                End If

                If cline.Contains("Th") Then
                    setTheme = cline.Substring(cline.LastIndexOf(":") + 1)
                    setactive = True
                End If

                ' Checked last, so a line containing "Off" resets both even if it also contains
                ' "Nv" or "Th".
                If cline.Contains("Off") Then
                    setLevel = "--"
                    setTheme = "00"
                    setactive = False
                End If

                wordinfo(0) = "Setting"
                Exit For

            Else

                ' "none" is provisional: a later marker in this loop can still replace it.
                wordinfo(0) = "none"

            End If

        Next

        ' For "Setting" and "none" results only element 0 is set; elements 1 to 9 stay Nothing.
        Return wordinfo

    End Function

    ''' <summary>
    ''' Pass only word results. With "Setting" or "none", wordinfo(5) is Nothing and the StartsWith
    ''' test below raises an exception.
    ''' </summary>
    Private Sub registerword(wordinfo As String(), marker As String())

        If wordinfo(0) = marker(1) Then                   'word is pronom
            ' Each list must already hold one entry at index 0, with wcnt(k) equal to its Count
            ' minus one. Then the new element lands at index wcnt(k). E.g. first pronoun: wcnt(1)
            ' goes 0 to 1, Count goes 1 to 2, entry at index 1.
            wcnt(1) += 1
            ' wcnt(0) holds the total over all ten types.
            wcnt(0) += 1
            Dim zpro As New wordtype
            wordPro.Add(zpro)
            wordPro(wcnt(1)).textword = wordinfo(1)       'the entry
            wordPro(wcnt(1)).textrefl = wordinfo(2)       'the reflecting verb
            wordPro(wcnt(1)).textkon = wordinfo(3)        'the content
            wordPro(wcnt(1)).textsyn = wordinfo(4)        'the synonyms
            wordPro(wcnt(1)).textlev = wordinfo(5)        'the level
            wordPro(wcnt(1)).textthm = wordinfo(6)        'the theme
            wordPro(wcnt(1)).textgrp = wordinfo(7)        'the group
            wordPro(wcnt(1)).textcdeu = wordinfo(8)       'the content warning in german
            wordPro(wcnt(1)).textceng = wordinfo(9)       'the content warning in english
            ' The properties are set through the list indexer, which compiles only because
            ' wordtype is a reference type. Clearing the local leaves the entry in the list.
            zpro = Nothing

        ElseIf wordinfo(0) = marker(2) Then               'word is noun
            wcnt(2) += 1
            wcnt(0) += 1
            Dim znom As New wordtype
            wordNom.Add(znom)
            wordNom(wcnt(2)).textword = wordinfo(1)
            wordNom(wcnt(2)).textrefl = wordinfo(2)
            wordNom(wcnt(2)).textkon = wordinfo(3)
            wordNom(wcnt(2)).textsyn = wordinfo(4)
            wordNom(wcnt(2)).textlev = wordinfo(5)
            wordNom(wcnt(2)).textthm = wordinfo(6)
            wordNom(wcnt(2)).textgrp = wordinfo(7)
            wordNom(wcnt(2)).textcdeu = wordinfo(8)
            wordNom(wcnt(2)).textceng = wordinfo(9)
            znom = Nothing

        ElseIf wordinfo(0) = marker(3) Then               'word is verb
            wcnt(3) += 1
            wcnt(0) += 1
            Dim zver As New wordtype
            wordVer.Add(zver)
            wordVer(wcnt(3)).textword = wordinfo(1)       'the infinitive
            wordVer(wcnt(3)).textrefl = wordinfo(2)       'the reflecting pronom
            wordVer(wcnt(3)).textkon = wordinfo(3)        'the content
            wordVer(wcnt(3)).textsyn = wordinfo(4)        'the synonyms
            wordVer(wcnt(3)).textlev = wordinfo(5)        'the level
            wordVer(wcnt(3)).textthm = wordinfo(6)        'the theme
            wordVer(wcnt(3)).textgrp = wordinfo(7)        'the group
            wordVer(wcnt(3)).textcdeu = wordinfo(8)       'the content warning in german
            wordVer(wcnt(3)).textceng = wordinfo(9)       'the content warning in english
            zver = Nothing

        ElseIf wordinfo(0) = marker(4) Then               'word is adverb
            wcnt(4) += 1
            wcnt(0) += 1
            Dim zadv As New wordtype
            wordAdv.Add(zadv)
            wordAdv(wcnt(4)).textword = wordinfo(1)
            wordAdv(wcnt(4)).textrefl = wordinfo(2)
            wordAdv(wcnt(4)).textkon = wordinfo(3)
            wordAdv(wcnt(4)).textsyn = wordinfo(4)
            wordAdv(wcnt(4)).textlev = wordinfo(5)
            wordAdv(wcnt(4)).textthm = wordinfo(6)
            wordAdv(wcnt(4)).textgrp = wordinfo(7)
            wordAdv(wcnt(4)).textcdeu = wordinfo(8)
            wordAdv(wcnt(4)).textceng = wordinfo(9)
            zadv = Nothing

        ElseIf wordinfo(0) = marker(5) Then               'word is adjective
            wcnt(5) += 1
            wcnt(0) += 1
            Dim zadj As New wordtype
            wordAdj.Add(zadj)
            wordAdj(wcnt(5)).textword = wordinfo(1)
            wordAdj(wcnt(5)).textrefl = wordinfo(2)
            wordAdj(wcnt(5)).textkon = wordinfo(3)
            wordAdj(wcnt(5)).textsyn = wordinfo(4)
            wordAdj(wcnt(5)).textlev = wordinfo(5)
            wordAdj(wcnt(5)).textthm = wordinfo(6)
            wordAdj(wcnt(5)).textgrp = wordinfo(7)
            wordAdj(wcnt(5)).textcdeu = wordinfo(8)
            wordAdj(wcnt(5)).textceng = wordinfo(9)
            zadj = Nothing

        ElseIf wordinfo(0) = marker(6) Then               'word is preposition
            wcnt(6) += 1
            wcnt(0) += 1
            Dim zpre As New wordtype
            wordPre.Add(zpre)
            wordPre(wcnt(6)).textword = wordinfo(1)
            wordPre(wcnt(6)).textrefl = wordinfo(2)
            wordPre(wcnt(6)).textkon = wordinfo(3)
            wordPre(wcnt(6)).textsyn = wordinfo(4)
            wordPre(wcnt(6)).textlev = wordinfo(5)
            wordPre(wcnt(6)).textthm = wordinfo(6)
            wordPre(wcnt(6)).textgrp = wordinfo(7)
            wordPre(wcnt(6)).textcdeu = wordinfo(8)
            wordPre(wcnt(6)).textceng = wordinfo(9)
            zpre = Nothing

        ElseIf wordinfo(0) = marker(7) Then               'word is particle
            wcnt(7) += 1
            wcnt(0) += 1
            Dim zpar As New wordtype
            wordPar.Add(zpar)
            wordPar(wcnt(7)).textword = wordinfo(1)
            wordPar(wcnt(7)).textrefl = wordinfo(2)
            wordPar(wcnt(7)).textkon = wordinfo(3)
            wordPar(wcnt(7)).textsyn = wordinfo(4)
            wordPar(wcnt(7)).textlev = wordinfo(5)
            wordPar(wcnt(7)).textthm = wordinfo(6)
            wordPar(wcnt(7)).textgrp = wordinfo(7)
            wordPar(wcnt(7)).textcdeu = wordinfo(8)
            wordPar(wcnt(7)).textceng = wordinfo(9)
            zpar = Nothing

        ElseIf wordinfo(0) = marker(8) Then               'word is junktion
            wcnt(8) += 1
            wcnt(0) += 1
            Dim zjun As New wordtype
            wordJun.Add(zjun)
            wordJun(wcnt(8)).textword = wordinfo(1)
            wordJun(wcnt(8)).textrefl = wordinfo(2)
            wordJun(wcnt(8)).textkon = wordinfo(3)
            wordJun(wcnt(8)).textsyn = wordinfo(4)
            wordJun(wcnt(8)).textlev = wordinfo(5)
            wordJun(wcnt(8)).textthm = wordinfo(6)
            wordJun(wcnt(8)).textgrp = wordinfo(7)
            wordJun(wcnt(8)).textcdeu = wordinfo(8)
            wordJun(wcnt(8)).textceng = wordinfo(9)
            zjun = Nothing

        ElseIf wordinfo(0) = marker(9) Then               'word is interjection
            wcnt(9) += 1
            wcnt(0) += 1
            Dim zexp As New wordtype
            wordExp.Add(zexp)
            wordExp(wcnt(9)).textword = wordinfo(1)
            wordExp(wcnt(9)).textrefl = wordinfo(2)
            wordExp(wcnt(9)).textkon = wordinfo(3)
            wordExp(wcnt(9)).textsyn = wordinfo(4)
            wordExp(wcnt(9)).textlev = wordinfo(5)
            wordExp(wcnt(9)).textthm = wordinfo(6)
            wordExp(wcnt(9)).textgrp = wordinfo(7)
            wordExp(wcnt(9)).textcdeu = wordinfo(8)
            wordExp(wcnt(9)).textceng = wordinfo(9)
            zexp = Nothing

        ElseIf wordinfo(0) = marker(10) Then              'word is cooc
            wcnt(10) += 1
            wcnt(0) += 1
            Dim zcoo As New wordtype
            wordCoo.Add(zcoo)
            wordCoo(wcnt(10)).textword = wordinfo(1)
            wordCoo(wcnt(10)).textrefl = wordinfo(2)
            wordCoo(wcnt(10)).textkon = wordinfo(3)
            wordCoo(wcnt(10)).textsyn = wordinfo(4)
            wordCoo(wcnt(10)).textlev = wordinfo(5)
            wordCoo(wcnt(10)).textthm = wordinfo(6)
            wordCoo(wcnt(10)).textgrp = wordinfo(7)
            wordCoo(wcnt(10)).textcdeu = wordinfo(8)
            wordCoo(wcnt(10)).textceng = wordinfo(9)
            zcoo = Nothing

        End If

        'register mix of two different registers for level and themes istead of one primary and the other as subitem
        'which schould enable an automated code for a quiz-game using this registers for different grouping and displaying codes 

        If wordinfo(5) = "A1" Then                        'different levels
            ' Level and theme are counted on every call, even when wordinfo(0) matches no marker.
            ' Any level starting with "E" shares ncnt(7).
            ncnt(1) += 1
        ElseIf wordinfo(5) = "A2" Then
            ncnt(2) += 1
        ElseIf wordinfo(5) = "B1" Then
            ncnt(3) += 1
        ElseIf wordinfo(5) = "B2" Then
            ncnt(4) += 1
        ElseIf wordinfo(5) = "C1" Then
            ncnt(5) += 1
        ElseIf wordinfo(5) = "C2" Then
            ncnt(6) += 1
        ElseIf wordinfo(5).StartsWith("E") Then
            ncnt(7) += 1
        End If

        ' Only the exact strings "01" to "26" are counted; "00" and anything else count nowhere.
        ' tcnt needs at least 27 elements.
        If wordinfo(6) = "01" Then                        'different themes
            tcnt(1) += 1
        ElseIf wordinfo(6) = "02" Then
            tcnt(2) += 1
        ElseIf wordinfo(6) = "03" Then
            tcnt(3) += 1
        ElseIf wordinfo(6) = "04" Then
            tcnt(4) += 1
        ElseIf wordinfo(6) = "05" Then
            tcnt(5) += 1
        ElseIf wordinfo(6) = "06" Then
            tcnt(6) += 1
        ElseIf wordinfo(6) = "07" Then
            tcnt(7) += 1
        ElseIf wordinfo(6) = "08" Then
            tcnt(8) += 1
        ElseIf wordinfo(6) = "09" Then
            tcnt(9) += 1
        ElseIf wordinfo(6) = "10" Then
            tcnt(10) += 1
        ElseIf wordinfo(6) = "11" Then
            tcnt(11) += 1
        ElseIf wordinfo(6) = "12" Then
            tcnt(12) += 1
        ElseIf wordinfo(6) = "13" Then
            tcnt(13) += 1
        ElseIf wordinfo(6) = "14" Then
            tcnt(14) += 1
        ElseIf wordinfo(6) = "15" Then
            tcnt(15) += 1
        ElseIf wordinfo(6) = "16" Then
            tcnt(16) += 1
        ElseIf wordinfo(6) = "17" Then
            tcnt(17) += 1
        ElseIf wordinfo(6) = "18" Then
            tcnt(18) += 1
        ElseIf wordinfo(6) = "19" Then
            tcnt(19) += 1
        ElseIf wordinfo(6) = "20" Then
            tcnt(20) += 1
        ElseIf wordinfo(6) = "21" Then
            tcnt(21) += 1
        ElseIf wordinfo(6) = "22" Then
            tcnt(22) += 1
        ElseIf wordinfo(6) = "23" Then
            tcnt(23) += 1
        ElseIf wordinfo(6) = "24" Then
            tcnt(24) += 1
        ElseIf wordinfo(6) = "25" Then
            tcnt(25) += 1
        ElseIf wordinfo(6) = "26" Then
            tcnt(26) += 1
        End If


    End Sub

    Private Sub sortwords(par As Boolean)

        'sorts the words for every type of words
        'optional should be selectable for wordType

        If par Then

            ' List.Sort without a comparer needs wordtype to implement IComparable, otherwise it
            ' raises InvalidOperationException.
            wordPro.Sort()
            wordNom.Sort()
            wordVer.Sort()
            wordAdv.Sort()
            wordAdj.Sort()
            wordPre.Sort()
            wordPar.Sort()
            wordJun.Sort()
            wordExp.Sort()

            wordCoo.Sort()

        Else
            Exit Sub


        End If
    End Sub

    ''' <summary>
    ''' counter(k) is the offset of word type k, so actindex is the word's position across all
    ''' types. E.g. counter(2) = 40 and the third noun give 43, stored as "00043". counter needs
    ''' indices 1 to 10.
    ''' </summary>
    Private Sub buildgroups(counter() As Integer)

        Dim actgrpID As String
        Dim i As Integer
        Dim actindex As Long
        Dim actword As String

        ' Index 0 of each list is skipped. Words with group "-" (none given, or wrong length) are
        ' not grouped.
        For i = 1 To wcnt(1)                              'First work through all ten word lists (actword)
            actgrpID = wordPro(i).textgrp                 'to search for any groupID (actgrpID) to check if 
            actword = "Pro"
            actindex = counter(1) + i                     'this ID alraedy exists in the groupID list (groupAll)
            If actgrpID <> "-" Then

                checkgroup(actgrpID, actword, actindex)

            End If
        Next

        For i = 1 To wcnt(2)
            actgrpID = wordNom(i).textgrp
            actword = "Nom"
            actindex = counter(2) + i
            If actgrpID <> "-" Then

                checkgroup(actgrpID, actword, actindex)

            End If
        Next

        For i = 1 To wcnt(3)
            actgrpID = wordVer(i).textgrp
            actword = "Ver"
            actindex = counter(3) + i
            If actgrpID <> "-" Then

                checkgroup(actgrpID, actword, actindex)
            End If
        Next

        For i = 1 To wcnt(4)
            actgrpID = wordAdv(i).textgrp
            actword = "Adv"
            actindex = counter(4) + i
            If actgrpID <> "-" Then

                checkgroup(actgrpID, actword, actindex)
            End If
        Next

        For i = 1 To wcnt(5)
            actgrpID = wordAdj(i).textgrp
            actword = "Adj"
            actindex = counter(5) + i
            If actgrpID <> "-" Then

                checkgroup(actgrpID, actword, actindex)
            End If
        Next

        For i = 1 To wcnt(6)
            actgrpID = wordPre(i).textgrp
            actword = "Pre"
            actindex = counter(6) + i
            If actgrpID <> "-" Then

                checkgroup(actgrpID, actword, actindex)
            End If
        Next

        For i = 1 To wcnt(7)
            actgrpID = wordPar(i).textgrp
            actword = "Par"
            actindex = counter(7) + i
            If actgrpID <> "-" Then

                checkgroup(actgrpID, actword, actindex)
            End If
        Next

        For i = 1 To wcnt(8)
            actgrpID = wordJun(i).textgrp
            actword = "Jun"
            actindex = counter(8) + i
            If actgrpID <> "-" Then

                checkgroup(actgrpID, actword, actindex)
            End If
        Next

        For i = 1 To wcnt(9)
            actgrpID = wordExp(i).textgrp
            actword = "Exp"
            actindex = counter(9) + i
            If actgrpID <> "-" Then

                checkgroup(actgrpID, actword, actindex)
            End If
        Next

        For i = 1 To wcnt(10)
            actgrpID = wordCoo(i).textgrp
            actword = "Coo"
            actindex = counter(10) + i
            If actgrpID <> "-" Then

                checkgroup(actgrpID, actword, actindex)
            End If
        Next

    End Sub

    ''' <summary>
    ''' grpID holds 4-character codes separated by one character, so code i starts at i * 5. Each
    ''' of several codes is taken on its own.
    ''' </summary>
    Private Sub checkgroup(grpID As String, wtype As String, index As Long)

     'check if group already exists
     'if not then create new group with identifier
     'if exists then increase group counter and add identifier to exisiting group

        Dim i As Integer
        Dim j As Integer
        Dim k As Integer
        Dim grpfound(10) As Integer
        Dim grpfnd As Boolean = False
        Dim grpcnt As Integer
        Dim newgrp As grouptype

        ' E.g. "F233" (length 4) gives 0, one code at 0; "F233 K100" (length 9) gives 1, codes at
        ' 0 and 5. Codes of five characters (lengths 5, 11, 17, ...) stand in steps of six. The cap
        ' of 10 matches grpfound, which has 11 slots.
        Dim width As Integer = If((grpID.Length - 4) Mod 5 = 0, 4, 5)
        grpcnt = Math.Floor(grpID.Length / (width + 1))
        If grpcnt > 10 Then

            grpcnt = 10

        End If
        ' Each of several codes joins its own group or makes a new one.
        If grpcnt > 0 Then
            For i = 0 To grpcnt
                checkgroup(grpID.Substring(i * (width + 1), width), wtype, index)
            Next
            Exit Sub
        End If

        For i = 0 To grpcnt

            ' Starts at 1, so entry 0 of groupAll is never matched. Exit For leaves only the inner
            ' loop, so every code is looked up.
            For j = 1 To groupAll.Count - 1

                If grpID.Substring(i * (width + 1), width) = groupAll(j).ID Then      'group already exists

                    grpfnd = True                                       'set variable grpfnd to true
                    grpfound(i) = j                                     'set group pointer in array grpfound to present group
                    Exit For

                End If
            Next
        Next

        ' A new group is made when the code does not exist yet; it stores the code as its ID.
        If Not grpfnd Then                                              'variable grpfnd is false --> new group

            newgrp = New grouptype                                      'set new temporary grouptype
            newgrp.ID = grpID                                           'set group id
            newgrp.thm = "-"                                            'thematic group is not defined yet.... 
            newgrp.nam = "-"                                            '... and neither grouptype and grouplink
            newgrp.type = "-"
            newgrp.link = "-"
            newgrp.count = 1                                            'set counter for first group entry to "1"
            ' Slot 0 of partofspeech and index stays unused; the first entry goes to slot 1.
            newgrp.partofspeech(1) = wtype                              'set array of part of speech to present type
            ' Pads to five digits, e.g. 43 becomes "00043". Values above 99999 keep all their
            ' digits.
            newgrp.index(1) = Format(index, "00000")                    'set index for wordlist-file
            groupAll.Add(newgrp)                                        'write information to global groupAll-fields
            newgrp = Nothing                                            'reset temporary grouptype

            ' Counted once per new group by its first letter. F, G, C and D share fcnt(1); other
            ' letters count nowhere. fcnt needs at least 12 elements.
            If grpID.StartsWith("F") Or grpID.StartsWith("G") Or
               grpID.StartsWith("C") Or grpID.StartsWith("D") Then      'groups with an F, G, C or D in first position
                fcnt(1) += 1
            ElseIf grpID.StartsWith("K") Then                           'groups with an K in first position
                fcnt(2) += 1
            ElseIf grpID.StartsWith("H") Then                           'groups with an H in first position
                fcnt(3) += 1
            ElseIf grpID.StartsWith("S") Then                           'groups with an S in first position
                fcnt(4) += 1
            ElseIf grpID.StartsWith("Y") Then                           'groups with an Y in first position
                fcnt(5) += 1
            ElseIf grpID.StartsWith("Z") Then                           'groups with an Z in first position
                fcnt(6) += 1
            ElseIf grpID.StartsWith("X") Then                           'groups with an X in first position
                fcnt(7) += 1
            ElseIf grpID.StartsWith("A") Then                           'groups with an A in first position
                fcnt(8) += 1
            ElseIf grpID.StartsWith("U") Then                           'groups with an U in first position
                fcnt(9) += 1
            ElseIf grpID.StartsWith("V") Then                           'groups with an V in first position
                fcnt(10) += 1
            ElseIf grpID.StartsWith("W") Then                           'groups with an W in first position
                fcnt(11) += 1

            End If

        Else

            If grpfnd Then

                For k = 0 To grpcnt

                    ' count stops at 33, so partofspeech and index need slots up to 33. Further
                    ' entries are dropped without a message.
                    If groupAll(grpfound(k)).count < 33 Then            'skip if more than 33 identitier e.g. there wouldn't be place
                        groupAll(grpfound(k)).count += 1                'increment identifier counter
                        i = groupAll(grpfound(k)).count                 'set i for the identifier counter

                        groupAll(grpfound(k)).partofspeech(i) = wtype       'write present wordtype to array
                        groupAll(grpfound(k)).index(i) = Format(index, "00000") 'set index number for referring to the wordlist-file

                    Else

                        'number of identifiers have exceeded maximum size of 32

                    End If
                Next
            End If

        End If

    End Sub

#End Region

End Class
