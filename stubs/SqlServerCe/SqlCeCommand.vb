' Stand-in for SQL Server Compact (System.Data.SqlServerCe): commands run on SQLite. SQL Compact's
' forms that SQLite lacks are rewritten; TableDirect reads a table in the order of one of its indexes.
Imports System.Text.RegularExpressions
Imports Mono.Data.Sqlite

Namespace System.Data.SqlServerCe

    Public Class SqlCeParameter
        Public Property ParameterName As String
        Public Property SqlDbType As SqlDbType
        Public Property Size As Integer
        Public Property Value As Object

        Public Sub New(ByVal name As String, ByVal type As SqlDbType)
            ParameterName = name
            SqlDbType = type
        End Sub
    End Class

    Public Class SqlCeParameterCollection
        Inherits ObjectModel.Collection(Of SqlCeParameter)

        Public Overloads Function Add(ByVal name As String, ByVal type As SqlDbType, Optional ByVal size As Integer = 0) As SqlCeParameter
            Dim p As New SqlCeParameter(name, type) With {.Size = size}
            Add(p)
            Return p
        End Function

        Public Function AddWithValue(ByVal name As String, ByVal value As Object) As SqlCeParameter
            Dim p As SqlCeParameter = Add(name, SqlDbType.Variant)
            p.Value = value
            Return p
        End Function

        ''' <summary>By name, with or without the leading @.</summary>
        Default Public Overloads ReadOnly Property Item(ByVal name As String) As SqlCeParameter
            Get
                Return Me.First(Function(p) String.Equals(p.ParameterName.TrimStart("@"c), name.TrimStart("@"c), StringComparison.OrdinalIgnoreCase))
            End Get
        End Property
    End Class

    Public Class SqlCeCommand
        Implements IDisposable

        Public Property CommandText As String
        Public Property CommandType As CommandType = CommandType.Text
        Public Property Connection As SqlCeConnection
        Public Property IndexName As String
        Public ReadOnly Property Parameters As New SqlCeParameterCollection
        Private rangeKeys As Object()

        Public Sub New(ByVal commandText As String, Optional ByVal connection As SqlCeConnection = Nothing)
            Me.CommandText = commandText
            Me.Connection = connection
        End Sub

        ''' <summary>Limits a TableDirect read to the rows whose leading index columns equal the keys.</summary>
        Public Sub SetRange(ByVal options As DbRangeOptions, ByVal startData As Object(), ByVal endData As Object())
            ' Only the start keys are used here, as equality on the leading index columns; options
            ' and endData are ignored, whereas SQL Compact applies the range options and the end
            ' keys.
            rangeKeys = startData
        End Sub

        Public Function ExecuteNonQuery() As Integer
            Using cmd As SqliteCommand = ToSqlite()
                Return cmd.ExecuteNonQuery()
            End Using
        End Function

        ''' <summary>The first column of the first row, or Nothing when there is none.</summary>
        Public Function ExecuteScalar() As Object
            Dim table As DataTable = Fill()
            If table.Rows.Count = 0 Then Return Nothing
            Return table.Rows(0)(0)
        End Function

        Public Function ExecuteReader() As SqlCeDataReader
            Return New SqlCeDataReader(Fill(), IndexColumns())
        End Function

        ''' <summary>
        ''' The options argument is ignored in this stub, unlike SQL Compact, where it chooses
        ''' whether the result set is scrollable, updatable or sensitive.
        ''' </summary>
        Public Function ExecuteResultSet(ByVal options As ResultSetOptions) As SqlCeResultSet
            Return New SqlCeResultSet(Fill(), IndexColumns(), Me)
        End Function

        ''' <summary>
        ''' Dispose does nothing in this stub, whereas SQL Compact's SqlCeCommand releases its
        ''' resources here.
        ''' </summary>
        Public Sub Dispose() Implements IDisposable.Dispose
        End Sub

        ''' <summary>Rows of the command, read whole; Mono.Data.Sqlite types them by the schema's declared types.</summary>
        Friend Function Fill() As DataTable
            Dim table As New DataTable
            Using cmd As SqliteCommand = ToSqlite(), adapter As New SqliteDataAdapter(cmd)
                adapter.Fill(table)
            End Using
            Return table
        End Function

        ''' <summary>The columns of IndexName: PK_Table is the table's primary key, other names are schema indexes.</summary>
        Friend Function IndexColumns() As String()
            If CommandType <> CommandType.TableDirect Then Return New String() {}
            Dim columns As New List(Of String)
            Dim pragma As String = If(String.IsNullOrEmpty(IndexName) OrElse IndexName.Equals("PK_" & CommandText, StringComparison.OrdinalIgnoreCase),
                "PRAGMA table_info(" & CommandText & ")", "PRAGMA index_info(" & IndexName & ")")
            Using cmd As New SqliteCommand(pragma, Connection.Inner), reader As SqliteDataReader = cmd.ExecuteReader()
                Dim keyed As New SortedList(Of Long, String)
                While reader.Read()
                    If pragma.StartsWith("PRAGMA table_info") Then
                        If CLng(reader("pk")) > 0 Then keyed.Add(CLng(reader("pk")), reader("name").ToString)
                    Else
                        keyed.Add(CLng(reader("seqno")), reader("name").ToString)
                    End If
                End While
                columns.AddRange(keyed.Values)
            End Using
            Return columns.ToArray
        End Function

        Private Function ToSqlite() As SqliteCommand
            Dim cmd As New SqliteCommand(String.Empty, Connection.Inner)
            If CommandType = CommandType.TableDirect Then
                Dim keys As String() = IndexColumns()
                Dim sql As String = "SELECT * FROM " & CommandText
                If rangeKeys IsNot Nothing AndAlso rangeKeys.Length > 0 Then
                    Dim terms As New List(Of String)
                    For i As Integer = 0 To rangeKeys.Length - 1
                        terms.Add(keys(i) & " = @k" & i)
                        cmd.Parameters.AddWithValue("@k" & i, rangeKeys(i))
                    Next
                    sql &= " WHERE " & String.Join(" AND ", terms)
                End If
                If keys.Length > 0 Then sql &= " ORDER BY " & String.Join(", ", keys)
                cmd.CommandText = sql
            Else
                cmd.CommandText = Rewrite(CommandText)
                For Each p As SqlCeParameter In Parameters
                    cmd.Parameters.AddWithValue("@" & p.ParameterName.TrimStart("@"c), Plain(p.Value))
                Next
            End If
            Return cmd
        End Function

        ''' <summary>SQL Compact's INSERT without INTO, DELETE without FROM, CONVERT, SPACE and + joining text.</summary>
        Friend Shared Function Rewrite(ByVal sql As String) As String
            sql = Regex.Replace(sql, "^\s*INSERT\s+(?!INTO\b)", "INSERT INTO ", RegexOptions.IgnoreCase)
            sql = Regex.Replace(sql, "^\s*DELETE\s+(?!FROM\b)", "DELETE FROM ", RegexOptions.IgnoreCase)
            Dim joined As String = Regex.Replace(sql, "CONVERT\(\s*n?(var)?char\(\d+\)\s*,\s*([^)]+)\)", "CAST($2 AS TEXT)", RegexOptions.IgnoreCase)
            joined = Regex.Replace(joined, "SPACE\((\d+)\)", Function(m) "'" & Space(CInt(m.Groups(1).Value)) & "'", RegexOptions.IgnoreCase)
            If joined <> sql Then joined = joined.Replace(" + ", " || ")
            Return joined
        End Function

        ''' <summary>Values of System.Data.SqlTypes are unwrapped.</summary>
        Friend Shared Function Plain(ByVal value As Object) As Object
            If TypeOf value Is SqlTypes.INullable Then
                If CType(value, SqlTypes.INullable).IsNull Then Return DBNull.Value
                Return value.GetType().GetProperty("Value").GetValue(value, Nothing)
            End If
            Return If(value, DBNull.Value)
        End Function
    End Class

End Namespace
