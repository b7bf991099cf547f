' Stand-in for System.Data.OleDb with the Microsoft Jet 4.0 provider, which Mono does not have: there
' every OleDbConnection or OleDbCommand throws, and its finalizer then ends the process. The .mdb files
' are SQLite databases, opened through Mono.Data.Sqlite (part of Mono). The Jet SQL the program sends
' stays as it is and is translated when it runs:
'   select top n ...                         -> select ... LIMIT n
'   #date#                                   -> 'yyyy-MM-dd HH:mm:ss' (the date between the # is read
'                                               in the current culture)
'   ALTER TABLE t ALTER COLUMN c TEXT(n)     -> select c from t LIMIT 0: SQLite text has no width to
'                                               widen, so it only fails, as Jet would, if c is missing
'   ?                                        -> @p0, @p1, ... bound in the order the values were added
'   insert into t (...) values (...)         -> a text value, literal or parameter, for a DATETIME
'                                               column is read in the current culture and stored as
'                                               'yyyy-MM-dd HH:mm:ss', so dates sort and compare
'                                               in order; reading the column gives a Date, as in Jet
' Quoted literals are never changed except as above. ALTER TABLE ... ADD c TEXT(n), the GROUP BY
' subquery and the rest run on SQLite as written.
Imports System.Globalization
Imports System.Text.RegularExpressions
Imports Mono.Data.Sqlite

Namespace Global.System.Data.OleDb
    Public Enum OleDbType
        [Integer] = 3
    End Enum

    Public Class OleDbParameter
        Public Property Value As Object
    End Class

    Public Class OleDbParameterCollection
        Inherits List(Of OleDbParameter)
        Public Function AddWithValue(parameterName As String, value As Object) As OleDbParameter
            Dim p As New OleDbParameter With {.Value = value}
            Add(p)
            Return p
        End Function
        Public Overloads Function Add(parameterName As String, oleDbType As OleDbType) As OleDbParameter
            Return AddWithValue(parameterName, Nothing)
        End Function
    End Class

    Public Class OleDbConnection
        Friend ReadOnly Sqlite As SqliteConnection
        Public Sub New(connectionString As String)
            ' Backslashes become slashes, as MONO_IOMAP=all reads the path for the rest of the program.
            Dim file As String = Regex.Match(connectionString, "Data Source=([^;]*)", RegexOptions.IgnoreCase).Groups(1).Value.Replace("\", "/")
            ' Jet opens only a file that exists; SQLite would otherwise create an empty one.
            Sqlite = New SqliteConnection("Data Source=" & file & ";FailIfMissing=True")
        End Sub
        Public Sub Open()
            Sqlite.Open()
        End Sub
        Public Sub Close()
            Sqlite.Close()
        End Sub
    End Class

    Public Class OleDbDataReader
        ' The rows are read at once and the SQLite statement closed, so that, as with Jet, a reader the
        ' program leaves open does not lock the file against its other connections.
        Private ReadOnly Names As New List(Of String)
        Private ReadOnly Rows As New List(Of Object())
        Private Current As Integer = -1
        Friend Sub New(source As SqliteDataReader)
            For i As Integer = 0 To source.FieldCount - 1
                Names.Add(source.GetName(i))
            Next
            While source.Read()
                Dim values(source.FieldCount - 1) As Object
                source.GetValues(values)
                Rows.Add(values)
            End While
            source.Close()
        End Sub
        Public Function Read() As Boolean
            Current += 1
            Return Current < Rows.Count
        End Function
        Default Public ReadOnly Property Item(ordinal As Integer) As Object
            Get
                Return Rows(Current)(ordinal)
            End Get
        End Property
        Default Public ReadOnly Property Item(name As String) As Object
            Get
                Return Rows(Current)(Names.FindIndex(Function(n) String.Equals(n, name, StringComparison.OrdinalIgnoreCase)))
            End Get
        End Property
        Public ReadOnly Property FieldCount As Integer
            Get
                Return Names.Count
            End Get
        End Property
        Public Function GetName(ordinal As Integer) As String
            Return Names(ordinal)
        End Function
        Public Function IsDBNull(ordinal As Integer) As Boolean
            Return Rows(Current)(ordinal) Is DBNull.Value
        End Function
        ''' <summary>The rows were copied out when the command ran, so there is nothing left to release.</summary>
        Public Sub Close()
        End Sub
    End Class

    Public Class OleDbCommand
        Private ReadOnly Connection As OleDbConnection
        Public Property CommandText As String
        Public Property CommandType As CommandType
        Public ReadOnly Property Parameters As New OleDbParameterCollection
        Public Sub New(cmdText As String, connection As OleDbConnection)
            CommandText = cmdText
            Me.Connection = connection
        End Sub
        Public Function ExecuteNonQuery() As Integer
            Using cmd As SqliteCommand = Translate()
                Return cmd.ExecuteNonQuery()
            End Using
        End Function
        Public Function ExecuteScalar() As Object
            Using cmd As SqliteCommand = Translate()
                Return cmd.ExecuteScalar()
            End Using
        End Function
        Public Function ExecuteReader() As OleDbDataReader
            Using cmd As SqliteCommand = Translate()
                Return New OleDbDataReader(cmd.ExecuteReader())
            End Using
        End Function

        Private Function Translate() As SqliteCommand
            Dim sql As String = CommandText
            Dim m As Match = Regex.Match(sql, "^\s*ALTER\s+TABLE\s+(\w+)\s+ALTER\s+COLUMN\s+(\w+)", RegexOptions.IgnoreCase)
            If m.Success Then sql = "select " & m.Groups(2).Value & " from " & m.Groups(1).Value & " LIMIT 0"
            m = Regex.Match(sql, "^\s*select\s+top\s+(\d+)\s+(.*?)[\s;]*$", RegexOptions.IgnoreCase Or RegexOptions.Singleline)
            If m.Success Then sql = "select " & m.Groups(2).Value & " LIMIT " & m.Groups(1).Value

            ' For an insert, the positions in its values list whose column is a DATETIME.
            Dim dateValues As New List(Of Integer)
            Dim valuesStart As Integer = sql.Length
            m = Regex.Match(sql, "^\s*insert\s+into\s+(\w+)\s*\(([^)]*)\)\s*values\s*\(", RegexOptions.IgnoreCase)
            If m.Success Then
                valuesStart = m.Length
                Dim dateColumns As New List(Of String)
                Using info As New SqliteCommand("PRAGMA table_info(" & m.Groups(1).Value & ")", Connection.Sqlite)
                    Using r As SqliteDataReader = info.ExecuteReader()
                        While r.Read()
                            If r("type").ToString.ToUpperInvariant.Contains("DATE") Then dateColumns.Add(r("name").ToString.ToUpperInvariant)
                        End While
                    End Using
                End Using
                Dim names() As String = m.Groups(2).Value.Split(","c)
                For i As Integer = 0 To names.Length - 1
                    If dateColumns.Contains(names(i).Trim.ToUpperInvariant) Then dateValues.Add(i)
                Next
            End If

            ' One pass outside the quoted literals: #date# and ? are replaced, commas count the values.
            Dim cmd As New SqliteCommand(Connection.Sqlite)
            Dim translated As New Text.StringBuilder
            Dim valueIndex As Integer = 0
            Dim paramIndex As Integer = 0
            Dim pos As Integer = 0
            While pos < sql.Length
                Dim c As Char = sql(pos)
                Dim isDateValue As Boolean = pos >= valuesStart AndAlso dateValues.Contains(valueIndex)
                If c = "'"c Then
                    Dim close As Integer = pos + 1
                    While close < sql.Length AndAlso (sql(close) <> "'"c OrElse (close + 1 < sql.Length AndAlso sql(close + 1) = "'"c))
                        close += If(sql(close) = "'"c, 2, 1)
                    End While
                    Dim literal As String = sql.Substring(pos, Math.Min(close + 1, sql.Length) - pos)
                    If isDateValue Then literal = "'" & JetDate(literal.Substring(1, literal.Length - 2).Replace("''", "'")) & "'"
                    translated.Append(literal)
                    pos = close + 1
                ElseIf c = "#"c AndAlso sql.IndexOf("#"c, pos + 1) > 0 Then
                    Dim close As Integer = sql.IndexOf("#"c, pos + 1)
                    translated.Append("'" & JetDate(sql.Substring(pos + 1, close - pos - 1)) & "'")
                    pos = close + 1
                Else
                    If c = "?"c Then
                        Dim value As Object = Parameters(paramIndex).Value
                        If isDateValue AndAlso TypeOf value Is String Then value = JetDate(CStr(value))
                        cmd.Parameters.AddWithValue("@p" & paramIndex, value)
                        translated.Append("@p" & paramIndex)
                        paramIndex += 1
                    Else
                        If c = ","c AndAlso pos >= valuesStart Then valueIndex += 1
                        translated.Append(c)
                    End If
                    pos += 1
                End If
            End While
            cmd.CommandText = translated.ToString
            Return cmd
        End Function

        ''' <summary>
        ''' A date as the program writes it (Date.ToString of the current culture) in the sortable form
        ''' the files keep; any other text is left as it is.
        ''' </summary>
        Private Shared Function JetDate(value As String) As String
            Dim d As Date
            If Date.TryParse(value, CultureInfo.CurrentCulture, DateTimeStyles.None, d) Then Return d.ToString("yyyy-MM-dd HH:mm:ss")
            Return value
        End Function
    End Class
End Namespace
