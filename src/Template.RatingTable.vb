' Builds a document rating table from a set of tests, reading each test's record and its linked
' rating records through the SQL Server Compact readers held by MainForm. FillTR first gathers,
' for each of five rating columns, the distinct rating names used by any test. It then deletes the
' columns no test uses and spreads their freed width over the remaining cells. Finally it copies
' the table's last row as a template and fills one row per found test, adding a bookmark and
' colouring its rating cells. curTable must already point at the target table, and curRow and
' curRange are reused as working state.
Imports System.Data.SqlServerCe

Partial Public Class Template
    Inherits Form

    ''' <summary>
    ''' colType True selects the three-row layout with written column headers; False selects a
    ''' single row of paired cells.
    ''' </summary>
    Private Sub FillTR(ByRef testnums() As String, ByVal colType As Boolean)
        ' A failing statement shows its message and execution continues with the next one.
        On Error GoTo L1
        ' Slots 1 to 5 hold newline-separated names per column; an empty slot means no test uses
        ' that column.
        Dim ratings(5) As String
        Dim testnum As String
        Dim rowFilled As Boolean
        Dim i, j, a As Integer
        Dim freeWidth As Single

        For Each testnum In testnums
            ' The test record key is the position of the test's control in PanelTests plus one;
            ' fields 12 to 16 hold rating keys, and a null field 12 skips the test.
            If MainForm.rP.Seek(DbSeekOptions.FirstEqual, MainForm.PanelTests.Controls.IndexOfKey(testnum) + 1) = True Then
                If MainForm.rP.Read Then
                    If Not MainForm.rP.IsDBNull(12) Then
                        For i = 1 To 5
                            If Not MainForm.rP.IsDBNull(i + 11) Then
                                If MainForm.rRatings.Seek(DbSeekOptions.FirstEqual, MainForm.rP(i + 11)) = True Then
                                    If MainForm.rRatings.Read Then
                                        ' The Contains check keeps each name once, so two tests
                                        ' sharing rating X add X a single time.
                                        If String.IsNullOrEmpty(ratings(i)) OrElse Not ratings(i).Contains(CStr(MainForm.rRatings(curLanguage))) Then ratings(i) += MainForm.rRatings(curLanguage) & vbCrLf
                                    End If
                                End If
                            End If
                        Next i
                    End If
                End If

            End If
        Next testnum

        With curTable.Rows
            ' Columns are visited from the highest down so that deleting cells never shifts the
            ' indexes still to come.
            For i = 5 To 1 Step -1
                If String.IsNullOrEmpty(ratings(i)) Then
                    If colType = True Then
                        freeWidth += .Item(1).Cells.Item(i + 2).Width
                        .Item(1).Cells.Item(i + 2).Delete()
                        .Item(2).Cells.Item(i + 2).Delete()
                        .Item(3).Cells.Item(2 * i + 2).Delete()
                        .Item(3).Cells.Item(2 * i + 1).Delete()
                    Else
                        ' Each column owns the pair of cells 2i+1 and 2i+2; the higher one is
                        ' deleted first for the same reason.
                        freeWidth += .Item(1).Cells.Item(i * 2 + 2).Width + .Item(1).Cells.Item(i * 2 + 1).Width
                        .Item(1).Cells.Item(i * 2 + 2).Delete()
                        .Item(1).Cells.Item(i * 2 + 1).Delete()
                    End If
                Else
                    If colType = True Then
                        .Item(1).Cells.Item(i + 2).Range.Text = ratings(i).Trim
                    End If
                    a += 1
                End If
            Next i
            If a < 5 Then
                If colType = True Then
                    ' Example: with three columns kept and two deleted, each 30 wide, the 60 freed
                    ' is split 15 to each of cells 2 to 5.
                    freeWidth = freeWidth / (a + 1)
                    For j = 2 To 2 + a
                        .Item(1).Cells.Item(j).Width += freeWidth
                        .Item(2).Cells.Item(j).Width += freeWidth
                    Next j

                    ' Row 3 gets the same share on cell 2 and on every odd pair cell, with two
                    ' half shares on its outer cells.
                    .Item(3).Cells.Item(2).Width += freeWidth
                    .Item(3).Cells.Item(3).Width += freeWidth / 2
                    .Item(3).Cells.Item(3 + a * 2).Width += freeWidth / 2

                    For j = 5 To 2 + a * 2 Step 2
                        .Item(3).Cells.Item(j).Width += freeWidth
                    Next j
                Else
                    .Item(1).Cells.Item(4).Width += freeWidth
                End If
            End If

            ' The last row is copied before any edit, so each later pasted row starts as an
            ' unfilled copy.
            curRow = .Last
            curRow.Range.Copy()
            For Each testnum In testnums

                If MainForm.rP.Seek(DbSeekOptions.FirstEqual, MainForm.PanelTests.Controls.IndexOfKey(testnum) + 1) = True Then
                    If MainForm.rP.Read Then
                        ' The first found test fills the template row itself; each later one
                        ' pastes a new row at the table's end.
                        If rowFilled = True Then
                            curRange.SetRange(curTable.Range.End, curTable.Range.End)
                            curRange.Paste()
                            curRow = .Last
                        Else
                            rowFilled = True
                        End If

                        curRange = curRow.Cells(1).Range
                        curRange.Collapse(0)

                        AddBookmark("ScoreRating" & IIf(colType = True, "R", "S") & "_" & testnum.Trim & "_Row", curRange)

                        ' Replaces the placeholder "name" in this row with the test's name in
                        ' curLanguage, one occurrence only.
                        curRow.Range.Find.Execute("name", , , , , , , , , MainForm.rP(curLanguage), 1)

                        ' j counts the kept rating columns: the pairs of the deleted ones are gone.
                        j = 0
                        For i = 1 To 5
                            If String.IsNullOrEmpty(ratings(i)) Then Continue For
                            j += 1
                            If Not MainForm.rP.IsDBNull(i + 11) Then
                                If MainForm.rRatings.Seek(DbSeekOptions.FirstEqual, MainForm.rP(i + 11)) = True Then
                                    If MainForm.rRatings.Read Then
                                        curRow.Cells(j * 2 + 2).Range.Font.Color = MainForm.colors(CInt(MainForm.rRatings(1)))
                                        Continue For
                                    End If
                                End If
                            End If
                            ' A kept column with no rating for this test has both of its cells
                            ' blanked.
                            curRow.Cells(j * 2 + 2).Range.Text = String.Empty
                            curRow.Cells(j * 2 + 1).Range.Text = String.Empty
                        Next i
                    End If

                End If

            Next testnum
        End With
        ' Leaves here so normal completion never runs the error handler.
        Exit Sub
L1:
        MsgBox(Err.Description)
        Resume Next
    End Sub

End Class
