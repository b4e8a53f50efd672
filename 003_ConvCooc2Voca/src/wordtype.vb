Class wordtype
    Implements IComparable

    Public textword As String
    Public textrefl As String
    Public textkon As String
    Public textsyn As String
    Public textlev As String       ' level:grade
    Public textthm As String       ' thema
    Public textgrp As String       ' group:class
    Public textcdeu As String
    Public textceng As String


    Public Function CompareTo(ByVal obj As Object) As Integer Implements IComparable.CompareTo
        Dim ob1 As wordtype = DirectCast(obj, wordtype)
        ' Culture-sensitive comparison, in which Nothing sorts before any string.
        Return String.Compare(Me.textword, ob1.textword)
    End Function

    'compare text-strings
    Public Shared Function sortAscending() As System.Collections.IComparer

        Return New WordTypeSortingHelper

    End Function

    ' It uses a comparer to perform (language-sensitive) string comparison operations.
    Private Class WordTypeSortingHelper
        Implements System.Collections.IComparer
        ''' <summary>
        ''' Sorts by textword in the current culture. Strings that tie in the culture are then
        ''' ordered by an ordinal comparison, so the sort order is deterministic.
        ''' </summary>
        Public Function Compare(ByVal a As Object, ByVal b As Object) As Integer Implements System.Collections.IComparer.Compare

            ' Convert the parameters to wordtype objects
            Dim lhs As wordtype = CType(a, wordtype)
            Dim rhs As wordtype = CType(b, wordtype)

            ' Perform a culture-sensitive comparison using the current culture.
            Dim Result As Integer = System.StringComparer.CurrentCulture.Compare(lhs.textword, rhs.textword)

            ' Determine if a culture-sensitive comparison resulted in a tie
            If Result = 0 Then
                ' Use an ordinal comparison to break the tie.
                Result = System.StringComparer.Ordinal.Compare(lhs.textword, rhs.textword)
            End If

            Return Result
        End Function
    End Class
End Class

Public Class grouptype

    ''' <summary>
    ''' This field is declared before the arrays, so its value is set when they are sized, which
    ''' gives 36 slots each.
    ''' </summary>
    Private groupMax As Integer = 35

    '     <ID></ID>
    Public ID, thm, nam, type, link As String
    Public count As Integer
    '   <GrpMem>partofspeech + index</GrpMem>
    Public partofspeech(groupMax), index(groupMax) As String

End Class
