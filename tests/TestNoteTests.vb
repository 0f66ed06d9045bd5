' Notes on a result, through the note dialog as the results grid opens it.
Public Class TestNoteTests

    ''' <summary>
    ''' The dialog works on the grid's current cell, so the row is selected before it opens; Nothing
    ''' keeps whatever text the dialog loaded for that result.
    ''' </summary>
    Private Function NoteOn(ByVal main As ZENROVIA.MainForm, ByVal row As Integer, ByVal text As String) As ZENROVIA.TestNote
        main.GridTest.CurrentCell = main.GridTest.Rows(row).Cells(1)
        Dim note As New ZENROVIA.TestNote
        note.Show()
        If text IsNot Nothing Then note.TextNote.Text = text
        Return note
    End Function

    <Fact>
    Sub NoteIsSavedToTheResultAndTheTestList()
        Dim main As ZENROVIA.MainForm = StartMain()
        AddTest(303, 3, "Posture", 4)
        AddTest(301, 4, "Push-ups", 0, "reps")
        ' Push-ups (row 3) gets a result first, so after the note is saved on Posture (row 2) the
        ' current row can move on to it.
        TypeResult(main.GridTest, 3, "20")
        NoteOn(main, 2, "Rounded shoulders").ButtonSave.PerformClick()
        ' One save writes the note to the client's result, adds it to the test's Notes list in
        ' Prop and shows it in grid column 3.
        Assert.Equal("Rounded shoulders", Scalar("SELECT Note FROM Tests WHERE Client = 1 AND Num = 303"))
        Assert.StartsWith("Rounded shoulders", Scalar("SELECT Notes FROM Prop WHERE Num = 303").ToString)
        Assert.Equal("Rounded shoulders", main.GridTest.Rows(2).Cells(3).Value)
        Assert.Equal("", main.GridTest.Rows(2).ErrorText)
        Assert.Equal(3, main.GridTest.CurrentRow.Index)
        main.Close()
    End Sub

    <Fact>
    Sub EmptyNoteIsNullAndARepeatedNoteIsListedOnce()
        Dim main As ZENROVIA.MainForm = StartMain()
        AddTest(303, 3, "Posture", 4)
        AddTest(304, 4, "Gait", 4)
        NoteOn(main, 2, "Slouched").ButtonSave.PerformClick()
        Dim note As ZENROVIA.TestNote = NoteOn(main, 2, Nothing)
        Assert.Equal("Slouched", note.TextNote.Text)
        ' Picking "Slouched" again from the list and saving must not add a second "Slouched" line
        ' to Prop.Notes, whose lines are split on vbCr.
        note.ListNotes.SelectedIndex = 0
        note.ButtonSave.PerformClick()
        Assert.Single(Scalar("SELECT Notes FROM Prop WHERE Num = 303").ToString.Split(vbCr).Where(Function(n) n.Trim = "Slouched"))
        ' A note of only a space is saved as NULL rather than as blank text.
        NoteOn(main, 2, " ").ButtonSave.PerformClick()
        Assert.IsType(Of DBNull)(Scalar("SELECT Note FROM Tests WHERE Client = 1 AND Num = 303"))
        main.Close()
    End Sub

End Class
