''' <summary>
''' Builds a Word template from one of four bundled .dot files, reshaping its tables to match the
''' form's options, and saves it in the program template folder under the cleaned title.
''' ButtonBuild_Click picks the template and calls OpenWord, which attaches to or starts Word, adds
''' the document and fills the shared fields w and mainDoc. The table edits then run against
''' mainDoc, partly through DeleteTableRowsAtCell, so OpenWord must succeed first. The
''' CheckedChanged handlers enable the numeric inputs and their labels only for the options that
''' read them.
''' </summary>
Public Class Worksheet
    ''' <summary>
    ''' Word application object set by OpenWord; it is cleared when adding the document fails.
    ''' </summary>
    Dim w As Object
    Dim mainDoc As Object
    Private Sub ButtonBuild_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonBuild.Click
        Dim title As String = MainForm.CleanTitle(TextName.Text.Trim)
        ' An empty cleaned title highlights the box and stops; TextName_TextChanged restores the
        ' colour.
        If (title.Length = 0) Then
            TextName.BackColor = Color.Yellow
            TextName.Focus()
            Exit Sub
        End If

        Try
            Dim docName As String = My.Computer.FileSystem.CombinePath(MainForm.dataDir & "Template/Program", title & ".dot")
            Dim templateName As String
            ' The checks run in this order, so the embedded row style wins over the column and log
            ' options when choosing the template.
            If (RadioRowStyleEmbed.Checked) Then
                templateName = "WorksheetRow.dot"
            ElseIf (RadioColumnStyle.Checked) Then
                templateName = "WorksheetCol.dot"
            ElseIf (RadioLogEach.Checked) Then
                templateName = "Worksheet2.dot"
            Else
                templateName = "Worksheet1.dot"
            End If
            OpenWord(My.Computer.FileSystem.CombinePath(My.Application.Info.DirectoryPath, templateName), docName)
            If w Is Nothing Then
                Exit Sub
            End If
            Dim tables As Object = mainDoc.Tables
            Dim ImageWidth As Single
            Dim extraWidth As Single
            ' Index 0 takes 50%, index 1 takes 25% and index 2 leaves widths alone. With column 3
            ' at 100 pt and index 1, ImageWidth is 25, so column 3 becomes 75 and column 5 becomes
            ' 125, keeping the table width.
            If (ComboImageSize.Enabled AndAlso ComboImageSize.SelectedIndex <> 2) Then
                Dim percent As Integer = CInt(IIf(ComboImageSize.SelectedIndex = 0, 50, 25))
                ImageWidth = CSng(tables.Item(2).Columns.Item(3).Width * (percent / 100))
                tables.Item(2).Columns.Item(3).Width = tables.Item(2).Columns.Item(3).Width - ImageWidth
                tables.Item(2).Columns.Item(5).Width = tables.Item(2).Columns.Item(5).Width + ImageWidth
                ' In the embedded row style, table 1 keeps its widths.
                If (Not RadioRowStyleEmbed.Checked) Then
                    tables.Item(1).Columns.Item(3).Width = tables.Item(1).Columns.Item(3).Width - ImageWidth
                    tables.Item(1).Columns.Item(5).Width = tables.Item(1).Columns.Item(5).Width + ImageWidth
                End If

            End If

            If (RadioColumnStyle.Checked) Then
                ' extraWidth spreads the deleted columns' width over the kept ones. With
                ' NumericCols 4 and column 2 at 60 pt, extraWidth is 60*3/4 = 45, and 4*45 = 180
                ' equals three deleted columns as wide as column 2.
                extraWidth = CSng(tables.Item(2).Columns.Item(2).Width * (7 - NumericCols.Value) / NumericCols.Value)
                ' For NumericCols 4 this deletes columns 8, 7 and 6, highest first so the
                ' remaining indexes do not shift, and makes row 1 20% taller for each deletion.
                For i As Integer = 6 To NumericCols.Value Step -1
                    tables.Item(2).Columns.Item(i + 2).Delete()
                    tables.Item(2).Rows.Item(1).Height = tables.Item(2).Rows.Item(1).Height * 1.2
                Next
                For col As Integer = 2 To NumericCols.Value + 1
                    tables.Item(2).Columns.Item(col).Width = tables.Item(2).Columns.Item(col).Width + extraWidth
                Next
            End If

            If (RadioLogEach.Checked) Then
                If (RadioRowStyleCols.Checked) Then
                    DeleteTableRowsAtCell(3, 6)
                ElseIf (RadioRowStyleEmbed.Checked) Then
                    DeleteTableRowsAtCell(3, 5)
                    ' Splits the column-5 cell of rows 2 through NumericLogEachRows+1 into
                    ' NumericLogEachCols cells.
                    For i As Integer = 2 To (2 + NumericLogEachRows.Value - 1)
                        mainDoc.Tables.Item(2).Cell(i, 5).Split(1, NumericLogEachCols.Value)
                    Next
                ElseIf (RadioColumnStyle.Checked) Then
                    DeleteTableRowsAtCell(7, 2)
                End If
                If tables.Count = 3 Then
                    mainDoc.Tables.Item(3).Delete()
                End If
            Else
                If (RadioLogNone.Checked) Then
                    tables.Item(3).Delete()
                    If (RadioRowStyleEmbed.Checked) Then
                        DeleteTableRowsAtCell(2, 5)
                    ElseIf (RadioColumnStyle.Checked) Then
                        DeleteTableRowsAtCell(6, 2)
                    End If
                Else
                    ' With one log, the second cell of table 3's first row is split into
                    ' NumericLogCols cells.
                    tables.Item(3).Cell(1, 2).Split(1, NumericLogCols.Value)
                    If (RadioRowStyleEmbed.Checked) Then
                        DeleteTableRowsAtCell(2, 5)
                    ElseIf (RadioColumnStyle.Checked) Then
                        DeleteTableRowsAtCell(6, 2)
                    End If
                End If
            End If

            If CheckExcludeDescriptions.Checked Then
                Dim rng As Object = tables.Item(2).Range

                If RadioColumnStyle.Checked Then
                    ' Delete(2) removes the entire row holding that cell.
                    tables.Item(2).Cell(5, 3).Delete(2)
                Else
                    With rng.Find
                        ' A successful Find narrows rng to the match; the range is widened back by
                        ' one character so the character before the match goes too.
                        If .Execute("~Description") Then
                            rng.SetRange(rng.Start - 1, rng.End)
                            rng.Delete()
                        End If
                    End With
                End If
            End If
            tables = Nothing

            ' Capitalised words are hyphenated only when the current language is English.
            mainDoc.HyphenateCaps = MainForm.curLanguage.Equals("English")

            ' 1 maximises the Word window, and view type 3 below is print layout.
            w.WindowState = 1
            mainDoc.Activate()

            With w.ActiveWindow.View
                .Type = 3
            End With

            ' The old file is removed first; OpenWord has already closed any open document with
            ' this name.
            If My.Computer.FileSystem.FileExists(docName) Then
                My.Computer.FileSystem.DeleteFile(docName)
            End If

            ' File format 1 saves as a Word template, and False keeps it off the recent-files
            ' list.
            mainDoc.SaveAs(docName, 1, , , False)

            w.Visible = True
            w.Activate()
            mainDoc.Activate()
        Catch ex As Exception
            ' Any failure from Word is reported here and Word is left running.
            MsgBox(ex.Message, vbCritical)
        End Try
    End Sub
    Private Sub DeleteTableRowsAtCell(ByVal row As Integer, ByVal col As Integer)
        ' k is 0 for no log or one log, otherwise the log row count. The loop deletes 9-k rows at
        ' the same cell, since each deletion moves the next row up: k = 3 deletes 6 rows, and k =
        ' 0 deletes 9.
        Dim k As Integer = CInt(IIf((RadioLogNone.Checked OrElse RadioLogOne.Checked), 0, NumericLogEachRows.Value))
        For i As Integer = 8 To k Step -1
            mainDoc.Tables.Item(2).Cell(row, col).Delete(2)
        Next
    End Sub
    ''' <summary>
    ''' Returns True on failure; neither ByRef argument is changed.
    ''' </summary>
    Private Function OpenWord(ByRef doc As String, ByRef title As String) As Boolean
        Dim failed, started As Boolean
        Try
            ' GetObject throws when Word is not running, which falls through to CreateObject. Open
            ' documents named as title's file are closed with their changes saved.
            w = GetObject(, "Word.Application")
            If (w.Documents.Count > 0) Then
                For Each d As Object In w.Documents
                    ' Documents are matched on the file-name part of title, and d.Close(True)
                    ' saves their changes.
                    If (d.Name = My.Computer.FileSystem.GetName(title)) Then
                        d.Close(True)
                    End If
                Next
            End If
        Catch
            Try
                w = CreateObject("Word.Application")
                ' Marks the instance as started here, so only that one is quit on failure.
                started = True
            Catch ex As Exception
                MsgBox(My.Resources.msWordRequired, vbCritical)
                failed = True
                GoTo done
            End Try
        End Try
        Try
            'Now Add a document into w 
            mainDoc = w.Documents.Add(doc)

            ' View type 1 is normal view during the table edits; ButtonBuild_Click later switches
            ' to print layout.
            w.ActiveWindow.View.Type = 1
            'make w visible 
            w.visible = True

        Catch ex As Exception
            'Clean Up: quit only the instance started here, not the user's running one
            If started Then w.Quit(0)
            'Destroy the object to release ram 
            w = Nothing
            MsgBox(ex.Message, vbCritical)
            failed = True
        End Try
done:
        Return failed
    End Function

    Private Sub Worksheet_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Starts at the 25% image-width option.
        ComboImageSize.SelectedIndex = 1
    End Sub

    Private Sub RadioLogEach_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioLogEach.CheckedChanged
        NumericLogEachRows.Enabled = (RadioLogEach.Checked)
        LabelLogEachRows.Enabled = NumericLogEachRows.Enabled
        ' The per-entry column count is used only when logging each entry in the embedded row
        ' style.
        NumericLogEachCols.Enabled = (RadioLogEach.Checked And RadioRowStyleEmbed.Checked)
        LabelLogEachCols.Enabled = NumericLogEachCols.Enabled
    End Sub

    Private Sub RadioColumnStyle_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioColumnStyle.CheckedChanged
        ComboImageSize.Enabled = Not RadioColumnStyle.Checked
        LabelImageSize.Enabled = Not RadioColumnStyle.Checked
        NumericCols.Enabled = RadioColumnStyle.Checked
        LabelCols.Enabled = RadioColumnStyle.Checked
        NumericLogEachCols.Enabled = (RadioLogEach.Checked And RadioRowStyleEmbed.Checked)
        LabelLogEachCols.Enabled = NumericLogEachCols.Enabled
        ' Choosing the column style ticks exclude-descriptions, and leaving it clears the tick.
        CheckExcludeDescriptions.Checked = RadioColumnStyle.Checked
    End Sub

    Private Sub RadioLogOne_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioLogOne.CheckedChanged
        NumericLogCols.Enabled = RadioLogOne.Checked
        LabelLogCols.Enabled = RadioLogOne.Checked
    End Sub

    Private Sub RadioRowStyleCols_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioRowStyleCols.CheckedChanged
        ' Recomputed here because the embedded row style option has no handler of its own.
        NumericLogEachCols.Enabled = (RadioLogEach.Checked And RadioRowStyleEmbed.Checked)
        LabelLogEachCols.Enabled = NumericLogEachCols.Enabled
    End Sub

    Private Sub TextName_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextName.TextChanged
        ' Clears the yellow error highlight once the user types.
        TextName.BackColor = Color.FromKnownColor(KnownColor.Window)
    End Sub
End Class
