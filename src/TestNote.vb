' Edits the note of the current test row in MainForm's grid and the shared list of notes for the
' object whose number is taken from MainForm.rP. Loading fills the list from rP column 11 and the
' text box from rTests column 7. Saving writes the note to rTests, stores the joined list in Prop,
' reopens rP on Prop's Position index, then moves the grid onward.
Imports System.Data.SqlServerCe

Public Class TestNote

    ''' <summary>
    ''' Read once when the form is created, so the UPDATE targets the rP record current at that
    ''' moment.
    ''' </summary>
    Dim num As Integer = CInt(MainForm.rP(0))

    Private Sub ButtonSave_Click(ByVal sender As Object, ByVal e As EventArgs) Handles _
    ButtonSave.Click
        Dim note As String = TextNote.Text.Trim
        With MainForm
            .GridTest.EndEdit()
        ' сохраняем замечание
            If (note.Length > 0) Then
                .rTests.SetString(7, note)
                ' New notes go to the top of the list; a note already present is not added again.
                If Not ListNotes.Items.Contains(note) Then ListNotes.Items.Insert(0, note)
            Else
                ' An empty trimmed note is stored as DBNull rather than as an empty string.
                .rTests.SetValue(7, DBNull.Value)
            End If
            .rTests.Update()
            .GridTest.CurrentRow.Cells(3).Value = .SetNoteField
            ' сохраним замечания в этом объекте
            Dim command As New SqlCeCommand("UPDATE Prop SET Notes = @Notes WHERE Num = @Num", MainForm.conn)
            ' перепишем из ListNotes в массив
            Dim aNotes(ListNotes.Items.Count - 1) As String
            For i As Integer = 0 To ListNotes.Items.Count - 1
                aNotes(i) = ListNotes.Items(i).ToString
            Next
            ' параметры
            command.Parameters.Add("Notes", SqlDbType.NVarChar).Value = String.Join(vbCrLf, aNotes)
            command.Parameters.Add("Num", SqlDbType.Int).Value = num
            ' запросом пробуем обновить запись
            command.ExecuteNonQuery()

            ' а теперь перечитаем итоги 
            command.CommandType = CommandType.TableDirect
            ' закрытие курсора и освобождение ресурсов
            .rP.Close() : .rP.Dispose()
            command.CommandText = "Prop"
            command.IndexName = "Position"
            ' установка текущей записи в DataReader осуществляется при его открытии
            .rP = command.ExecuteReader()
            command.Dispose()
            ' переход к тому же номеру строки (строка впереди, за счет
            ' того что объект TestNote вызывается без режима проверок)
            Dim index As Integer = .GridTest.CurrentRow.Index
            ' Skips read-only rows and rows with error text; past the last row it jumps to row 1
            ' unchecked, e.g. current 4 of 6 rows, row 5 read-only gives 6, so index 1.
            Do
                index += 1
                If index >= .GridTest.RowCount Then index = 1 : Exit Do
            Loop While .GridTest.Rows(index).ReadOnly OrElse _
            .GridTest.Rows(index).ErrorText.Length > 0
            .GridTest.CurrentCell = .GridTest.Rows(index).Cells(1)
        End With
        Me.Close()
    End Sub

    Private Sub TestNote_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        Dim notes As String = MainForm.rP(11).ToString
        ' vbCrLf converts to its first character, so this splits on the carriage return and Trim
        ' drops the leftover line feed; an empty field gives one empty item.
        For Each s As String In notes.Split(vbCrLf)
            ListNotes.Items.Add(s.Trim)
        Next
        ' не забыть отменить выделение
        ListNotes.SelectedIndex = -1
        TextNote.Text = MainForm.rTests(7).ToString
    End Sub

    Private Sub ButtonDelete_Click(ByVal sender As Object, ByVal e As EventArgs) Handles _
    ButtonDelete.Click
        ListNotes.Items.RemoveAt(ListNotes.SelectedIndex)

    End Sub

    Private Sub ListNotes_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles _
    ListNotes.MouseDoubleClick
        ' Selection has already copied the item into TextNote, so a double-click saves that note.
        ButtonSave.PerformClick()
    End Sub


    Private Sub ListNotes_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles _
    ListNotes.SelectedIndexChanged
        ButtonDelete.Enabled = ListNotes.SelectedIndex > -1
        TextNote.Text = ListNotes.Text
    End Sub

End Class
