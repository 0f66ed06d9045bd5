' Stand-in for SQL Server Compact (System.Data.SqlServerCe): readers over the rows that a command
' read, in index order, with Seek on the index's leading columns; result sets update their rows.
Imports System.ComponentModel
Imports Mono.Data.Sqlite

Namespace System.Data.SqlServerCe

    ''' <summary>
    ''' Readers and result sets walk rows already held in a table. Read moves a position. Seek sets
    ''' that position just before the first matching row, so the next Read returns that row. The
    ''' result set writes the current row back, matching on the key columns' original values. Close
    ''' and Dispose do nothing here, whereas the library's reader closes on them.
    ''' </summary>
    Public Class SqlCeDataReader
        Implements IDisposable

        Protected ReadOnly Table As DataTable
        Protected ReadOnly Keys As String()
        Protected Position As Integer = -1

        Friend Sub New(ByVal table As DataTable, ByVal keys As String())
            Me.Table = table
            Me.Keys = keys
        End Sub

        Public Function Read() As Boolean
            Position += 1
            Return Position < Table.Rows.Count
        End Function

        ''' <summary>Places the reader before the first row whose leading index columns equal the keys.</summary>
        Public Function Seek(ByVal options As DbSeekOptions, ByVal ParamArray keyValues As Object()) As Boolean
            For i As Integer = 0 To Table.Rows.Count - 1
                Dim row As DataRow = Table.Rows(i)
                If Enumerable.Range(0, keyValues.Length).All(Function(k) SameValue(row(Keys(k)), keyValues(k))) Then
                    Position = i - 1
                    Return True
                End If
            Next
            Return False
        End Function

        Private Shared Function SameValue(ByVal stored As Object, ByVal key As Object) As Boolean
            If IsNumeric(stored) AndAlso IsNumeric(key) Then Return CDbl(stored) = CDbl(key)
            Return String.Equals(stored.ToString, key.ToString, StringComparison.OrdinalIgnoreCase)
        End Function

        Default Public ReadOnly Property Item(ByVal ordinal As Integer) As Object
            Get
                Return Table.Rows(Position)(ordinal)
            End Get
        End Property

        Default Public ReadOnly Property Item(ByVal name As String) As Object
            Get
                Return Table.Rows(Position)(name)
            End Get
        End Property

        Public Function IsDBNull(ByVal ordinal As Integer) As Boolean
            Return Table.Rows(Position).IsNull(ordinal)
        End Function

        Public Sub Close()
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
        End Sub
    End Class

    Public Class SqlCeResultSet
        Inherits SqlCeDataReader
        Implements IListSource

        Private ReadOnly command As SqlCeCommand

        Friend Sub New(ByVal table As DataTable, ByVal keys As String(), ByVal command As SqlCeCommand)
            MyBase.New(table, keys)
            Me.command = command
        End Sub

        Public Sub SetString(ByVal ordinal As Integer, ByVal value As String)
            SetValue(ordinal, value)
        End Sub

        Public Sub SetValue(ByVal ordinal As Integer, ByVal value As Object)
            Table.Rows(Position)(ordinal) = SqlCeCommand.Plain(value)
        End Sub

        ''' <summary>Writes the current row back to its table by primary key.</summary>
        Public Sub Update()
            Dim row As DataRow = Table.Rows(Position)
            Using cmd As New SqliteCommand(String.Empty, command.Connection.Inner)
                Dim sets As New List(Of String), where As New List(Of String)
                For Each column As DataColumn In Table.Columns
                    sets.Add(column.ColumnName & " = @c" & column.Ordinal)
                    cmd.Parameters.AddWithValue("@c" & column.Ordinal, row(column))
                Next
                For k As Integer = 0 To Keys.Length - 1
                    where.Add(Keys(k) & " = @k" & k)
                    cmd.Parameters.AddWithValue("@k" & k, row(Keys(k), DataRowVersion.Original))
                Next
                cmd.CommandText = "UPDATE " & command.CommandText & " SET " & String.Join(", ", sets) & " WHERE " & String.Join(" AND ", where)
                cmd.ExecuteNonQuery()
            End Using
            row.AcceptChanges()
        End Sub

        Public ReadOnly Property ContainsListCollection As Boolean Implements IListSource.ContainsListCollection
            Get
                Return False
            End Get
        End Property

        Public Function GetList() As IList Implements IListSource.GetList
            Return Table.DefaultView
        End Function
    End Class

End Namespace
