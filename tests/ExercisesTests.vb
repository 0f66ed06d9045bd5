' Exercises, through the Exercises form as the main window's menu opens it.
Public Class ExercisesTests

    ''' <summary>
    ''' The tests use the Tag to choose what the form opens on: an empty string for a new exercise,
    ''' or a stored Num to reopen one. Show rather than ShowDialog lets the test go on while the
    ''' form is open.
    ''' </summary>
    Private Function OpenExercise(ByVal tag As Object) As ZENROVIA.Exercises
        Dim f As New ZENROVIA.Exercises
        f.Tag = tag
        f.Show()
        Return f
    End Function

    ''' <summary>
    ''' Fills every field that a save needs, so a test can clear just one. The first test reads back
    ''' muscle boxes Check0 and Check3 and label items 0 and 2.
    ''' </summary>
    Private Function NewExercise(ByVal name As String) As ZENROVIA.Exercises
        Dim f = OpenExercise("")
        f.TextExerciseName.Text = name
        f.TextDescription.Text = "Lie on the bench"
        f.ComboLevel.SelectedIndex = 2
        f.ComboModality.SelectedIndex = 0
        f.ComboEquipment.Text = "Barbell"
        CType(f.GroupBoxMuscules.Controls("Check0"), CheckBox).Checked = True
        CType(f.GroupBoxMuscules.Controls("Check3"), CheckBox).Checked = True
        f.CheckedListLabels.SetItemChecked(0, True)
        f.CheckedListLabels.SetItemChecked(2, True)
        Return f
    End Function

    <Fact>
    Sub NewExerciseIsStoredListedAndReopened()
        Dim main As ZENROVIA.MainForm = StartMain()
        NewExercise("Bench press").ButtonSave.PerformClick()
        Dim num = Scalar("SELECT Num FROM Exercises WHERE English = 'Bench press'")
        ' Checked muscle boxes 0 and 3 are stored as " 0 3 ". Labels are stored as one digit per
        ' item, 1 where checked, so items 0 and 2 give "1010".
        Assert.Equal(" 0 3 ", Scalar("SELECT Muscles FROM Exercises").ToString)
        Assert.Equal("1010", Scalar("SELECT XLabels FROM Exercises").ToString)
        main.FillMenus()
        ' After the menus are refilled, the new exercise is expected as the second menu item, with
        ' its Num as Tag.
        Assert.Equal(num, main.MenuExercises.DropDownItems(1).Tag)
        Dim f = OpenExercise(num)
        Assert.Equal("Bench press", f.TextExerciseName.Text)
        Assert.Equal(2, f.ComboLevel.SelectedIndex)
        Assert.Equal("Barbell", f.ComboEquipment.Text)
        Assert.True(CType(f.GroupBoxMuscules.Controls("Check3"), CheckBox).Checked)
        Assert.Equal({0, 2}, f.CheckedListLabels.CheckedIndices.Cast(Of Integer).ToArray)
        f.TextExerciseName.Text = "Incline press"
        f.ButtonSave.PerformClick()
        Assert.Equal("Incline press", Scalar("SELECT English FROM Exercises WHERE Num = " & num))
        ' The rename updates the row that was opened by its Num, so the count stays at one.
        Assert.Equal(1, CInt(Scalar("SELECT COUNT(*) FROM Exercises")))
        f = OpenExercise("")
        f.ComboEquipment.SelectedIndex = 0
        ' A new form's equipment list must now offer the saved "Barbell" as its first entry.
        Assert.Equal("Barbell", f.ComboEquipment.Text)
        f.Close()
        main.Close()
    End Sub

    <Fact>
    Sub CtrlSaveImportsAFolderOfPictures()
        Dim main As ZENROVIA.MainForm = StartMain()
        Dim folder As String = IO.Path.Combine(main.dataDir, "import")
        IO.Directory.CreateDirectory(folder)
        For Each name In {"Lunge.png", "Squat.png", "Push.up.png"}
            Using picture As New Bitmap(4, 4) : picture.Save(IO.Path.Combine(folder, name)) : End Using
        Next
        Dim f = NewExercise("")
        f.Activate()
        ' xdotool holds Ctrl down for the whole display, so the form sees the modifier during the
        ' click. The Finally lets the key up even when the assertion fails.
        Process.Start("xdotool", "keydown ctrl").WaitForExit()
        Application.DoEvents()
        Try
            ' The folder path answers the folder browser that the save opens, and exactly one
            ' message box is expected.
            Assert.Single(MessagesShownBy(Sub() f.ButtonSave.PerformClick(), folder))
        Finally
            Process.Start("xdotool", "keyup ctrl").WaitForExit()
        End Try
        ' Names are cut at the file name's first dot, so "Push.up.png" becomes "Push", whose
        ' picture is then looked for by its Num.
        Dim num = Scalar("SELECT Num FROM Exercises WHERE English = 'Push'")
        Assert.Equal(3, CInt(Scalar("SELECT COUNT(*) FROM Exercises WHERE English IN ('Lunge', 'Squat', 'Push')")))
        Assert.True(IO.File.Exists(main.dataDir & "Exercises" & IO.Path.DirectorySeparatorChar & num.ToString))
        main.Close()
    End Sub

    <Fact>
    Sub LevelModalityAndAFreshNameAreRequired()
        Dim main As ZENROVIA.MainForm = StartMain()
        NewExercise("Squat").ButtonSave.PerformClick()
        Dim f = NewExercise("Lunge")
        f.ComboLevel.SelectedIndex = -1
        ' Not run through MessagesShownBy, so a message box here would block the test; only the
        ' red label marks the missing level.
        f.ButtonSave.PerformClick()
        Assert.Equal(Color.Red, f.LabelLevel.ForeColor)
        f.ComboLevel.SelectedIndex = 1
        f.ComboModality.SelectedIndex = -1
        f.ButtonSave.PerformClick()
        Assert.Equal(Color.Red, f.LabelModality.ForeColor)
        f.ComboModality.SelectedIndex = 1
        f.TextExerciseName.Text = "SQUAT"
        ' A name that differs from a stored one only in case is refused with the "Invalid entry"
        ' caption.
        Assert.Equal({"Invalid entry"}, MessagesShownBy(Sub() f.ButtonSave.PerformClick()))
        Assert.Equal(1, CInt(Scalar("SELECT COUNT(*) FROM Exercises")))
        main.Close()
    End Sub

    <Fact>
    Sub FifthLabelIsRefused()
        StartMain()
        Dim f = NewExercise("Row")
        f.CheckedListLabels.Items.Add("kgs")
        ' Items 0 and 2 come from NewExercise, so checking 1 and 3 makes four; checking the fifth
        ' must bring one message and stay undone.
        f.CheckedListLabels.SetItemChecked(1, True)
        f.CheckedListLabels.SetItemChecked(3, True)
        Assert.Single(MessagesShownBy(Sub() f.CheckedListLabels.SetItemChecked(4, True)))
        Assert.Equal(4, f.CheckedListLabels.CheckedItems.Count)
        f.Close()
    End Sub

    <Fact>
    Sub NewExerciseNumAvoidsTakenNumbers()
        StartMain()
        ' Takes every Num from 1 to 31767, so each of the twenty reads of NewExerciseNum must give
        ' a number above that range.
        Scalar("WITH RECURSIVE n(x) AS (SELECT 1 UNION ALL SELECT x + 1 FROM n WHERE x < 31767) INSERT INTO Exercises (Num) SELECT x FROM n")
        Dim f = OpenExercise("")
        For i As Integer = 1 To 20
            Assert.True(CInt(Member(f, "NewExerciseNum")) > 31767)
        Next
        f.Close()
    End Sub

End Class
