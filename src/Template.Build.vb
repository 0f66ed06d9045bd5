' Builds a Word document from the sections and tests laid out on the form, then stores the chosen
' tests as a named group in the TestGroups table. The handler first opens Test.dot and records
' which rows of its first table hold which markers. It then clears that document and inserts a
' base document. For each section panel it appends a page, and for each control it inserts a table
' template filled from the MainForm.rP and MainForm.rRatings records. While it works, it builds a
' space-separated token list in tests, and at the end that list replaces any earlier TestGroups
' row with the same name.
Option Compare Text
Imports ZENROVIA.MainForm
Imports System.Data.SqlServerCe
Imports System.Text
Imports System.Globalization.CultureInfo

Partial Public Class Template
    Inherits System.Windows.Forms.Form

    Private Sub MenuBuild_ItemClicked(
                                     ByVal sender As Object,
                                    ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs)
        ' Any runtime error jumps to err_, which shows the message and resumes at the next
        ' statement, so one failing step, such as a missing template file, does not stop the rest
        ' of the build.
        On Error GoTo err_

        If e.ClickedItem.Name.Length = 0 Then Exit Sub
        ' If() picks the parent item when the clicked item is in a submenu, so disposing its Owner
        ' removes the top strip rather than only the dropdown.
        Call If(e.ClickedItem.OwnerItem, e.ClickedItem).Owner.Dispose() ' the whole Build menu, also from Append

        Dim CellsCount, InterpretationInd, DescriptionInd, ZeroInd, n1Ind, slot, num, wordIndex As Integer
        Dim language As String
        Dim ctrl As Control
        Dim trPosition As Single
        Dim tests As StringBuilder
        Dim Cmd As SqlCeCommand
        Dim dropRow() As Boolean
        Dim name, Title, startupDir, templateDir As String

        Title = MainForm.CleanTitle(TextTemplateName.Text.Trim)
        startupDir = My.Application.Info.DirectoryPath & "\"
        templateDir = MainForm.dataDir & "Template"

        ' A .dot item takes its title from the menu text and needs no name in the box; otherwise
        ' an empty cleaned name stops the build and highlights the box.
        If e.ClickedItem.Name.EndsWith(".dot") Then
            Title = e.ClickedItem.Text.Trim
        ElseIf Title.Length = 0 Then
            MsgBox(My.Resources.enterName, , ButtonBuild.Text)
            TextTemplateName.BackColor = Color.Yellow
            TextTemplateName.Focus()
            Exit Sub
        End If

        ' When OpenWord returns True the handler stops before w or mainDoc is used.
        If Me.OpenWord(My.Computer.FileSystem.CombinePath(templateDir, "Test.dot"), Title & ".dot") Then Exit Sub

        w.visible = True
        w.screenupdating = True

        ' String.Equals compares ordinally, so Option Compare Text does not affect it. The suffix
        ' " F" or " E", leading space included, is appended to the HeightWeight and HeartRates
        ' file names, and " F" also selects the F variant of the base document.
        If MainForm.curLanguage.Equals("Language") Then
            mainDoc.HyphenateCaps = False
            language = " F"
            Me.curLanguage = "Language"
        Else
            mainDoc.HyphenateCaps = True
            language = " E"
            Me.curLanguage = "English"
        End If
        tests = New StringBuilder
        ReDim dropRow(20)

        ' Each section panel holds three fixed controls besides its entries, hence the -3, and
        ' group boxes add their children. The +10 on the maximum covers the one step each of the
        ' ten sections takes in the main loop.
        For Each curControl In PanelMain.Controls
            CellsCount += (curControl.Controls.Count - 3)
            For Each ctrl In curControl.Controls
                If TypeOf ctrl Is GroupBox Then
                    CellsCount += ctrl.Controls.Count
                End If
            Next
        Next

        Prog.Maximum = CellsCount + 10
        Prog.Show()
        Prog.Update()

        ' The markers are found once in the opened Test.dot, and every Test table inserted later
        ' comes from Test.dot, so the same row indices are used for each one. Because of the
        ' ElseIf order, a row containing "description" is never taken for another marker.
        ' trPosition keeps the fifth tab stop of the row two above ~n1, which is the width the
        ' rating tabs are later spread over.
        For Each row In mainDoc.Range().Tables.Item(1).Rows
            With row.Cells(2).Range.Text
                If .Contains("description") Then
                    DescriptionInd = row.Index

                ElseIf .Contains("~interpretation") Then
                    InterpretationInd = row.Index

                ElseIf .Contains(" 0") Then
                    ZeroInd = row.Index

                ElseIf .Contains("~n1") Then
                    n1Ind = row.Index
                    trPosition = row.Previous.Previous.Cells(2).Range.Paragraphs(1).TabStops(5).Position
                End If
            End With
        Next

        ' Resizing to row count N gives indices 0 to N, one flag per 1-based Word row, before the
        ' template body is cleared.
        ReDim Preserve dropRow(mainDoc.Range().Tables.Item(1).Rows.Count)
        mainDoc.Range.Delete()

        If e.ClickedItem.Name.EndsWith(".dot") Then
            mainDoc.Range.InsertFile(e.ClickedItem.Name)
        Else

            ' For example, item "Summary.doc" in a " F" build loads templateDir\SummaryF.doc.
            name = e.ClickedItem.Name.Split("."c)(0)
            If language = " F" Then name &= "F"
            mainDoc.Range.InsertFile(My.Computer.FileSystem.CombinePath(templateDir, name & ".doc"))
            If e.ClickedItem.Name.Equals("CoverPage.doc") Then mainDoc.PageSetup.DifferentFirstPageHeaderFooter = True
        End If

        ' Panels are visited from index 9 down to 0. An empty panel, holding only its three fixed
        ' controls, ends the loop only when it is index 0 or the next panel is also empty, so a
        ' single empty panel between filled ones still gets its page.
        For i = 9 To 0 Step -1

            Prog.Value += 1
            curControl = PanelMain.Controls(i)

            If curControl.Controls.Count = 3 Then
                If i = 0 OrElse PanelMain.Controls(i - 1).Controls.Count = 3 Then Exit For
            End If
            curRange = mainDoc.Range.Paragraphs.Last.Range

            ' Every section after the first one visited starts with NewPage.doc, and on a
            ' cover-page build the first one does too. Its ~Section placeholder takes the title
            ' from the text box named "Text" plus the panel name from its eighth character on. The
            ' final 1 replaces only the first match.
            If i < 9 OrElse e.ClickedItem.Name.Equals("CoverPage.doc") Then
                curRange.InsertFile(startupDir & "NewPage.doc")
                curRange.Paragraphs.Item(1).Range.Find.Execute("~Section", , , , , , , , , curControl.Controls("Text" & curControl.Name.Substring(7)).Text, 1)

            End If

            ' For example, i = 9 gives "Section_j" and i = 0 gives "Section_a".
            AddBookmark("Section_" & Chr(97 + i), curRange)

            ' Replacing the spaces in the section title with Chr(189) keeps the title a single
            ' token after its "np" prefix.
            tests.Append("np" & curControl.Controls("Text" & curControl.Name.Substring(7)).Text.Replace(Space(1), Chr(189)) & Space(1))

            ' Starting at Count-4 skips the three fixed controls left out of the count above.
            For t = curControl.Controls.Count - 4 To 0 Step -1

                Prog.Value += 1
                ctrl = curControl.Controls(t)

                If TypeOf ctrl Is GroupBox Then
                    If ctrl.Controls.Count = 0 Then Continue For
                    ' The first two tag letters choose the file in the startup folder: HW in an "
                    ' E" build loads "HeightWeight E.doc", while other prefixes load, for example,
                    ' TL.doc. The table just inserted is the document's last.
                    name = ctrl.Tag.Substring(0, 2)

                    Select Case name
                        Case "HW" : name = "HeightWeight" & language
                        Case "HR", "HM" : name = "HeartRates" & language
                    End Select

                    tests.Append(ctrl.Tag & Space(1))
                    With mainDoc.Range
                        .Find.ClearFormatting()
                        .InsertParagraphAfter()
                        .Paragraphs.Last.Range.InsertFile(startupDir & name & ".doc")

                        curTable = .Tables.Item(.Tables.Count)
                    End With

                    name = String.Empty
                    ' CellsCount is reused as a countdown, so child names are gathered from the
                    ' last index to the first, both for the fill routine and for tests; "* " then
                    ' closes the group in tests.
                    CellsCount = ctrl.Controls.Count - 1
                    While CellsCount >= 0
                        Prog.Value += 1
                        name &= ctrl.Controls(CellsCount).Name & Space(1)
                        tests.Append(ctrl.Controls(CellsCount).Name & Space(1))
                        CellsCount -= 1
                    End While

                    Select Case ctrl.Tag.Substring(0, 2)
                        Case "TL" : FillTL(name.Trim.Split(), ctrl.Tag.Substring(2, 1))
                        Case "TC" : FillTC(name.Trim.Split(), ctrl.Tag.Substring(2, 1))
                        Case "TR" : FillTR(name.Trim.Split(), True)
                        Case "TS" : FillTR(name.Trim.Split(), False)
                        Case "TP" : FillTP(name.Trim.Split(), ctrl.Tag.Substring(2, 1))
                        Case "HR", "HM"

                            ' Because Tag is an Object, this comparison is late-bound and follows
                            ' Option Compare Text, so a tag of exactly "hr" in any case starts at
                            ' 90% and any other tag at 80%. Columns run from the last down to 3,
                            ' each 5 points below the last column, and a number already in a cell
                            ' becomes the new base. For example, five columns with tag HM give
                            ' 80%, 75% and 70% in columns 5, 4 and 3.
                            Dim baseWidth As Single = IIf(ctrl.Tag = "hr", 0.9, 0.8)
                            Dim columnCount As Integer = curTable.Columns.Count

                            curRow = curTable.Rows.First
                            For col = columnCount To 3 Step -1
                                With curRow.Cells.Item(col).Range.Words.Item(1)
                                    If IsNumeric(.Text) Then baseWidth = CInt(.Text) / 100

                                    .Text = Format(baseWidth - ((columnCount - col) * 0.05), "0%")
                                End With
                            Next

                            Me.AddBookmark(ctrl.Tag, curTable.Cell(3, 3).Range)
                    End Select

                    tests.Append("* ")
                Else

                    tests.Append(ctrl.Name & Space(1))


                    ' The record key is the 1-based position of the control with the same name in
                    ' MainForm.PanelTests. Column 4 chooses the template: 4 gives Observation, 3
                    ' gives Question, and anything else gives Test.
                    MainForm.rP.Seek(DbSeekOptions.FirstEqual, MainForm.PanelTests.Controls.IndexOfKey(ctrl.Name) + 1)
                    MainForm.rP.Read()

                    Select Case MainForm.rP.Item(4)
                        Case 4 : name = "Observation"
                        Case 3 : name = "Question"
                        Case Else : name = "Test"
                    End Select

                    With mainDoc.Range
                        .Find.ClearFormatting()
                        .InsertParagraphAfter()
                        .Paragraphs.Last.Range.InsertFile(templateDir & "\" & name & ".dot")
                        curTable = .Tables.Item(.Tables.Count)
                    End With

                    ' Replace mode 2 replaces every match, using the column named by curLanguage.
                    curTable.Range.Find.Execute("name", , , , , , , , , MainForm.rP.Item(curLanguage).ToString, 2)
                    ' Observation and Question tables get only the name and a bookmark such as
                    ' "Question_12_Table"; rows are dropped only from Test tables.
                    If MainForm.rP.Item(4) >= 3 Then
                        AddBookmark(name & "_" & MainForm.rP.Item(0) & "_Table", curTable.Range)
                    Else
                        curTable.Range.Find.Execute("units", , , , , , , , , MainForm.rP.Item(5).ToString, 2)
                        If MainForm.rP.Item(curLanguage & "Des").ToString.Length > 0 Then curTable.Cell(DescriptionInd, 2).Range.Text = MainForm.rP.Item(curLanguage & "Des")

                        ' Flags mark template rows to drop when the test has no description, no
                        ' interpretation text or no ratings. The zero row and the three rows ending at n1
                        ' go together.
                        dropRow(DescriptionInd) = (MainForm.rP.Item(curLanguage & "Des").ToString.Length = 0)
                        dropRow(InterpretationInd) = (MainForm.rP.Item(curLanguage & "0").ToString.Length = 0)
                        dropRow(ZeroInd) = MainForm.rP.IsDBNull(12)
                        dropRow(n1Ind) = dropRow(ZeroInd)
                        dropRow(n1Ind - 1) = dropRow(ZeroInd)
                        dropRow(n1Ind - 2) = dropRow(ZeroInd)

                        If Not MainForm.rP.IsDBNull(12) Then

                            curRow = curTable.Rows(ZeroInd)
                            num = 4
                            ' Rating slots run from 4 down to 0 so that deleting words never
                            ' shifts the word positions of slots still to be handled. A slot
                            ' reads column 12+slot; in the zero row its label is word 2*(slot+1)
                            ' and its coloured marker is the word before. For example, slot 2 uses
                            ' words 6 and 5.
                            For slot = 4 To 0 Step -1

                                wordIndex = ((slot + 1) * 2)

                                ' A slot is shown only when its column is non-null and its key is
                                ' found in rRatings. The label then gets the rating text padded
                                ' with non-breaking spaces, and both the marker word and the
                                ' slot's word in the row two above ~n1 take colors(column 1).
                                If Not MainForm.rP.IsDBNull(slot + 12) AndAlso (MainForm.rRatings.Seek(DbSeekOptions.FirstEqual, MainForm.rP.Item(slot + 12))) Then
                                    MainForm.rRatings.Read()
                                    curRow.Cells(2).Range.Words(wordIndex).Text = Chr(160) & MainForm.rRatings.Item(curLanguage) & Chr(160) & Chr(160) & Chr(160) & Chr(160)
                                    curRow.Cells(2).Range.Words(wordIndex - 1).Font.Color = MainForm.colors(CInt(MainForm.rRatings.Item(1)))

                                    curTable.Rows(n1Ind - 2).Cells(2).Range.Words(slot + 1).Shading.BackgroundPatternColor = MainForm.colors(CInt(MainForm.rRatings.Item(1)))

                                    Continue For
                                End If
                                ' num starts at 4 and loses one for each missing slot, so num + 1
                                ' slots remain.
                                num -= 1

                                ' Deleting the higher word first keeps the lower index valid for
                                ' the second delete; the ~n1-1 row follows the same order.
                                curRow.Cells(2).Range.Words(wordIndex).Delete()
                                curRow.Cells(2).Range.Words(wordIndex - 1).Delete()

                                'Delete Cell with TP and Text of TP
                                With curTable.Rows(n1Ind - 2)
                                    .Cells(2).Range.Words(slot + 1).Delete()
                                    .Cells(2).Range.Paragraphs(1).TabStops(slot).Clear()
                                End With

                                With curTable.Rows(n1Ind - 1)
                                    .Cells(2).Range.Words(wordIndex - 2).Delete()
                                    .Cells(2).Range.Words(wordIndex - 3).Delete()
                                    .Cells(2).Range.Paragraphs(1).TabStops(slot).Clear()
                                End With

                                'Delete Cell with text of TP
                                With curTable.Rows(n1Ind)
                                    ' In the ~n1 row the slot's placeholder is blanked, and then
                                    ' the word three from the end is removed.
                                    .Cells(2).Range.Find.Execute("~n" & slot.ToString, , , , , , , , , String.Empty, 2)
                                    wordIndex = .Cells(2).Range.Words.Count - 3
                                    .Cells(2).Range.Words(wordIndex).Delete()
                                    .Cells(2).Range.Paragraphs(1).TabStops(slot).Clear()
                                End With
                            Next

                            'Repair width of TP row
                            If num < 4 Then
                                ' The remaining tabs are spaced evenly up to trPosition in all
                                ' three rows. For example, two missing slots give num = 2, with
                                ' tabs at trPosition/3 and 2·trPosition/3.
                                For tabNo = 1 To num
                                    curTable.Rows(n1Ind - 2).Cells(2).Range.Paragraphs(1).TabStops(tabNo).Position = (trPosition / (num + 1)) * tabNo
                                    curTable.Rows(n1Ind - 1).Cells(2).Range.Paragraphs(1).TabStops(tabNo).Position = (trPosition / (num + 1)) * tabNo
                                    curTable.Rows(n1Ind).Cells(2).Range.Paragraphs(1).TabStops(tabNo).Position = (trPosition / (num + 1)) * tabNo
                                Next
                            End If
                        End If

                        ' Deleting from the bottom up keeps the lower flagged indices pointing at
                        ' the right rows, and indices beyond the table's row count are skipped.
                        ' Each Test record rewrites the same six flags, so no flag carries over
                        ' from one test to the next.
                        For rowIndex = dropRow.Length - 1 To 1 Step -1
                            If dropRow(rowIndex) AndAlso rowIndex <= curTable.Rows.Count Then curTable.Rows(rowIndex).Delete()
                        Next
                        AddBookmark("Test_" & MainForm.rP.Item(0) & "_Table", curTable.Range)
                        ' Record 166 also receives CHDRiskDetails.
                        If MainForm.rP.Item(0) = 166 Then CHDRiskDetails(startupDir, language)
                    End If
                End If
            Next
        Next

        ' Under Option Compare Text this <> comparison ignores case.
        If My.Application.Culture.ToString <> curCulture Then My.Application.ChangeCulture(curCulture)

        Prog.Hide()
        Prog.Value = 0

        ' The @Name parameter added for the DELETE is reused by the INSERT, so the new group
        ' replaces any earlier one stored under the title plus a backquote.
        Cmd = New SqlCeCommand("DELETE TestGroups WHERE Name=@Name", MainForm.conn)

        With Cmd
            .Parameters.Add("@Name", SqlDbType.NVarChar).Value = Title & "`"
            .ExecuteNonQuery()

            ' Padding with a space on each side leaves every token, the first and last included,
            ' bounded by spaces.
            .Parameters.Add("@Tests", SqlDbType.NVarChar).Value = Space(1) & tests.ToString.Trim & Space(1)
            .CommandText = "INSERT TestGroups (Name, Tests) VALUES (@Name, @Tests)"
            .ExecuteNonQuery()

        End With

        CloseWord(Title)
        curControl = Nothing
        Exit Sub

err_:
        MsgBox(Err.Description)
        Resume Next
    End Sub

End Class
