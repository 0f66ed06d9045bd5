Option Compare Text

Imports System.Data.SqlServerCe

Partial Public Class Template
    Inherits System.Windows.Forms.Form

    Private Sub CHDRiskDetails(ByRef templateDir As String, ByRef LanguageLetter As String)
        Dim conventionalUnits As Boolean = False
        Dim metricSystem As Boolean = False

        ' Only two levels of controls are searched. If neither "153" nor "154" turns up, no risk
        ' table is added.
        For Each c1 As Control In curControl.Controls
            If c1.Name.Equals("153") Then
                metricSystem = True
                Exit For
            ElseIf c1.Name.Equals("154") Then
                conventionalUnits = True
                Exit For
            Else
                If c1.Controls.Count > 0 Then
                    For Each c2 As Control In c1.Controls
                        If c2.Name.Equals("153") Then
                            metricSystem = True
                            Exit For
                        ElseIf c2.Name.Equals("154") Then
                            conventionalUnits = True
                            Exit For
                        End If
                    Next
                End If
            End If
        Next

        Dim bookmarkName As String
        If metricSystem Then
            bookmarkName = "CHD_166_Table_153_155_53_167_168_mm"
        ElseIf conventionalUnits Then
            bookmarkName = "CHD_166_Table_154_156_53_167_168_mg"
        Else
            Exit Sub
        End If

        With mainDoc.Range
            .Paragraphs.Last.Range.InsertFile(templateDir & "CHDRisk" & LanguageLetter & ".doc")
            .Find.ClearFormatting()

            ' The inserted file's table is taken to be the last table in the document.
            curTable = .Tables.Item(.Tables.Count)
        End With

        'Create a bookmark around the CHD Risk table
        AddBookmark(bookmarkName, curTable.Range)

        ' The template holds the metric thresholds, so conventional units are swapped in one value
        ' at a time, e.g. 5.20 mmol/L becomes 200 mg/dL. Replace mode 1 changes only the first
        ' match in the table.
        If Not metricSystem Then
            With curTable
                .Range.Find.Execute("4.15", , , , , , , , , "160", 1)
                .Range.Find.Execute("5.20", , , , , , , , , "200", 1)
                .Range.Find.Execute("6.20", , , , , , , , , "240", 1)
                .Range.Find.Execute("7.21", , , , , , , , , "280", 1)
                .Range.Find.Execute("1.04", , , , , , , , , "40", 1)
                .Range.Find.Execute("1.30", , , , , , , , , "50", 1)
                .Range.Find.Execute("1.55", , , , , , , , , "60", 1)
            End With
        End If
    End Sub
    Private Sub FillTP(ByRef testnums() As String, ByVal delSingleAppraisal As String)
        'This is the guts of where the data filling was happening.  Go through each test.  When it is highlight test (testnum=0), it does like
        'in the previous cases, just fill the tests on the front page and the bookmark the highlight test on the body of the file.  Do not add
        'records to the desc field.
        'When it is a non-highlight test, we do not fill anything on the front of the file.  We simply add a row to the table in the body of
        'the file.            
        curRow = curTable.Rows.Last
        ' The last row is copied to the clipboard as a blank pattern. The first test fills that
        ' row, and each later test pastes a fresh copy after it.
        curRow.Range.Copy()


        Dim rowFilled As Boolean
        For Each tn As String In testnums
            ' Test "0" is weight and needs no record. Any other test whose seek or read fails is
            ' skipped without using a row.
            If Not tn.Equals("0") Then
                'I do not know why EVERY time this function is called, it seems to be resetting the record to the first test in the cycle.  This required all tests to be printed as physical exams when they were not.  This was solved
                'by doing a seek on the datafile a second time.  I have no clue if this problem was happening elsewhere in the codebase or not but it is
                'resolved here.
                If Not MainForm.rP.Seek(DbSeekOptions.FirstEqual, MainForm.PanelTests.Controls.IndexOfKey(tn) + 1) Then Continue For
                If Not MainForm.rP.Read() Then Continue For
            End If

            If rowFilled Then
                curRange = curRow.Range
                curRange.Collapse(0)
                curRange.Paste()
                curRow = curTable.Rows.Last
            Else
                rowFilled = True
            End If

            If tn.Equals("0") Then
                curRow.Range.Find.Execute("Name", , , , , , , , , My.Resources.weight, 1)
                curRow.Range.Find.Execute("units", , , , , , , , , IIf(My.Settings.MetricUnits, "kgs", "lbs"), 1)
            Else
                curRow.Range.Find.Execute("Name", , , , , , , , , MainForm.rP(curLanguage).ToString, 1)
                curRow.Range.Find.Execute("units", , , , , , , , , MainForm.rP(5).ToString, 1)
            End If


            ' With delSingleAppraisal "-" and test "12", this bookmarks cell 4 as
            ' "ScorePastX_12_Row".
            AddBookmark("ScorePast" & IIf(delSingleAppraisal.Equals("-"), "X", String.Empty) & "_" & tn.Trim & "_Row", curRow.Cells(4).Range)


        Next
    End Sub

    ''' <summary>
    ''' Returns True on failure, either because Word is unavailable or because the template could
    ''' not be opened.
    ''' </summary>
    Private Function OpenWord(ByRef doc As String, ByRef title As String) As Boolean
        Dim failed, started As Boolean
        'Check if there is a word document open with name(title)"
        'close the document if any
        Try
            ' GetObject fails when Word is not running, which falls through to starting a new
            ' instance.
            w = GetObject(vbNullString, "Word.Application")
            If w.Documents.Count > 0 Then
                For Each d As Object In w.Documents
                    If d.Name = title Then
                        ' Documents named like the report are closed and their changes saved.
                        d.Close(True)
                    End If
                Next
            End If
        Catch
            Try
                w = CreateObject("Word.Application")
                started = True
            Catch ex As Exception
                MsgBox(My.Resources.msWordRequired, MsgBoxStyle.Critical)
                Return True
            End Try
        End Try

        w.PrintPreview = False

        ' Do not update screen until we tell it to
        w.ScreenUpdating = False


        Try
            mainDoc = w.Documents.Add(doc)
            ' wdNormalView
            w.ActiveWindow.View.Type = 1

        Catch ex As Exception
            ' Quit(0) discards changes, so only an instance started here is quit.
            If started Then w.Quit(0)
            w = Nothing
            MsgBox(ex.Message, vbCritical)
            failed = True
        End Try

        Return failed
    End Function
End Class
