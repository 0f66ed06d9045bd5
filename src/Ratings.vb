' Edits the Ratings table of a SQL Server CE database through the grid GridT, where column 0 holds
' RatingID, column 1 RatingNum and column 2 the rating text. Loading fills the grid, and adding or
' deleting rows only changes the grid. An empty ID marks a row that is not yet in the database,
' and a hidden row is a pending delete. Save turns each row into a DELETE, INSERT or UPDATE and
' then closes the form, while Cancel closes without writing anything.
Imports System.Data.SqlServerCe

Public Class Ratings

    Private Sub ButtonSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonSave.Click
        Dim commande As SqlCeCommand
        commande = MainForm.conn.CreateCommand()
        Dim otherLanguage As Boolean
        ' When the current language column is named "Language", updates write that column;
        ' otherwise they write English.
        otherLanguage = MainForm.curLanguage.Equals("Language")

        For Each ligne As DataGridViewRow In GridT.Rows
            ' A hidden row with no ID was added and deleted before saving, so the database has
            ' nothing to remove.
            If ligne.Visible = False AndAlso ligne.Cells(0).Value.ToString.Length = 0 Then
                Continue For
            End If
            ' One command is reused for every row, so the previous row's parameters must be
            ' cleared first.
            commande.Parameters.Clear()
            If (ligne.Visible = False AndAlso ligne.Cells(0).Value.ToString.Length > 0) Then
                'delete
                commande.CommandText = "DELETE Ratings WHERE RatingID = @RatingID"
                commande.Parameters.AddWithValue("@RatingID", CInt(ligne.Cells(0).Value))
            ElseIf (ligne.Cells(0).Value.ToString.Length = 0) Then 'new
                commande.CommandText = "INSERT Ratings (RatingID, RatingNum, English, Language) VALUES (@RatingID, @RatingNum, @English, @Language)"
                ' Each insert runs before the next row asks for an ID, so later probes see IDs
                ' already taken in this save. The text fills both the English and Language
                ' columns.
                commande.Parameters.AddWithValue("@RatingID", RandomRatingID())
                commande.Parameters.AddWithValue("@RatingNum", CInt(ligne.Cells(1).Value))
                commande.Parameters.AddWithValue("@English", ligne.Cells(2).Value.ToString)
                commande.Parameters.AddWithValue("@Language", ligne.Cells(2).Value.ToString)
            Else 'update
                If otherLanguage = True Then
                    commande.CommandText = "UPDATE Ratings SET " +
                                    "RatingNum = @RatingNum, " +
                                    "Language = @Text " +
                                    "WHERE RatingID = @RatingID"
                Else
                    commande.CommandText = "UPDATE Ratings SET " +
                                    "RatingNum = @RatingNum, " +
                                    "English = @Text " +
                                    "WHERE RatingID = @RatingID"
                End If
                commande.Parameters.AddWithValue("@RatingNum", CInt(ligne.Cells(1).Value))
                commande.Parameters.AddWithValue("@Text", ligne.Cells(2).Value.ToString)
                commande.Parameters.AddWithValue("@RatingID", CInt(ligne.Cells(0).Value))
            End If
            commande.ExecuteNonQuery()
        Next ligne
        commande.Dispose()
        commande = Nothing

        Me.Close()
    End Sub

    Private Sub ButtonCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonCancel.Click

        Me.Close()
    End Sub

    Private Sub Ratings_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Dim command As SqlCeCommand
        ' The third column is the one named by curLanguage, so column 2 of the grid shows the text
        ' in the current language.
        command = New SqlCeCommand("SELECT RatingID, RatingNum, " + MainForm.curLanguage + " FROM Ratings ORDER BY RatingNum", MainForm.conn)
        Dim tabRes As SqlCeDataReader = command.ExecuteReader
        command.Dispose()

        Dim tab As String()
        With tabRes
            While tabRes.Read
                tab = New String() {tabRes(0).ToString, _
                                    tabRes(1).ToString, _
                                    tabRes(2).ToString}
                GridT.Rows.Add(CType(tab, Object()))
            End While
        End With
        tabRes.Dispose()
        tabRes = Nothing
        GridT.CancelEdit() ' Mono's combo editor, opened before the grid shows, would blank the first rating
    End Sub

    Private Sub ButtonNewRating_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonNewRating.Click
        Dim tab As String()
        ' The empty ID tells ButtonSave_Click to insert this row, and RatingNum starts at "0".
        tab = New String() {String.Empty, _
                            "0", _
                            My.Resources.newRating}
        With GridT
            .Rows.Add(CType(tab, Object()))
            .CurrentCell = .Item(1, .RowCount - 1)
            .CancelEdit() ' as in Ratings_Load: Mono would blank the new rating
            .Focus()
        End With
    End Sub

    Private Sub ButtonDeleteRating_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonDeleteRating.Click
        With GridT
            If Not .CurrentRow Is Nothing Then
                Dim index As Integer = .CurrentRow.Index
                ' The row is hidden, not removed, so that its RatingID is still there for the
                ' DELETE at save time.
                .Rows(index).Visible = False
                ' Selection moves up one row. Hiding row 3 selects row 2's RatingNum cell if row 2
                ' is visible. Hiding row 0 leaves index 0, which is now hidden, so no cell is set.
                If index > 0 Then
                    index -= 1
                End If
                If .Rows(index).Visible Then
                    .CurrentCell = .Item(1, index)
                End If
            End If
            .Focus()
        End With
    End Sub

    ''' <summary>
    ''' Picks random candidates from 50 to 254, since the upper bound of Next is exclusive. Each
    ''' candidate is looked up on the primary key index until one has no matching row.
    ''' </summary>
    Private Function RandomRatingID() As Short
        Dim commande As SqlCeCommand
        commande = New SqlCeCommand("Ratings", MainForm.conn)
        Dim aleatoire As Random
        aleatoire = New Random

        With commande
            .CommandType = CommandType.TableDirect
            .IndexName = "PK_Ratings"

            Dim p As Integer
            Dim inDB As Object
            Do
                p = aleatoire.Next(50, 255)
                ' The Match range limits the scan to the key equal to p, so ExecuteScalar returns
                ' Nothing only when that ID is free.
                .SetRange(DbRangeOptions.Match, New Object() {p}, Nothing)
                inDB = .ExecuteScalar
            Loop While Not inDB Is Nothing
            commande.Dispose()
            commande = Nothing
            Return p
        End With
    End Function
End Class
