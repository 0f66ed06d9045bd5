' Building in Word (the stand-in): appraisal templates from a layout, resetting a shipped document and
' the exercise worksheet, as the Template and Worksheet forms do it; the saved files are read as text.
Public Class WordBuildTests

    ''' <summary>Opens a saved layout as the main window does, names it "Mine" and builds it with the given
    ''' first page (no message may be shown); returns the lines of the saved template.</summary>
    Private Function Build(ByVal main As ZENROVIA.MainForm, ByVal layout As String, ByVal firstPage As String) As String()
        ' The layout is joined to the name with Chr(183) and a closing backquote, as the main
        ' window does; the first-page file is passed as the clicked item's Text and Name.
        Dim t As New ZENROVIA.Template : t.Tag = layout & Chr(183) & "Mine`" : t.Show()
        Application.DoEvents()
        t.TextTemplateName.Text = "Mine"
        Dim menu As New ContextMenuStrip
        Dim item As ToolStripItem = menu.Items.Add(firstPage)
        item.Name = firstPage
        Assert.Empty(MessagesShownBy(Sub() Member(t, "MenuBuild_ItemClicked", menu, New ToolStripItemClickedEventArgs(item))))
        t.Close()
        ' The built template is read back as text from Template\Appraisal under the data folder.
        Return IO.File.ReadAllLines(IO.Path.Combine(main.dataDir, "Template", "Appraisal", "Mine.dot"))
    End Function

    Private Function Marks(ByVal lines As String()) As String()
        ' A bookmark line starts with "B ", and its second space-separated field is the bookmark's
        ' name.
        Return lines.Where(Function(l) l.StartsWith("B ")).Select(Function(l) l.Split(" "c)(1)).ToArray
    End Function

    ''' <summary>The rows of table n (from 1) of a saved document, each its cells' "width|text" joined by "; ".</summary>
    Private Function Rows(ByVal lines As String(), ByVal n As Integer) As List(Of String)
        ' Each line starting with "T" counts as a new table; within table n, "R" starts a row and
        ' "C" adds its text after the two-character prefix, so "C 76|Exercise" appends
        ' "76|Exercise; ", and a "P" line ends the table.
        Dim result As New List(Of String), table As Integer
        For Each line In lines
            If line.StartsWith("T") Then table += 1
            If table <> n Then Continue For
            If line.StartsWith("P") Then Exit For
            If line.StartsWith("R") Then result.Add("")
            If line.StartsWith("C") Then result(result.Count - 1) &= line.Substring(2) & "; "
        Next
        Return result
    End Function

    Private Function StartWithTests() As ZENROVIA.MainForm
        Dim main As ZENROVIA.MainForm = StartMain()
        AddTest(501, 3, "Push-ups", 0, "reps")
        AddTest(502, 4, "Curl-ups", 0, "reps")
        AddTest(503, 5, "Grip", 0, "kg")
        Return main
    End Function

    <Fact>
    Sub BuildSavesTheTemplateWithItsBookmarksAndItsLayout()
        Dim main = StartWithTests()
        Dim lines = Build(main, " npStrength" & Chr(189) & "tests 501 TL3 502 * HR npFlexibility TP+ 503 * ", "CoverPage.doc")
        ' Each section title is preceded by Chr(12), because the cover page comes first.
        Assert.Contains("P|" & Chr(12) & "Strength tests", lines)
        Assert.Contains("P|" & Chr(12) & "Flexibility", lines)
        Assert.Contains("C 108|Push-ups", lines)
        Assert.Contains("C 360|~score reps", lines)
        Assert.Contains("C 180|Grip", lines)
        Assert.Contains("C 90|90%", lines) ' the reserve formula's 80/85/90 %
        Assert.Subset(New HashSet(Of String)(Marks(lines)), New HashSet(Of String)({"Section_j", "Section_i", "Test_501_Table", "Score_502_Book", "HR", "ScorePast_503_Row"}))
        ' The stored layout gains " * " after HR, so the HR table is closed like the others.
        Assert.Equal(" npStrength" & Chr(189) & "tests 501 TL3 502 * HR  * npFlexibility TP+ 503 * ", Scalar("SELECT Tests FROM TestGroups WHERE Name = 'Mine`'"))
        ' Once the menus are refilled, the new template is listed by its name without the
        ' backquote.
        main.FillMenus()
        Assert.Contains("Mine", main.MenuTemplates.DropDownItems.Cast(Of ToolStripItem).Select(Function(i) i.Text))
    End Sub

    <Fact>
    Sub ResetReplacesTheDataFolderCopyWithTheShippedOne()
        Dim main = StartMain()
        Dim t As New ZENROVIA.Template : t.Tag = " " : t.Show()
        Application.DoEvents()
        Dim copy = IO.Path.Combine(main.dataDir, "Template", "CoverPage.doc")
        IO.File.WriteAllText(copy, "P|Mine")
        Dim reset As New ToolStripMenuItem("Reset")
        Dim item As ToolStripItem = reset.DropDownItems.Add("Cover page")
        item.Name = "CoverPage.doc"
        ' The Reset item is named by its file, and its text is what the confirmation shows;
        ' answering OK overwrites the data-folder copy with the file from the application folder.
        Assert.Equal({"Cover page"}, MessagesAnsweredOkBy(Sub() Member(t, "MenuTemplatesDelete_ItemClicked", reset, New ToolStripItemClickedEventArgs(item))))
        Assert.Equal(IO.File.ReadAllText(IO.Path.Combine(ZENROVIA.My.MyProject.Application.Info.DirectoryPath, "CoverPage.doc")), IO.File.ReadAllText(copy))
        t.Close()
    End Sub

    <Fact>
    Sub WorksheetBuildSavesItsTablesAsTheOptionsAsk()
        Dim main = StartMain()
        Dim f As New ZENROVIA.Worksheet : f.Show()
        f.TextName.Text = "Week 1"
        f.RadioColumnStyle.Checked = True
        f.NumericCols.Value = 5
        f.RadioLogOne.Checked = True
        f.NumericLogCols.Value = 3
        Assert.Empty(MessagesShownBy(Sub() f.ButtonBuild.PerformClick()))
        f.Close()
        Dim lines = IO.File.ReadAllLines(IO.Path.Combine(main.dataDir, "Template", "Program", "Week 1.dot"))
        ' With five columns asked, table 2 has a 76-wide label column plus five columns of 78.4
        ' each, 468 in all.
        Dim table = Rows(lines, 2)
        Assert.Equal(4, table.Count)
        Assert.Equal("76|Exercise; 78.4|~Name; 78.4|~Name; 78.4|~Name; 78.4|~Name; 78.4|~Name; ", table(1))
        Assert.Equal("76|Sets; 78.4|~Sets; 78.4|~Sets; 78.4|~Sets; 78.4|~Sets; 78.4|~Sets; ", table(3))
        ' Table 3 is one row of four cells, for the three log columns asked.
        Assert.Equal(4, Rows(lines, 3).Single.Split(";"c).Length - 1)
    End Sub

    <Fact>
    Sub RatingTableFillsTheColumnsOfTheGivenRatings()
        Dim main = StartWithTests()
        Scalar("INSERT INTO Ratings VALUES (60, 0, 'Poor', 'Faible'), (62, 2, 'Good', 'Bon')")
        Scalar("UPDATE Prop SET R0 = 60, R2 = 62 WHERE Num = 501")
        main = StartMain(main.dataDir)
        ' Only the ratings set on 501 (R0 and R2) fill columns, so the third and fourth cells of
        ' the first row read Poor and Good.
        Dim table = Rows(Build(main, " npScores TR 501 * ", "CoverPage.doc"), 1)
        Assert.Equal({"|Poor; ", "|Good; "}, table(0).Split(";"c).Skip(2).Take(2).Select(Function(c) c.Substring(c.IndexOf("|")) & "; "))
        ' The third row holds one "■" mark for each of the two rating columns.
        Assert.Equal(2, table(2).Split("■"c).Length - 1)
    End Sub

    <Fact>
    Sub AnEditedTestLayoutLosesItsLastRowWhenFlagged()
        Dim main = StartWithTests()
        Dim layout = IO.Path.Combine(main.dataDir, "Template", "Test.dot")
        Dim lines = IO.File.ReadAllLines(IO.Path.Combine(ZENROVIA.My.MyProject.Application.Info.DirectoryPath, "Test.dot")).ToList
        ' The edited Test.dot in the data folder's Template folder is the one this build uses, and
        ' its built template has no "~n1" line.
        lines.RemoveRange(lines.IndexOf("C 360|~comment") - 2, 3) ' the comment row: the rating rows end the table
        IO.File.WriteAllLines(layout, lines)
        Assert.DoesNotContain(Build(main, " npFirst 501 ", "CoverPage.doc"), Function(l) l.Contains("~n1"))
    End Sub

    <Fact>
    Sub ATakenBookmarkNameIsNumbered()
        Dim main = StartWithTests()
        ' Repeating "hr" numbers the taken names in turn: hr, hr_1, hr_2.
        Assert.Equal({"hr", "hr_1", "hr_2"}, Marks(Build(main, " npHeart hr hr hr ", "CoverPage.doc")).Where(Function(m) m.StartsWith("hr")))
    End Sub

    <Fact>
    Sub ColumnTableSharesTheWidthAmongItsColumns()
        Dim main = StartWithTests()
        Dim table = Rows(Build(main, " npScores TC3 501 502 * ", "CoverPage.doc"), 1)
        ' Both tests share one cell, joined by ", ", and the widths add up as 18 + 225 + 3 × 75 =
        ' 468.
        Assert.Equal({"18|; 225|Head; 75|; 75|; 75|; ", "18|; 225|Push-ups, Curl-ups; 75|; 75|; 75|; "}, table)
    End Sub

    <Fact>
    Sub WithoutCoverPageTheFirstSectionTakesNoNewPage()
        Dim main = StartWithTests()
        Dim lines = Build(main, " npFirst 501 npSecond 502 ", "ClientHeader.doc")
        Assert.Equal({"P|" & Chr(12) & "Second"}, lines.Where(Function(l) l.Contains(Chr(12)) OrElse l.Contains("First")))
        Assert.Equal("P 324|Client:" & vbTab & "Date:", lines(2))
    End Sub

End Class
