' Holds a column name paired with a selection flag; both constructors start the flag as True, so a
' new column counts as selected until Selected is set to False.
Imports System.Data.OleDb
''' <summary>
''' A columns for Im
''' </summary>
''' <remarks></remarks>
Public Class ImprtColumn
    Public Sub New(ByVal name As String)
        _name = name
        _Selected = True
    End Sub

    ''' <summary>
    ''' Leaves the name as Nothing until Name is assigned.
    ''' </summary>
    Public Sub New()
        _Selected = True
    End Sub
    Private _name As String
    Public Property Name() As String
        Get
            Return _name
        End Get
        Set(ByVal value As String)
            _name = value
        End Set
    End Property

    Private _Selected As Boolean
    Public Property Selected() As Boolean
        Get
            Return _Selected
        End Get
        Set(ByVal value As Boolean)
            _Selected = value
        End Set
    End Property
End Class
