' Results entry in the main window's grid, through GridTest's own key handling.
Public Class GridTestTests

    ''' <summary>
    ''' After a new database's two rows, these fill grid rows 2 to 5: Push-ups (0 to 100 reps), the
    ''' Lifestyle header, Smoker (form 3) and Sit and reach (cm).
    ''' </summary>
    Private Function StartWithResults() As ZENROVIA.MainForm
        Dim main As ZENROVIA.MainForm = StartMain()
        AddTest(301, 3, "Push-ups", 0, "reps", 0, 100)
        AddTest(202, 4, "Lifestyle", Nothing)
        AddTest(302, 5, "Smoker", 3)
        AddTest(303, 6, "Sit and reach", 1, "cm")
        Return main
    End Function

    <Fact>
    Sub TypedScoreIsStoredAndArrowsSkipGroupHeaders()
        Dim main As ZENROVIA.MainForm = StartWithResults()
        With main.GridTest
            TypeResult(main.GridTest, 2, "25")
            Assert.Equal(25.0, CDbl(Scalar("SELECT Score FROM Tests WHERE Client = 1 AND Num = 301")))
            Assert.Equal("", .Rows(2).ErrorText)
            ' Down from row 2 passes over the header at row 3 to row 4, and Up comes back.
            Press(main.GridTest, Keys.Down)
            Assert.Equal(4, .CurrentRow.Index)
            Press(main.GridTest, Keys.Up)
            Assert.Equal(2, .CurrentRow.Index)
        End With
        main.Close()
    End Sub

    <Fact>
    Sub TabGoesToMissingOrOutOfRangeResultsAndWraps()
        Dim main As ZENROVIA.MainForm = StartWithResults()
        AddTest(304, 7, "Posture", 4)
        With main.GridTest
            TypeResult(main.GridTest, 5, "12")
            TypeResult(main.GridTest, 2, "150")
            ' 150 is above Push-ups' high limit of 100, so the row gets an error text.
            Assert.NotEqual("", .Rows(2).ErrorText)
            ' From row 2, Tab stops at rows 4 and 6, which hold no result, and passes over row 5,
            ' which holds 12. It then wraps to row 0, and Shift+Tab wraps back to 6.
            Press(main.GridTest, Keys.Tab)
            Assert.Equal(4, .CurrentRow.Index)
            Press(main.GridTest, Keys.Tab)
            Assert.Equal(6, .CurrentRow.Index)
            Press(main.GridTest, Keys.Tab)
            Assert.Equal(0, .CurrentRow.Index)
            Press(main.GridTest, Keys.Shift Or Keys.Tab)
            Assert.Equal(6, .CurrentRow.Index)
            ' Shift alone, before the Tab, reaches the observation row; the timer closes a note dialog should it open.
            Dim passedOn As Boolean
            MessagesShownBy(Sub() passedOn = Not Press(main.GridTest, Keys.ShiftKey Or Keys.Shift), "")
            Assert.True(passedOn)
            Press(main.GridTest, Keys.Shift Or Keys.Tab)
            Assert.Equal(4, .CurrentRow.Index)
        End With
        main.Close()
    End Sub

    <Fact>
    Sub YesNoTestTakesTheFirstLetter()
        Dim main As ZENROVIA.MainForm = StartWithResults()
        With main.GridTest
            ' Row 4 is Smoker, form 3, whose entry is set from the first letter typed.
            .CurrentCell = .Rows(4).Cells(1)
            .BeginEdit(False)
            Press(main.GridTest, Keys.Y)
            Assert.Equal("Yes", .EditingControl.Text)
            Press(main.GridTest, Keys.N)
            Assert.Equal("No", .EditingControl.Text)
        End With
        main.Close()
    End Sub

    <Fact>
    Sub NumberTestTakesDigitsOnlyAndArrowsFollowTheOption()
        Dim main As ZENROVIA.MainForm = StartWithResults()
        With main.GridTest
            .CurrentCell = .Rows(2).Cells(1)
            ' Press returns True when the grid swallows the key: a letter is refused, while a
            ' digit and the minus sign go on to the cell.
            Assert.True(Press(main.GridTest, Keys.A))
            Assert.False(Press(main.GridTest, Keys.D5))
            Assert.False(Press(main.GridTest, Keys.OemMinus))
            ' Left is swallowed only while this option of the shared options form is checked, so
            ' the option is unchecked again for later tests.
            ZENROVIA.My.MyProject.Forms.MainOptionsForm.MathSignOption.Checked = True
            Assert.True(Press(main.GridTest, Keys.Left))
            ZENROVIA.My.MyProject.Forms.MainOptionsForm.MathSignOption.Checked = False
        End With
        main.Close()
    End Sub

End Class
