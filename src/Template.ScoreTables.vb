' Builds score tables in a Word document and marks each test's score cell with a bookmark named
' "Score_<test>_Book". Both fill routines work on the shared fields curTable, curRow, curRange and
' curLanguage. They shape the table, copy its last row to the clipboard as a template, and paste a
' copy at the table's end whenever the current row is full. Test labels come from MainForm.rP,
' read in the column named by curLanguage.
Option Compare Text
Imports System.Data.SqlServerCe
Partial Public Class Template
    Inherits System.Windows.Forms.Form

    'Add a bookmark, numbering it if the name is already taken
    Private Sub AddBookmark(ByRef bookmark As String, ByVal bRange As Object)
        ' Collapse(1) shrinks the range to its start point. A taken name gets the first free
        ' suffix: if "X" and "X_1" exist, "X_2" is added.
        Dim bookmarkCount As Integer
        bRange.Collapse(1)
        With mainDoc.Bookmarks
            If .Exists(bookmark) Then
                bookmarkCount = 1

                Do While .Exists(bookmark & "_" & bookmarkCount.ToString) = True
                    bookmarkCount = bookmarkCount + 1
                Loop

                .Add(bookmark & "_" & bookmarkCount.ToString, bRange)
            Else
                .Add(bookmark, bRange)
            End If
        End With
    End Sub
    'Fill table based on language
    Private Sub FillTL(ByRef testnums() As String, ByVal curCount As Integer)
        Dim curCol As Integer
        Dim tblRows As Object
        'Eyða óþarfa röð
        tblRows = curTable.Rows
        ' Deletes one trailing row per missing test below four. With curCount 1, three rows go.
        If curCount < 4 Then
            tblRows.Last.Delete()
        End If
        If curCount < 3 Then
            tblRows.Last.Delete()
        End If
        If curCount < 2 Then
            tblRows.Last.Delete()
        End If
        ' Rows from the third onward are deleted until three remain, so the last row becomes the
        ' template.
        Do While tblRows.Count > 3
            tblRows.Item(3).Delete()
        Loop
        curRow = tblRows.Last
        curRow.Range.Copy()
        tblRows = Nothing
        With curTable
            curCol = 2
            For Each testnum As String In testnums
                ' Each test uses a label cell and the score cell to its right, starting at column
                ' 2. In a five-cell row, tests go in columns 2 and 4, and the third test moves to
                ' a pasted row.
                If curCol > curRow.Cells.Count Then
                    curCol = 2
                    'Annars hefur það eyðilagt bókamerkin
                    curRange = .Range
                    curRange.SetRange(.Range.End, .Range.End)
                    curRange.Paste()
                    curRow = .Rows.Last
                End If
                ' The seek key is the test control's position in PanelTests plus one.
                MainForm.rP.Seek(DbSeekOptions.FirstEqual, MainForm.PanelTests.Controls.IndexOfKey(testnum) + 1)
                MainForm.rP.Read()
                curRow.Cells(curCol).Range.Text = MainForm.rP(curLanguage)
                AddBookmark("Score_" & testnum.Trim & "_Book", curRow.Cells(curCol + 1).Range)
                curCol = curCol + 2
            Next
        End With
    End Sub
    'Fill table based on column
    Private Sub FillTC(ByRef testnums() As String, ByVal curCount As Integer)
        Dim i As Integer
        Dim k As Integer
        Dim colWidth As Single, totalWidth As Single
        Dim tblCols As Object
        Dim tName As String
        tblCols = curTable.Columns
        ' The width of columns 2 onward is summed before any deletion, so the kept columns fill
        ' the same total width.
        For k = 2 To tblCols.Count
            totalWidth = totalWidth + tblCols.Item(k).PreferredWidth
        Next
        Do While tblCols.Count > curCount + 2
            tblCols.Last.Delete()
        Loop
        ' The column count is curCount+2, so the Choose index is curCount-1. For curCount 3 and
        ' total width 400, column 2 gets 200, and each of the three test columns gets 200/3.
        tblCols.Item(2).Width = totalWidth * Choose(tblCols.Count - 3, 0.55, 0.5, 0.45, 0.4, 0.35, 0.3, 0.25, 0.2)
        'Dreifa rest á hina dálkana
        colWidth = (totalWidth - tblCols.Item(2).Width) / (tblCols.Count - 2)
        For k = 3 To tblCols.Count
            tblCols.Item(k).Width = colWidth
        Next
        tblCols = Nothing
        'Fylla á dálk
        With curTable
            If curLanguage.Equals("Language") Then
                ' The 11th argument, 2, replaces every match in the table.
                .Range.Find.Execute("Head", , , , , , , , , "tête", 2)
            End If
            curRow = .Rows.Last
            curRow.Range.Copy()
            i = 3

            tName = String.Empty

            For Each testnum As String In testnums
                'i er dálknúmerið í töflunni
                If i > curRow.Cells.Count Then
                    ' Names are joined with ", ". The trailing two characters are cut before the
                    ' row's names go into column 2.
                    If tName.Length > 0 Then
                        curRow.Cells(2).Range.Text = tName.Substring(0, tName.Length - 2)
                        tName = String.Empty
                    End If
                    i = 3
                    curRange = .Range
                    curRange.SetRange(.Range.End, .Range.End)
                    curRange.Paste()
                    curRow = .Rows.Last
                End If
                MainForm.rP.Seek(DbSeekOptions.FirstEqual, MainForm.PanelTests.Controls.IndexOfKey(testnum) + 1)
                MainForm.rP.Read()
                tName &= MainForm.rP(curLanguage) & ", "
                AddBookmark("Score_" & testnum.Trim & "_Book", curRow.Cells(i).Range)
                i = i + 1
            Next
            'Verðum að fylla aftur á eftir, ef inná honum er hæsti dálkurinn sem hefur fengið talningu
            If tName.Length > 0 Then
                curRow.Cells(2).Range.Text = tName.Substring(0, tName.Length - 2)
                tName = String.Empty
            End If
        End With
    End Sub
End Class
