''' <summary>
''' Holds a word's text fields and gives two orderings by textword. CompareTo uses String.Compare.
''' The helper from sortAscending compares with the current culture and breaks ties ordinally.
''' grouptype holds a group's attributes and fixed-size member arrays.
''' </summary>
Class wordtype
    Implements System.IComparable
    Public textword As String
    Public textrefl As String
    Public textkon As String
    Public textsyn As String
    Public textlev As String
    Public textthm As String
    Public textgrp As String

    Public Function CompareTo(ByVal obj As Object) As Integer Implements IComparable.CompareTo
        Dim other As wordtype = CType(obj, wordtype)
        Return String.Compare(Me.textword, other.textword)
    End Function

    ''' <summary>
    ''' Returns a non-generic IComparer, the form taken by Array.Sort and ArrayList.Sort.
    ''' </summary>
    Public Shared Function sortAscending() As IComparer
        Return New WordTypeSortingHelper()
    End Function

    Private Class WordTypeSortingHelper
        Implements IComparer

        Public Function Compare(ByVal a As Object, ByVal b As Object) As Integer Implements IComparer.Compare
            Dim item1 As wordtype = CType(a, wordtype)
            Dim item2 As wordtype = CType(b, wordtype)

            Dim i As Integer = StringComparer.CurrentCulture.Compare(item1.textword, item2.textword)

            ' Words equal under culture rules are ordered by code value, so distinct strings never
            ' compare as equal.
            If 0 = i Then
                i = StringComparer.Ordinal.Compare(item1.textword, item2.textword)
            End If

            Return i
        End Function
    End Class

End Class

Public Class grouptype
    Public ID As String
    Public thm As String
    Public nam As String
    Public type As String
    Public link As String
    Public count As Integer
    Private groupMax As Integer = 35
    ''' <summary>
    ''' Field initializers run in declaration order, so groupMax is already 35 here, and each array
    ''' gets slots 0 through 35.
    ''' </summary>
    Public partofspeech(groupMax) As String
    Public index(groupMax) As String

End Class
