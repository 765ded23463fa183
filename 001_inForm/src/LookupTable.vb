' Wraps a named DataTable and adds column editing, sorting and text-length measurement. The
' constructor rejects a blank name and creates an empty table, so the other methods can rely on
' _Table existing unless Table is later set to Nothing. SmartSort asks IsAllNumeric whether to
' order by number or by the column's values, then empties the same table and refills it in sorted
' order.
Imports System.Data
Imports System.Data.OleDb

''' <summary>
''' A simple datatable with small functions
''' </summary>
''' <remarks></remarks>
Public Class LookupTable
    Private _Name As String
    Public Property Name() As String
        Get
            Return _Name
        End Get
        Set(ByVal value As String)
            _Name = value
        End Set
    End Property
    Private _Table As DataTable
    Public Property Table() As DataTable
        Get
            Return _Table
        End Get
        Set(ByVal value As DataTable)
            _Table = value
        End Set
    End Property

    Sub New(ByVal name As String)
        ' A Nothing name raises an exception from Trim, and a whitespace-only name such as "  "
        ' trims to length 0 and is rejected.
        If name.Trim.Length = 0 Then
            Throw New Exception("Invalid Name")
        End If
        _Name = name
        If Me._Table Is Nothing Then
            Me._Table = New DataTable()
        End If
    End Sub
    ''' <summary>
    ''' Add a new column
    ''' </summary>
    ''' <param name="name"></param>
    ''' <remarks></remarks>
    Public Sub AddNewColumn(ByVal name As String)
        Try
            ' Columns.Add with only a name creates a String column; a duplicate name makes Add
            ' throw, and the error goes to a message box instead of reaching the caller.
            Me._Table.Columns.Add(name)
        Catch ex As Exception
            MsgBox(ex.ToString())
        End Try
    End Sub

    Public Sub RemoveColumn(ByVal i As Integer)
        Me._Table.Columns.RemoveAt(i)
        ' With no columns left the rows hold no data, so they are cleared as well.
        If Me._Table.Columns.Count = 0 Then
            Me._Table.Rows.Clear()
        End If
    End Sub

    Public Sub SmartSort(ByVal ColId As Integer, Optional ByVal IsDesc As Boolean = False)
        ' The copy keeps every original row so that _Table can be emptied and refilled in sorted
        ' order.
        Dim tmpTable As DataTable = _Table.Copy()
        If IsAllNumeric(ColId) Then
            Dim rowValues = New DataTable()
            rowValues.Columns.Add("Position", GetType(System.Int32))
            ' Value is typed Double so numeric text sorts by number rather than character by
            ' character, where "10" would come before "2".
            rowValues.Columns.Add("Value", GetType(System.Double))
            Dim dataArray As Object() = New Object(1) {}
            For i As Integer = 0 To tmpTable.Rows.Count - 1
                ' Each row's original index is stored next to its value, so after sorting by Value
                ' the index points back to the matching row in tmpTable; for example, values 10,
                ' 2, 7 at positions 0, 1, 2 sort ascending to positions 1, 2, 0.
                dataArray(0) = i
                dataArray(1) = tmpTable.Rows(i)(ColId)
                rowValues.LoadDataRow(dataArray, True)
            Next
            If IsDesc Then
                rowValues.DefaultView.Sort = "Value DESC"
            Else
                rowValues.DefaultView.Sort = "Value"
            End If
            _Table.Rows.Clear()
            For i As Integer = 0 To rowValues.DefaultView.Count - 1
                ' Row(0) is the saved Position, used to pick the row from the unsorted copy.
                _Table.ImportRow(tmpTable.Rows(CInt(rowValues.DefaultView(i).Row(0))))
            Next
        Else
            If IsDesc Then
                ' Caption defaults to the column name, which the sort expression needs in brackets
                ' when it holds a space or another special character.
                tmpTable.DefaultView.Sort = "[" + _Table.Columns(ColId).Caption + "] DESC"
            Else
                tmpTable.DefaultView.Sort = "[" + _Table.Columns(ColId).Caption + "]"
            End If
            _Table.Rows.Clear()
            For i As Integer = 0 To tmpTable.DefaultView.Count - 1
                _Table.ImportRow(tmpTable.DefaultView(i).Row)
            Next
        End If
        tmpTable.Dispose()
    End Sub

    ''' <summary>
    ''' Null cells are skipped, so a column holding only nulls, or a table with no rows, counts as
    ''' numeric.
    ''' </summary>
    Public Function IsAllNumeric(ByVal ColId As Integer) As Boolean
        For Each row As DataRow In Table.Rows
            If IsDBNull(row(ColId)) Then
                Continue For
            End If
            If Not IsNumeric(row(ColId)) Then
                Return False
            End If
        Next
        Return True
    End Function

    Public Function GetColumnMaxLengh(ByVal columnName As String) As Integer
        If columnName Is Nothing Then
            Return 0
        End If
        If Not _Table.Columns.Contains(columnName) Then
            Return 0
        End If
        Dim len As Integer = 0
        Dim v As Object
        For i As Integer = 0 To _Table.Rows.Count - 1
            v = _Table.Rows(i)(columnName)
            ' Length is measured on the ToString text, so 3.5 gives 3; null cells are ignored, and
            ' a Nothing or absent column name returns 0.
            If Not IsDBNull(v) AndAlso v.ToString().Length > len Then
                len = v.ToString().Length
            End If
        Next
        Return len
    End Function
End Class
