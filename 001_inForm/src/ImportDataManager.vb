' Opens an Access database, Excel workbook or CSV file through OLE DB, lists its tables, and loads
' chosen columns of one table into a DataTable. The constructor picks a provider from the file
' extension and reads the table names into Tables. For CSV it also selects the only table at once.
' Setting CurrentTable reads that table's column names into ImptColumns; callers then mark columns
' as Selected before calling FillDataTable, which builds its SELECT from those marks. One
' connection object is kept for the instance and is opened and closed around each read.
Imports System.Text
Imports System.Data.OleDb

Public Class ImportDataManager
    ''' <summary>
    ''' Kept for the instance's lifetime but only open during a schema read or query; each method
    ''' that opens it closes it in a Finally.
    ''' </summary>
    Private _connOleDb As OleDbConnection
    Private _CurrentTable As String
    ''' <summary>
    ''' Names of the source's tables; CurrentTable may only be set to one of these.
    ''' </summary>
    Public Tables As New List(Of String)
    Public ImptColumns As New ImprtColumnCollection
    Public Sub New(ByVal srcFileName As String)
        ' Lowercased once so the extension tests below ignore case; the lowered path is also what
        ' goes into the connection string.
        srcFileName = srcFileName.ToLower

        ' .accdb and .xlsx use the ACE 12.0 provider, while .mdb, .xls and .csv use the Jet 4.0
        ' provider.
        If srcFileName.EndsWith(".accdb") Then
            _connOleDb = New OleDbConnection("Provider=Microsoft.ACE.OLEDB.12.0;Data Source=" + srcFileName)
        ElseIf srcFileName.EndsWith(".mdb") Then
            _connOleDb = New OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" + srcFileName)
        ElseIf srcFileName.ToLower.EndsWith(".xls") Then

            ' HDR=Yes takes column names from the first row of each sheet.
            _connOleDb = New OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" + srcFileName + _
                ";Extended Properties=""Excel 8.0;HDR=Yes;IMEX=1"";")
        ElseIf srcFileName.ToLower.EndsWith(".xlsx") Then
            _connOleDb = New OleDbConnection("Provider=Microsoft.ACE.OLEDB.12.0;Data Source=" + srcFileName + _
                ";Extended Properties=""Excel 12.0;HDR=YES;""")
        ElseIf srcFileName.ToLower.EndsWith(".csv") Then
            ' The text driver takes the folder as its data source, so the path is cut at the last
            ' backslash, e.g. c:\data\sales.csv gives c:\data; the file itself then acts as a
            ' table.
            _connOleDb = New OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" + _
                srcFileName.Substring(0, srcFileName.LastIndexOf("\")) + _
                ";Extended Properties=""text;HDR=Yes;FMT=delimited"";")
        Else
            ' Any other extension fails before a connection is opened.
            Throw New Exception("Unsupported file type")
        End If

        _connOleDb.Open()
        Dim dtblTables As DataTable
        Try
            ' The four restrictions are catalog, schema, table name and table type; only the type
            ' is fixed, to "TABLE", so views and system tables are left out.
            dtblTables = _connOleDb.GetOleDbSchemaTable(OleDbSchemaGuid.Tables, New Object() {Nothing, Nothing, Nothing, "TABLE"})
        Finally
            _connOleDb.Close()
        End Try

        ' For CSV the schema result is ignored: the single table is the file name, e.g. sales.csv,
        ' and it is selected at once so its columns load without a further call.
        If srcFileName.ToLower.EndsWith(".csv") Then
            Dim TableName As String = srcFileName.Substring(srcFileName.LastIndexOf("\") + 1)
            Tables.Clear()
            Tables.Add(TableName)
            CurrentTable = TableName
        Else
            For Each drTable As DataRow In dtblTables.Rows
                Tables.Add(drTable.Item("TABLE_NAME").ToString)
            Next
        End If
    End Sub

    Public Property CurrentTable() As String
        Get
            Return _CurrentTable
        End Get
        Set(ByVal value As String)
            ' Rejects names not found by the constructor, so only listed tables are ever queried.
            If Not Tables.Contains(value) Then
                Throw New Exception(_connOleDb.ConnectionString + " DataSource has not""" + value + """table")
            End If
            ' Setting the current table again does nothing, keeping any column selections already
            ' made.
            If value.Equals(_CurrentTable) Then Return

            'FillCurrentColumns
            Dim commRead As New OleDbCommand("SELECT * FROM [" + value + "]", _connOleDb)
            Try
                _connOleDb.Open()
                Dim dRead As OleDbDataReader
                dRead = commRead.ExecuteReader
                ImptColumns.Clear()
                ' Only the reader's field names are used; no rows are read.
                For i As Integer = 0 To dRead.FieldCount - 1
                    ImptColumns.Add(New ImprtColumn(dRead.GetName(i)))
                Next
                ' Taken only once its columns are read, so a failed read keeps the old table and
                ' columns, and setting the same table again retries.
                _CurrentTable = value
            Catch ex As Exception
                ' Errors are shown rather than thrown, so a caller can only detect a failure by
                ' CurrentTable keeping its old value.
                MsgBox(ex.ToString, MsgBoxStyle.Critical)
            Finally
                _connOleDb.Close()
            End Try
        End Set
    End Property
    ''' <summary>
    ''' ByRef lets the method replace the caller's DataTable with a freshly loaded one. Returns True
    ''' after a load, and False when the user declines the overwrite or when the confirmed load
    ''' fails, since that error is shown and the function ends without a Return.
    ''' </summary>
    Public Function FillDataTable(ByRef dttbl As DataTable) As Boolean
        ' A table with any rows or columns counts as holding data, so the user is asked before it
        ' is replaced.
        If dttbl.Rows.Count > 0 Or dttbl.Columns.Count > 0 Then
            If (MsgBox("Importing data from a Lookup Table will remove any data you currently have for this lookup Table.  Are you sure you would like to proceed?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes) Then
                ' The old table is renamed before the caller's variable is pointed at the new one;
                ' the old object's rows are not cleared.
                dttbl.TableName = "none"
                'erase data
                dttbl = New DataTable
                ' GetCommandString runs before the Try, so its exception for an empty column
                ' selection reaches the caller instead of the message box.
                Dim userCmd As New OleDbCommand(GetCommandString(), _connOleDb)
                Try
                    _connOleDb.Open()
                    Dim dRead As OleDbDataReader
                    dRead = userCmd.ExecuteReader
                    dttbl.Load(dRead)
                    Return True
                Catch ex As Exception
                    MsgBox(ex.ToString, MsgBoxStyle.Critical)
                Finally
                    _connOleDb.Close()
                End Try
            Else
                Return False
            End If
        Else
            dttbl = New DataTable
            Dim userCmd As New OleDbCommand(GetCommandString(), _connOleDb)
            ' This path has no Catch, so query errors reach the caller; the Finally still blanks
            ' the new table's name and closes the connection.
            Try
                _connOleDb.Open()
                Dim dRead As OleDbDataReader
                dRead = userCmd.ExecuteReader
                dttbl.Load(dRead)
                Return True
            Finally
                dttbl.TableName = ""
                _connOleDb.Close()
            End Try
        End If
    End Function
    ''' <summary>
    ''' Builds the SELECT from the columns marked Selected, in collection order, with names
    ''' bracketed so spaces are allowed. E.g. selected Name and City of table Sheet1$ give SELECT
    ''' [Name],[City] FROM [Sheet1$].
    ''' </summary>
    Private Function GetCommandString() As String
        Dim sbCmd As New StringBuilder
        Dim HasField As Boolean = False
        sbCmd.Append("SELECT ")
        For Each col As ImprtColumn In ImptColumns
            If col.Selected Then
                sbCmd.Append("[" + col.Name + "],")
                HasField = True
            End If
        Next
        ' Drops the trailing comma; with no selected column it drops the space after SELECT
        ' instead, but that string is never returned.
        sbCmd.Remove(sbCmd.Length - 1, 1)
        sbCmd.Append(" FROM ")
        sbCmd.Append("[" + _CurrentTable + "]")

        ' An empty selection throws rather than returning a query with no fields.
        If HasField Then
            Return sbCmd.ToString
        Else
            Throw New Exception(_CurrentTable + " has not any selected column")
        End If
    End Function
End Class
