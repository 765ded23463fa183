' Keeps a list of LookupTable objects whose names are compared with case-sensitive String.Equals.
' addOnlyUnical and the item-based Rename use IsNamencial to refuse a name already in the list and
' report that through a False result. The name-based Rename throws instead when the new name is
' taken or the old name is not found.
Imports System.Data.OleDb
Imports System

''' <summary>
''' A list of look up tables. Some functions use this collection
''' </summary>
''' <remarks></remarks>
Public Class LookupTableCollection
    Inherits Generic.List(Of LookupTable)

    Public Function addOnlyUnical(ByVal item As LookupTable) As Boolean
        If Me.IsNamencial(item.Name) Then
            MyBase.Add(item)
            Return True
        End If
        Return False
    End Function

    ''' <summary>
    ''' Scans the whole list once: any table already named NewName throws, and the last table named
    ''' OldName becomes the one renamed.
    ''' </summary>
    Public Function Rename(ByVal OldName As String, ByVal NewName As String) As Boolean
        Dim item As LookupTable = Nothing
        For Each i As LookupTable In Me
            If i.Name.Equals(NewName) Then
                Throw New Exception("")
            End If
            If i.Name.Equals(OldName) Then
                item = i
            End If
        Next
        If item Is Nothing Then
            Throw New Exception("Lookup Table""" & OldName & """can't find for rename")
        End If
        item.Name = NewName
        Return True
    End Function

    Public Function Rename(ByVal item As LookupTable, ByVal NewName As String) As Boolean
        If Me.IsNamencial(NewName) Then
            item.Name = NewName
            Return True
        End If
        Return False
    End Function

    Public Function GetLookuptableByName(ByVal name As String) As LookupTable
        For Each item As LookupTable In Me
            If item.Name.Equals(name) Then
                Return item
            End If
        Next
        ' Returns Nothing when no table's name matches exactly.
        Return Nothing
    End Function

    ''' <summary>
    ''' True means no table in the list has this name yet.
    ''' </summary>
    Private Function IsNamencial(ByVal str As String) As Boolean
        For Each item As LookupTable In Me
            If item.Name.Equals(str) Then
                Return False
            End If
        Next
        Return True
    End Function

End Class
