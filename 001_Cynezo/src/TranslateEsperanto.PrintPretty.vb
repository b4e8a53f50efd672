' Tidies Esperanto text for printing and pads numbers for column display; the two functions share
' no state. printPretty first collapses runs of spaces, then walks the text one character at a
' time, using a "|" flag to swap the letter that follows it for a single print-font character.
' formatPretty pads a number on the left, independently of printPretty.
Option Explicit On

Partial Module TranslateEsperanto


    '-------------------------------------------------------------------------------------------------------------------
    ' Transcode text for easy printing.
    '-------------------------------------------------------------------------------------------------------------------
    Public Function printPretty(ByVal strEsperanto As String) As String
        Dim strWork, strNew, strChar As String
        Dim strWorkArray() As String
        Dim count As Integer
        Dim flgDiac As Boolean
        Dim charSep() As String = {" "}
        Dim strMarker As String = "|"

        '≊ ===============================================================================================
        '≊ purge extraneous spaces
        strWorkArray = strEsperanto.Split(charSep, StringSplitOptions.RemoveEmptyEntries)
        strWork = ""
        For Each strWorker As String In strWorkArray
            strWork = strWork & strWorker.Trim & " "
        Next
        strNew = ""

        '≊ ===============================================================================================
        '≊ convert marked letters to print font characters
        flgDiac = False
        For count = 0 To Len(strWork) - 1
            strChar = strWork.Chars(count)
            Select Case strChar
                Case strMarker    '≊ text marker
                    flgDiac = True
                Case Else       '≊ change letter only
                    If flgDiac = False Then
                        ' Only the character at index 0 is capitalised, and only if it is not a
                        ' marker. For example, "saluton |ceno" becomes "Saluton ¤eno ".
                        If count > 0 Then
                            strNew = strNew & strChar
                        Else
                            strNew = strNew & strChar.ToUpper
                        End If
                    Else
                        ' Letters outside this list pass through unchanged, and the marker itself
                        ' is never output. A marker at the end of the text, or one that follows
                        ' another marker, simply disappears.
                        Select Case strChar
                            Case "c"
                                strChar = "¤"
                            Case "g"
                                strChar = "ß"
                            Case "h"
                                strChar = "§"
                            Case "j"
                                strChar = "¢"
                            Case "s"
                                strChar = "Ù"
                            Case "u"
                                strChar = "ª"
                            Case "C"
                                strChar = "Ã"
                            Case "G"
                                strChar = "Ï"
                            Case "H"
                                strChar = "°"
                            Case "J"
                                strChar = "¥"
                            Case "S"
                                strChar = "£"
                            Case "U"
                                strChar = "º"
                        End Select
                        strNew = strNew & strChar
                        flgDiac = False
                    End If
            End Select
        Next
        printPretty = strNew
    End Function

    '≊ ===============================================================================================
    '≊ align number in specified field length
    Public Function formatPretty(ByVal number As Integer, ByVal maxlength As Integer) As String
        Dim count1 As Integer
        Dim lengthNumber As Integer = number.ToString.Length
        Dim strNumber As String = number.ToString

        ' Each missing digit adds two spaces, not one. For example, number 7 with maxlength 3
        ' gives four spaces then "7". A minus sign counts as a digit. When the number already
        ' fills maxlength, the loop does not run.
        For count1 = 1 To maxlength - lengthNumber
            strNumber = "  " & strNumber
        Next
        formatPretty = strNumber
    End Function

End Module
