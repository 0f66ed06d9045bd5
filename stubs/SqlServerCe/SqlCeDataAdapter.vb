' Stand-in for SQL Server Compact (System.Data.SqlServerCe): an adapter that fills a DataTable from its
' select command and writes the table's inserts, updates and deletes back by primary key.
Imports Mono.Data.Sqlite

Namespace System.Data.SqlServerCe

    ''' <summary>
    ''' Fill returns the table's whole row count, where the library returns the number of rows it
    ''' added. Update skips a changed row whose command is not set, where the library throws. It
    ''' also raises no concurrency error when an update or delete changes no row, which the library
    ''' does.
    ''' </summary>
    Public Class SqlCeDataAdapter
        Public Property SelectCommand As SqlCeCommand
        Public Property InsertCommand As SqlCeCommand
        Public Property UpdateCommand As SqlCeCommand
        Public Property DeleteCommand As SqlCeCommand

        Public Sub New(ByVal selectCommandText As String, ByVal connection As SqlCeConnection)
            SelectCommand = New SqlCeCommand(selectCommandText, connection)
        End Sub

        Public Function Fill(ByVal table As DataTable) As Integer
            table.Merge(SelectCommand.Fill())
            table.AcceptChanges()
            Return table.Rows.Count
        End Function

        ''' <summary>Each changed row runs the builder's command for its state; @c n is column n's value, @o n its original.</summary>
        Public Function Update(ByVal table As DataTable) As Integer
            Dim count As Integer
            For Each row As DataRow In table.Rows
                Dim cmd As SqlCeCommand = Nothing
                Select Case row.RowState
                    Case DataRowState.Added : cmd = InsertCommand
                    Case DataRowState.Modified : cmd = UpdateCommand
                    Case DataRowState.Deleted : cmd = DeleteCommand
                End Select
                If cmd Is Nothing Then Continue For
                cmd.Parameters.Clear()
                For Each column As DataColumn In table.Columns
                    If row.RowState <> DataRowState.Deleted Then cmd.Parameters.AddWithValue("@c" & column.Ordinal, row(column))
                    If row.RowState <> DataRowState.Added Then cmd.Parameters.AddWithValue("@o" & column.Ordinal, row(column, DataRowVersion.Original))
                Next
                count += cmd.ExecuteNonQuery()
            Next
            table.AcceptChanges()
            Return count
        End Function
    End Class

    Public Class SqlCeCommandBuilder
        Public Property DataAdapter As SqlCeDataAdapter

        Private ReadOnly Property Select_ As SqlCeCommand
            Get
                Return DataAdapter.SelectCommand
            End Get
        End Property

        Private Function Columns() As String()
            Return Select_.Fill().Columns.Cast(Of DataColumn).Select(Function(c) c.ColumnName).ToArray
        End Function

        Private Function KeyTerms() As String
            Dim all As String() = Columns()
            Return String.Join(" AND ", Select_.IndexColumns().Select(Function(k) k & " = @o" & Array.IndexOf(all, k)))
        End Function

        Public Function GetInsertCommand() As SqlCeCommand
            Dim all As String() = Columns()
            Return New SqlCeCommand("INSERT INTO " & Select_.CommandText & " (" & String.Join(", ", all) & ") VALUES (" &
                String.Join(", ", all.Select(Function(c, i) "@c" & i)) & ")", Select_.Connection)
        End Function

        Public Function GetUpdateCommand() As SqlCeCommand
            Return New SqlCeCommand("UPDATE " & Select_.CommandText & " SET " &
                String.Join(", ", Columns().Select(Function(c, i) c & " = @c" & i)) & " WHERE " & KeyTerms(), Select_.Connection)
        End Function

        Public Function GetDeleteCommand() As SqlCeCommand
            Return New SqlCeCommand("DELETE FROM " & Select_.CommandText & " WHERE " & KeyTerms(), Select_.Connection)
        End Function
    End Class

End Namespace
