' Test definitions, through the Tests form (and its Ratings and Composite dialogs) as the main window opens them.
Public Class TestsFormTests

    ''' <summary>The main window on a database that holds three ratings and the test Push-ups (301).</summary>
    Private Function StartWithRatings() As ZENROVIA.MainForm
        ' Ratings are inserted straight into the database, and the main window is then started
        ' again on the same dataDir so it reads them; Push-ups is added after that.
        Dim main As ZENROVIA.MainForm = StartMain()
        Scalar("INSERT INTO Ratings VALUES (60, 0, 'Poor', 'Faible'), (61, 1, 'Fair', 'Passable'), (62, 2, 'Good', 'Bon')")
        main = StartMain(main.dataDir)
        AddTest(301, 3, "Push-ups", 0, "reps")
        Return main
    End Function

    ''' <summary>
    ''' A Tag of Nothing opens a new test, an Integer opens that test by number, and a negative
    ''' value gives a position for a new test; GroupBoxQ is set before Show so the form opens as a
    ''' questionnaire.
    ''' </summary>
    Private Function OpenTest(ByVal tag As Object, Optional ByVal questionnaire As Boolean = False) As ZENROVIA.Tests
        Dim f As New ZENROVIA.Tests
        f.Tag = tag
        f.GroupBoxQ.Visible = questionnaire
        f.Show()
        Return f
    End Function

    ''' <summary>An item of one of the form's menus, clicked.</summary>
    Private Sub Pick(ByVal f As ZENROVIA.Tests, ByVal handler As String, ByVal sender As Object, ByVal item As ToolStripItem)
        Member(f, handler, sender, New ToolStripItemClickedEventArgs(item))
    End Sub

    ''' <summary>
    ''' Clicking a rating label through R_Click picks which of R0, R1 and R2 the menu fills, and the
    ''' menu item is then looked up by the rating's ID as its key.
    ''' </summary>
    Private Sub Rate(ByVal f As ZENROVIA.Tests, ByVal label As Label, ByVal ratingID As String)
        Member(f, "R_Click", label, EventArgs.Empty)
        Pick(f, "ContextMenuStripRatings_ItemClicked", f.ContextMenuStripRatings, f.ContextMenuStripRatings.Items(ratingID))
    End Sub

    ''' <summary>The Ratings dialog, opened from the R0 label's menu, handed to the steps.</summary>
    Private Sub EditRatings(ByVal f As ZENROVIA.Tests, ByVal steps As Action(Of ZENROVIA.Ratings))
        ' The Edit item is reached only after a rating label is clicked; WithDialog runs that
        ' click and hands the Ratings dialog it opens to the steps.
        Member(f, "R_Click", f.R0Label, EventArgs.Empty)
        WithDialog(Of ZENROVIA.Ratings)(Sub() Pick(f, "ContextMenuStripRatings_ItemClicked", f.ContextMenuStripRatings, f.ToolStripMenuEditRatings), steps)
    End Sub

    Private Function TabTexts(ByVal f As ZENROVIA.Tests) As String()
        Return f.AgeTabs.TabPages.Cast(Of TabPage).Select(Function(t) t.Text).ToArray
    End Function

    ''' <summary>
    ''' Any message shown during the save, such as "Invalid entry", fails the test.
    ''' </summary>
    Private Sub Save(ByVal f As ZENROVIA.Tests)
        Assert.Empty(MessagesShownBy(Sub() f.ButtonSave.PerformClick()))
    End Sub

    <Fact>
    Sub NewTestIsSavedWithNormsAndFormulaAndReopened()
        Dim main As ZENROVIA.MainForm = StartWithRatings()
        Dim f = OpenTest(Nothing)
        f.TextName.Text = "Step test"
        f.TextUnits.Text = "ml/kg"
        f.NumericUpDownDecimals.Value = 1
        f.TextLow.Text = "10"
        f.TextHigh.Text = "90"
        Rate(f, f.R0Label, "60")
        Rate(f, f.R1Label, "61")
        Rate(f, f.R2Label, "62")
        ' Answering "40" to the age prompt adds a second age band, which gives the two tabs "Ages
        ' <40" and ">= 40".
        MessagesShownBy(Sub() f.ButtonAgePlus.PerformClick(), "40")
        f.M0TextBox.Text = "-"
        ' "-" is not a number, so validating the norms shows "Invalid entry".
        Assert.Equal({"Invalid entry"}, MessagesShownBy(Sub() f.ValidateChildren()))
        ' These values go to the new 40 band, with F0 at 25; the first tab then gets M0 35 and M1
        ' 45 and no F0, which matches the stored "0 35.0 45.0 | 40 30.0 40.0 25.0".
        f.M0TextBox.Text = "30" : f.M1TextBox.Text = "40" : f.F0TextBox.Text = "25"
        f.ValidateChildren()
        f.AgeTabs.SelectedIndex = 0
        f.M0TextBox.Text = "35" : f.M1TextBox.Text = "45"
        f.ValidateChildren()
        ' The formula is built in pieces: the client menu adds [Kilograms], " / " is typed, and
        ' the second item of the test menu is a group whose drop-down holds tests keyed by number.
        f.ButtonFormulaMaleClient.PerformClick()
        Pick(f, "ContextMenuStripTestsClients_ItemClicked", f.ContextMenuStripClients, f.Kilograms)
        f.Formula0.SelectedText = " / "
        f.ButtonFormulaMaleTest.PerformClick()
        Dim group = CType(f.ContextMenuStripTests.Items(1), ToolStripMenuItem)
        Pick(f, "ContextMenuStripTestsClients_ItemClicked", group, group.DropDownItems("301"))
        Assert.Equal("[Kilograms] / [Push-ups]", f.Formula0.Text)
        Save(f)
        Dim num = f.Tag
        ' The form shows names while the stored Formula0 uses numbers ([301]); Position 4 follows
        ' Push-ups at 3, and Low and High keep the one decimal asked for.
        Assert.Equal("4 1 ml/kg 10.0 90.0 60 61 62 [Kilograms] / [301]", Scalar("SELECT Position || ' ' || Form || ' ' || Units || ' ' || Low || ' ' || High || ' ' || R0 || ' ' || R1 || ' ' || R2 || ' ' || Formula0 FROM Prop WHERE English = 'Step test'"))
        Assert.Equal("0 35.0 45.0 | 40 30.0 40.0 25.0", Scalar("SELECT group_concat(Age || ' ' || M0 || ' ' || M1 || IFNULL(' ' || F0, ''), ' | ') FROM Norms WHERE Num = " & num))
        ' Reopening by number turns [301] back into [Push-ups] and shows each rating label as its
        ' number and English name.
        f = OpenTest(CInt(num))
        Assert.Equal("Step test", f.TextName.Text)
        Assert.Equal("1 Fair", f.R1Label.Text)
        Assert.Equal("[Kilograms] / [Push-ups]", f.Formula0.Text)
        Assert.Equal({"Ages <40", ">= 40"}, TabTexts(f))
        Assert.Equal("35", f.M0TextBox.Text)
        f.Close()
        main.Close()
    End Sub

    <Fact>
    Sub NewTestAfterAGivenTestMovesTheLaterTestsDown()
        Dim main As ZENROVIA.MainForm = StartMain()
        AddTest(301, 3, "Push-ups", 0, "reps")
        ' The Tag is minus one more than the index of test 200 in PanelTests; if 200 stands at
        ' index 0 the Tag is -1, and the new test goes right after it.
        Dim f = OpenTest(-(main.PanelTests.Controls.IndexOfKey("200") + 1))
        f.TextName.Text = "Waist"
        Save(f)
        ' Waist takes position 2, after Body composition, and Fitness and Push-ups each move down
        ' by one.
        Assert.Equal("1 Body composition|2 Waist|3 Fitness|4 Push-ups", Scalar("SELECT group_concat(Position || ' ' || English, '|') FROM (SELECT * FROM Prop ORDER BY Position)"))
        main.Close()
    End Sub

    <Fact>
    Sub QuestionnaireIsSavedAndReopened()
        Dim main As ZENROVIA.MainForm = StartMain()
        Dim f = OpenTest(Nothing, True)
        f.TextName.Text = "Stress"
        ' With three questions, validation builds the question rows; two clicks on plus and one on
        ' minus leave a single extra response, 1c, on the question shown.
        f.TextQTotal.Text = "3"
        f.ValidateChildren()
        f.ButtonResponsePlus.PerformClick()
        f.ButtonResponsePlus.PerformClick()
        f.ButtonResponseMinus.PerformClick()
        ' Cells are given as row then column: row 2 (1c) gets 3 male points and the text "Often";
        ' after switching to question 2, row 1 (2b) gets 2 female points.
        TypeCell(f.GridQ, 2, 2, "3")
        TypeCell(f.GridQ, 2, 4, "Often")
        f.ComboQNum.SelectedIndex = 1
        TypeCell(f.GridQ, 1, 3, "2")
        Save(f)
        Dim num = f.Tag
        ' Units are saved as "points" even though none were typed.
        Assert.Equal("points", Scalar("SELECT Units FROM Prop WHERE Num = " & num))
        Assert.Equal("1a 0.0 0.0 |1b 0.0 0.0 |1c 3.0 0.0 Often|2a 0.0 0.0 |2b 0.0 2.0 |3a 0.0 0.0 |3b 0.0 0.0 ", Scalar("SELECT group_concat(QNum || Letter || ' ' || Male || ' ' || Female || ' ' || English, '|') FROM (SELECT * FROM Q ORDER BY QNum, Letter)"))
        f = OpenTest(CInt(num))
        Assert.True(f.GroupBoxQ.Visible)
        Assert.Equal("3", f.TextQTotal.Text)
        Assert.Equal("Often", f.GridQ.Rows(2).Cells(4).Value)
        ' Lowering the total to 1 asks for confirmation, answered OK, and the save keeps only the
        ' rows of question 1.
        f.TextQTotal.Text = "1"
        MessagesAnsweredOkBy(Sub() f.ValidateChildren())
        Save(f)
        Assert.Equal("1", Scalar("SELECT group_concat(DISTINCT QNum) FROM Q"))
        main.Close()
    End Sub

    <Fact>
    Sub RatingsAreAddedChangedAndDeletedInTheRatingsDialog()
        Dim main As ZENROVIA.MainForm = StartWithRatings()
        Dim f = OpenTest(Nothing)
        Rate(f, f.R0Label, "60")
        EditRatings(f, Sub(d)
            ' The new rating comes in as row 3 and is given number 4 and the name "Excellent"; row
            ' 0 is renamed, and row 1 (Fair, ID 61) is selected and deleted.
            d.ButtonNewRating.PerformClick()
            TypeCell(d.GridT, 3, 1, "4")
            TypeCell(d.GridT, 3, 2, "Excellent")
            TypeCell(d.GridT, 0, 2, "Very poor")
            d.GridT.CurrentCell = d.GridT(1, 1)
            d.ButtonDeleteRating.PerformClick()
            d.ButtonSave.PerformClick()
        End Sub)
        Assert.Equal("0 Very poor|2 Good|4 Excellent", Scalar("SELECT group_concat(RatingNum || ' ' || English, '|') FROM (SELECT * FROM Ratings ORDER BY RatingNum)"))
        Assert.Equal(6, f.ContextMenuStripRatings.Items.Count)
        ' The R0 label, which holds rating 60, shows the renamed rating after the dialog closes.
        Assert.Equal("0  Very poor", f.R0Label.Text)
        f.Close()
        main.Close()
    End Sub

    <Fact>
    Sub FirstRatingIsSavedFromNewUntouched()
        Dim main As ZENROVIA.MainForm = StartMain()
        Dim f = OpenTest(Nothing)
        EditRatings(f, Sub(d)
            d.ButtonNewRating.PerformClick()
            d.GridT.EndEdit() ' as the click on Save leaves the cell
            d.ButtonSave.PerformClick()
        End Sub)
        ' With no ratings in the table, the untouched new row is saved as number 0 under the
        ' resource's default name.
        Assert.Equal("0 " & ZENROVIA.My.Resources.newRating, Scalar("SELECT group_concat(RatingNum || ' ' || English) FROM Ratings"))
        f.Close()
        main.Close()
    End Sub

    <Fact>
    Sub AverageRatingsFormulaIsBuiltFromTheCheckedTestsAndWeights()
        Dim main As ZENROVIA.MainForm = StartMain()
        AddTest(301, 3, "Push-ups", 0, "reps")
        AddTest(302, 4, "Sit-ups", 0, "reps")
        AddTest(303, 5, "Plank", 0, "s")
        ' Only Push-ups and Sit-ups get a rating in R0, yet the dialog lists all three tests.
        Scalar("UPDATE Prop SET R0 = 1 WHERE Num < 303")
        Dim f = OpenTest(Nothing)
        WithDialog(Of ZENROVIA.Composite)(Sub() Pick(f, "ContextMenuStripFunctions_ItemClicked", f.ContextMenuStripFunctions, f.AverageRatings),
                                          Sub(d)
                                              Assert.Equal(3, d.GridT.RowCount)
                                              ' Row 1 (Push-ups) is checked by a click on column
                                              ' 0; weights typed in columns 2 and 3 go to Formula0
                                              ' and Formula1, and the checked test with no weight
                                              ' typed in column 3 gets *1 there.
                                              Member(d, "GridT_CellClick", d.GridT, New DataGridViewCellEventArgs(0, 1))
                                              TypeCell(d.GridT, 1, 2, "2")
                                              TypeCell(d.GridT, 2, 3, "3")
                                              d.ButtonCompositeSave.PerformClick()
                                          End Sub)
        Assert.Equal("AverageRatings:([Push-ups]*2)", f.Formula0.Text)
        Assert.Equal("AverageRatings:([Push-ups]*1, [Sit-ups]*3)", f.Formula1.Text)
        WithDialog(Of ZENROVIA.Composite)(Sub() Pick(f, "ContextMenuStripFunctions_ItemClicked", f.ContextMenuStripFunctions, f.AverageRatings),
                                          Sub(d)
                                              ' Reopening reads the weights back out of both
                                              ' formulas, and Cancel leaves them unchanged.
                                              Assert.Equal({"2", "1", "3"}, {d.GridT(2, 1).Value, d.GridT(3, 1).Value, d.GridT(3, 2).Value})
                                              d.ButtonCompositeCancel.PerformClick()
                                          End Sub)
        f.TextName.Text = "Strength"
        Save(f)
        ' On save, test names in the formula are stored as their numbers.
        Assert.Equal("AverageRatings:([301]*1, [302]*3)", Scalar("SELECT Formula1 FROM Prop WHERE English = 'Strength'"))
        main.Close()
    End Sub

    <Fact>
    Sub FormulaNamesAndNumbersRoundTripWithUnitsOnARepeatedName()
        Dim main As ZENROVIA.MainForm = StartMain()
        AddTest(301, 3, "Heart rate", 0, "bpm")
        AddTest(302, 4, "Heart rate", 0, "%max")
        AddTest(303, 5, "Push-ups", 0, "reps")
        Dim f = OpenTest(Nothing)
        ' Two tests share the name "Heart rate", so each name carries its units to tell them
        ' apart; [Age] and the unknown [999] pass through unchanged in both directions.
        Dim nums = "([301] - [302]) / [303] + [Age] + [999]"
        Dim names = "([Heart rate bpm] - [Heart rate %max]) / [Push-ups] + [Age] + [999]"
        Assert.Equal(names, Member(f, "FormulaToName", nums))
        Assert.Equal(nums, Member(f, "FormulaToNum", names))
        f.Close()
        main.Close()
    End Sub

    <Fact>
    Sub AComparisonWithoutIfMakesAYesNoTest()
        Dim main As ZENROVIA.MainForm = StartMain()
        AddTest(301, 3, "Push-ups", 0, "reps")
        Dim f = OpenTest(Nothing)
        f.TextName.Text = "Fit"
        f.TextUnits.Text = "reps"
        f.TextLow.Text = "1"
        ' A comparison with no If makes a yes/no test: it is stored with Form 3, and Units and Low
        ' are saved as NULL even though they were typed.
        f.Formula0.Text = "[Push-ups] > 20"
        Save(f)
        Assert.Equal("3 - - [301] > 20", Scalar("SELECT Form || ' ' || IFNULL(Units, '-') || ' ' || IFNULL(Low, '-') || ' ' || Formula0 FROM Prop WHERE English = 'Fit'"))
        main.Close()
    End Sub

    <Fact>
    Sub DuplicateNameAndSelfReferenceAreRefused()
        Dim main As ZENROVIA.MainForm = StartMain()
        AddTest(301, 3, "Push-ups", 0, "reps")
        Dim f = OpenTest(Nothing)
        ' Names are compared without regard to case, so "push-ups" is refused; a formula that
        ' refers to the test's own name is refused next.
        f.TextName.Text = "push-ups"
        f.TextUnits.Text = "reps"
        Assert.Equal({"Invalid entry"}, MessagesShownBy(Sub() f.ButtonSave.PerformClick()))
        f.TextName.Text = "Sit-ups"
        f.Formula1.Text = "2 * [Sit-ups]"
        Assert.Equal({"Invalid entry"}, MessagesShownBy(Sub() f.ButtonSave.PerformClick()))
        Assert.Equal(3L, Scalar("SELECT COUNT(*) FROM Prop"))
        Assert.Equal(DialogResult.None, f.DialogResult) ' a refusal leaves the dialog open
        Dim letter As New KeyPressEventArgs("x"c)
        ' A letter typed into a norm box is marked as handled, so it is kept out of the box.
        Member(f.M0TextBox, "OnKeyPress", letter)
        Assert.True(letter.Handled)
        Assert.False(f.IsDisposed)
        f.Formula1.Text = ""
        ' "1.2.3" is not a number, so a message is shown and the form stays open.
        f.TextLow.Text = "1.2.3"
        Assert.NotEmpty(MessagesShownBy(Sub() f.ButtonSave.PerformClick()))
        Assert.False(f.IsDisposed)
        f.TextLow.Text = "1"
        Save(f)
        ' Once saved there are four rows, the new test takes position 4 after Push-ups, and Low is
        ' stored as 1.0.
        Assert.Equal("4 4 1.0", Scalar("SELECT COUNT(*) || ' ' || MAX(Position) || ' ' || (SELECT Low FROM Prop WHERE English = 'Sit-ups') FROM Prop"))
        main.Close()
    End Sub

    <Fact>
    Sub AgeTabsAreLabelledByTheirBands()
        Dim main As ZENROVIA.MainForm = StartMain()
        AddTest(301, 3, "Push-ups", 0, "reps")
        ' With norm rows at ages 0, 20, 30 and 40, the first tab reads "<20", the middle tabs run
        ' to one below the next band, and the last reads ">= 40".
        Scalar("INSERT INTO Norms (Num, Age) VALUES (301, 0), (301, 20), (301, 30), (301, 40)")
        Dim f = OpenTest(301)
        Assert.Equal({"Ages <20", "20 - 29", "30 - 39", ">= 40"}, TabTexts(f))
        f.Close()
        main.Close()
    End Sub

End Class
