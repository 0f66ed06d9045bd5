' Edits or creates one row of the Exercises table through MainForm.conn, together with an image
' file named after the exercise number in the Exercises folder. An empty Tag means a new exercise;
' otherwise Tag holds the Num of the row that Load reads into the controls and that Save updates.
' Load fills the label list from a per-language setting and the equipment list from distinct
' values. Save validates the input, checks that the name is unique, and prepares one INSERT or
' UPDATE command. It then either runs that command or, with Ctrl held, passes it to
' ImportExercises to insert one row per file in a folder. Finally it writes the image and the
' label setting.
Option Compare Text
Imports System.Data.SqlServerCe

Public Class Exercises
    ''' <summary>
    ''' Folder that holds the exercise images; each file is named by the exercise Num with no
    ''' extension, for example the Exercises folder followed by 42.
    ''' </summary>
    Dim xDir As String = MainForm.dataDir & "Exercises\"

    Private Sub Exercises_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The setting key is "x" plus the current language. It holds label names separated by
        ' newlines, and Save writes the same key back.
        Dim labelList As String = My.Settings("x" & MainForm.curLanguage).ToString
        Dim i As Integer
        Dim command As SqlCeCommand
        Dim chk As CheckBox
        Dim languageOffset As Integer
        Dim rs As SqlCeDataReader
        Dim muscles() As String
        Dim xLabels As String
        ' Converting vbCrLf to a Char keeps only the carriage return, so each token after the
        ' first starts with a line feed; the Trim below removes it.
        Dim delimiter As Char = vbCrLf
        Dim tokens() As String

        tokens = labelList.Split(delimiter)
        For i = 0 To tokens.Length - 1
            CheckedListLabels.Items.Add(tokens(i).Trim)
        Next

        ' The equipment column name is built from the current language, for example LanguageEquip.
        ' The column is aliased Name so the combo can show it.
        command = New SqlCeCommand("SELECT DISTINCT " & MainForm.curLanguage & "Equip as Name FROM Exercises ORDER BY " & MainForm.curLanguage & "Equip", MainForm.conn)
        ComboEquipment.DataSource = command.ExecuteResultSet(ResultSetOptions.Scrollable Or ResultSetOptions.Insensitive)
        ' The clear-image label stays behind the picture unless an image is shown; every path that
        ' sets or removes an image brings it forward or sends it back.
        LabelClearImage.SendToBack()

        If Me.Tag.ToString.Length = 0 Then
            ' Starting with no selection makes the Level and Modality checks in Save force the
            ' user to choose.
            ComboLevel.SelectedIndex = -1
            ComboModality.SelectedIndex = -1
            ComboEquipment.SelectedIndex = -1
            ComboEquipment.Text = String.Empty
        Else
            ' The English and Language columns sit side by side, so languageOffset = 1 moves each
            ' read to the Language column (for example, item 1 becomes item 2). Columns are read by
            ' position, so the table's column order must stay fixed.
            If MainForm.curLanguage.Equals("Language") Then
                languageOffset = 1
            End If

            With command
                .CommandText = "Exercises"
                ' TableDirect with the PK_Exercises index and a Match range seeks the single row
                ' whose Num equals Tag, with no SQL text.
                .CommandType = CommandType.TableDirect
                .IndexName = "PK_Exercises"
                .SetRange(DbRangeOptions.Match, New Object() {CInt(Me.Tag)}, Nothing)
                rs = .ExecuteReader
                .Dispose()
            End With
            With rs
                ' The row is assumed to exist. Columns are read by position, apart from xLabels,
                ' which is read by name.
                .Read()
                ' The exercise number is appended to the window title, for example "Exercise
                ' (42)".
                Me.Text = String.Concat(Me.Text, " (", .Item(0).ToString, ")")
                TextExerciseName.Text = .Item(1 + languageOffset).ToString
                TextDescription.Text = .Item(3 + languageOffset).ToString
                ' Muscles are stored as space-separated indexes such as " 0 3 7 ". Trim followed
                ' by Split with no arguments gives {"0","3","7"}.
                muscles = .Item(5).ToString.Trim.Split
                xLabels = .Item("xLabels").ToString
                ' Difficulty and Modality are stored as combo indexes, and Save writes
                ' SelectedIndex back into the same columns.
                ComboLevel.SelectedIndex = CInt(.Item(6))
                ComboEquipment.Text = .Item(8 + languageOffset).ToString
                ComboModality.SelectedIndex = CInt(.Item(10))

                ' The image is loaded only when a file named after Num exists in the image folder.
                If My.Computer.FileSystem.FileExists(xDir & .Item(0).ToString) Then
                    PicExercise.ImageLocation = xDir & .Item(0).ToString
                    LabelClearImage.BringToFront()
                End If

                .Dispose()
            End With

            ' The twelve boxes Check0 to Check11 match muscle indexes. With {"0","3","7"}, Check0,
            ' Check3 and Check7 are checked.
            For i = 0 To 11
                chk = CType(GroupBoxMuscules.Controls.Item("Check" & i.ToString), CheckBox)
                chk.Checked = Not (Array.IndexOf(muscles, i.ToString) = -1)
            Next
            ' xLabels holds one character per label position, and "1" checks that label; "0101"
            ' checks items 1 and 3. The Count guard skips flags past the end of the current list.
            For i = 0 To xLabels.Length - 1
                If xLabels.Substring(i, 1) = "1" AndAlso CheckedListLabels.Items.Count > i Then
                    CheckedListLabels.SetItemCheckState(i, CheckState.Checked)
                End If
            Next
        End If

    End Sub

    Private Sub ButtonSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonSave.Click
        ' Level and Modality are required. The SelectedIndexChanged handlers restore the label
        ' colour once a choice is made.
        If ComboLevel.SelectedIndex = -1 Then
            LabelLevel.ForeColor = Color.Red
            ComboLevel.Focus()
            Exit Sub
        End If
        If ComboModality.SelectedIndex = -1 Then
            LabelModality.ForeColor = Color.Red
            ComboModality.Focus()
            Exit Sub
        End If

        Dim cmd As SqlCeCommand
        Dim imagePath As String
        Dim i As Integer
        Dim xLabels As String
        ' Each checked index is added with a trailing space after the leading space, so 0 and 3
        ' give " 0 3 ", the form Load trims and splits.
        Dim muscles As String = Space(1)
        Dim name As String = MainForm.CleanTitle(TextExerciseName.Text.Trim)
        ' Holding Ctrl lets an empty name through, because the import supplies a name for each
        ' file.
        If name.Length = 0 AndAlso Not My.Computer.Keyboard.CtrlKeyDown Then
            MsgBox(Replace(My.Resources.enterName, ":", "."), MsgBoxStyle.Critical, My.Resources.invalidEntry)
            Exit Sub
        End If
        cmd = MainForm.conn.CreateCommand
        xLabels = String.Empty
        Dim newNum As Integer
        Dim labelFlags As String = String.Empty

        For i = 0 To 11
            If DirectCast(GroupBoxMuscules.Controls("Check" & i.ToString), System.Windows.Forms.CheckBox).Checked Then
                muscles = muscles & i.ToString & Space(1)
            End If
        Next

        With cmd
            ' The duplicate check looks only at the current-language column. When editing, the
            ' record's own Num is excluded, so saving an unchanged name passes.
            .CommandText = "SELECT COUNT(*) FROM Exercises WHERE " & MainForm.curLanguage & " = @CheckName"
            If Me.Tag.ToString.Length > 0 Then .CommandText = .CommandText & " AND Num <> " & Me.Tag.ToString
            .Parameters.Add("@CheckName", SqlDbType.NVarChar).Value = name
            If CInt(.ExecuteScalar) > 0 Then
                MsgBox(My.Resources.duplicateName, MsgBoxStyle.Critical, My.Resources.invalidEntry)
                .Dispose()
                Exit Sub
            End If
            ' Clearing the parameters lets the same command carry the write's parameters.
            .Parameters.Clear()

            If Me.Tag.ToString.Length = 0 Then
                newNum = NewExerciseNum()
                ' A new record gets the same text in both the English and Language columns, so it
                ' has values whichever language is active.
                .CommandText = "INSERT Exercises (Num, English, Language, EnglishDes, LanguageDes, Muscles, Difficulty, EnglishEquip, LanguageEquip, Modality, XLabels)" & _
                        " Values (@Num, @English, @Language, @EnglishDes, @LanguageDes, @Muscles, @Difficulty, @EnglishEquip, @LanguageEquip, @Modality, @XLabels)"
                .Parameters.Add("@English", SqlDbType.NVarChar).Value = name
                .Parameters.Add("@Language", SqlDbType.NVarChar).Value = name
                .Parameters.Add("@EnglishDes", SqlDbType.NVarChar).Value = TextDescription.Text.Trim
                .Parameters.Add("@LanguageDes", SqlDbType.NVarChar).Value = TextDescription.Text.Trim
                .Parameters.Add("@EnglishEquip", SqlDbType.NVarChar).Value = ComboEquipment.Text.Trim
                .Parameters.Add("@LanguageEquip", SqlDbType.NVarChar).Value = ComboEquipment.Text.Trim
            Else
                ' An update writes only the current language's name, description and equipment
                ' columns and leaves the other language's columns unchanged.
                newNum = CInt(Me.Tag)
                .CommandText = "UPDATE Exercises Set " & MainForm.curLanguage & "=@Name, " & MainForm.curLanguage & "Des=@Description, Muscles=@Muscles, Difficulty=@Difficulty, " & _
                        MainForm.curLanguage & "Equip =@Equipment, Modality=@Modality, XLabels=@XLabels WHERE Num=@Num"
                .Parameters.Add("@Name", SqlDbType.NVarChar).Value = name
                .Parameters.Add("@Description", SqlDbType.NVarChar).Value = TextDescription.Text.Trim
                .Parameters.Add("@Equipment", SqlDbType.NVarChar).Value = ComboEquipment.Text.Trim
            End If
            ' Num is sent as SmallInt; NewExerciseNum picks at most 32767, which fits Int16.
            .Parameters.Add("@Num", SqlDbType.SmallInt).Value = Convert.ToInt16(newNum)
            .Parameters.Add("@Muscles", SqlDbType.NVarChar).Value = muscles
            .Parameters.Add("@Difficulty", SqlDbType.TinyInt).Value = ComboLevel.SelectedIndex
            .Parameters.Add("@Modality", SqlDbType.TinyInt).Value = ComboModality.SelectedIndex
            ' This builds two values. xLabels is the full label list, each name followed by a
            ' newline, for the setting. labelFlags has one "1" or "0" per item in list order, for
            ' the XLabels column; three labels with only the second checked give "010".
            For i = 0 To CheckedListLabels.Items.Count - 1
                xLabels = xLabels & CheckedListLabels.Items.Item(i).ToString & vbCrLf
                If CheckedListLabels.CheckedIndices.Contains(i) Then
                    labelFlags &= "1"
                Else
                    labelFlags &= "0"
                End If
            Next
            .Parameters.Add("@XLabels", SqlDbType.NVarChar).Value = labelFlags

            ' ImportExercises sets @Num, @English and @Language, which are added only in the
            ' INSERT branch, so import relies on a new record.
            If My.Computer.Keyboard.CtrlKeyDown Then
                ImportExercises(cmd)
            Else
                Try
                    .ExecuteNonQuery()
                Catch ex As Exception
                    ' On failure the method returns before the image and the label setting are
                    ' touched, and the form stays open.
                    MsgBox(ex.Message, MsgBoxStyle.Critical)
                    .Dispose()
                    Exit Sub
                End Try
            End If
            .Dispose()
        End With

        ' The image file name follows the Num just written, so Load finds it again.
        imagePath = xDir & newNum
        If Not PicExercise.Image Is Nothing Then
            Try
                If My.Computer.FileSystem.FileExists(imagePath) Then
                    My.Computer.FileSystem.DeleteFile(imagePath)
                End If
                ' Backslashes are swapped for the platform directory separator before saving.
                PicExercise.Image.Save(imagePath.Replace("\"c, IO.Path.DirectorySeparatorChar))
            Catch ex As Exception
                MsgBox(ex.Message, MsgBoxStyle.Exclamation)
            End Try
        ElseIf Not Me.Tag Is Nothing AndAlso My.Computer.FileSystem.FileExists(imagePath) Then
            My.Computer.FileSystem.DeleteFile(imagePath)
        End If

        ' The label list is saved on every successful save, under the same per-language key that
        ' Load reads.
        My.Settings.Item("x" & MainForm.curLanguage) = xLabels.Trim
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    ''' <summary>
    ''' Picks random numbers from 1 to 32767 until a primary-key seek finds no row. ExecuteScalar
    ''' returns Nothing when the range matches no row, which ends the loop.
    ''' </summary>
    Private Function NewExerciseNum() As Integer
        Dim cmd As SqlCeCommand = MainForm.conn.CreateCommand
        Dim newNum As Integer
        Dim exists As Object
        Dim rng As New Random

        With cmd
            .CommandType = CommandType.TableDirect
            .IndexName = "PK_Exercises"
            .CommandText = "Exercises"

            Do
                newNum = rng.Next(1, 32768)
                .SetRange(DbRangeOptions.Match, New Object() {newNum}, Nothing)

                exists = .ExecuteScalar
            Loop Until exists Is Nothing
            .Dispose()
        End With

        Return newNum
    End Function


    ''' <summary>
    ''' For each file in the chosen folder, this inserts a row through the prepared INSERT. The row
    ''' takes its name from the file name and shares the form's description, equipment, muscles,
    ''' level, modality and label flags. Each file is copied in as that row's image. A cancelled
    ''' dialog leaves SelectedPath empty, so nothing is imported and 0 is reported.
    ''' </summary>
    Private Sub ImportExercises(ByRef cmd As SqlCeCommand)
        Dim browser As New FolderBrowserDialog
        Dim exerciseImported As Integer
        Dim name As String
        Dim exerciseNum As Integer

        browser.Description = "Select the folder that contains the exercises images to import."
        browser.ShowDialog(Me)
        If My.Computer.FileSystem.DirectoryExists(browser.SelectedPath) Then

            With cmd
                For Each filePath As String In My.Computer.FileSystem.GetFiles(browser.SelectedPath)

                    ' The name is the text before the first dot, so "Push up.v2.jpg" gives "Push
                    ' up".
                    name = My.Computer.FileSystem.GetFileInfo(filePath).Name.Split("."c)(0)
                    exerciseNum = NewExerciseNum()
                    .Parameters("@Num").Value = exerciseNum
                    .Parameters("@English").Value = name
                    .Parameters("@Language").Value = name

                    Try
                        ' The file is copied before the insert, so a failed copy skips the insert.
                        ' Only files that pass both steps are counted.
                        My.Computer.FileSystem.CopyFile(filePath, xDir & exerciseNum)
                        .ExecuteNonQuery()
                        exerciseImported += 1
                    Catch ex As Exception
                        MsgBox(ex.Message, MsgBoxStyle.Critical, "Import Exercises")
                    End Try
                Next
            End With
        End If
        browser.Dispose()
        MsgBox(exerciseImported.ToString & " exercises have been imported.", MsgBoxStyle.Information, "Import Exercises")
    End Sub

    Private Sub LabelClearImage_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LabelClearImage.Click
        ' The old image is disposed before it is dropped so its resources are released.
        If PicExercise.Image IsNot Nothing Then PicExercise.Image.Dispose()
        PicExercise.Image = Nothing
        LabelClearImage.SendToBack()
    End Sub

    Private Sub PicExercise_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PicExercise.Click
        ' Clicking pastes from the clipboard. A bitmap takes priority; otherwise the first file in
        ' the drop list is loaded as an image.
        If My.Computer.Clipboard.ContainsFileDropList OrElse My.Computer.Clipboard.ContainsImage Then
            Try
                If My.Computer.Clipboard.ContainsImage Then
                    PicExercise.Image = My.Computer.Clipboard.GetImage
                Else
                    PicExercise.Image = System.Drawing.Image.FromFile(My.Computer.Clipboard.GetFileDropList(0).ToString)
                End If
                LabelClearImage.BringToFront()
            Catch ex As Exception
                MsgBox(ex.Message)
            End Try
            PicExercise.BorderStyle = BorderStyle.FixedSingle
            PicExercise.Cursor = Cursors.Default
        End If

    End Sub

    Private Sub PicExercise_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PicExercise.MouseEnter
        ' The border and hand cursor appear only when the clipboard holds something the click can
        ' paste.
        If My.Computer.Clipboard.ContainsFileDropList OrElse My.Computer.Clipboard.ContainsImage Then
            PicExercise.BorderStyle = BorderStyle.FixedSingle
            PicExercise.Cursor = Cursors.Hand
        End If

    End Sub

    Private Sub PicExercise_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PicExercise.MouseLeave
        PicExercise.BorderStyle = BorderStyle.None
        PicExercise.Cursor = Cursors.Default
    End Sub

    Private Sub Text_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextDescription.KeyPress, TextExerciseName.KeyPress
        ' Single quotes are discarded as they are typed in the name and description boxes.
        If e.KeyChar = "'" Then
            e.Handled = True
        End If
    End Sub

    Private Sub TextBox_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextDescription.Enter
        ' While the description box has focus, Enter no longer triggers Save; leaving the box
        ' restores ButtonSave as the accept button.
        Me.AcceptButton = Nothing
    End Sub

    Private Sub TextBox_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextDescription.Leave
        Me.AcceptButton = ButtonSave
    End Sub

    Private Sub ComboModality_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboModality.SelectedIndexChanged
        If ComboModality.SelectedIndex > -1 Then
            LabelModality.ForeColor = Color.FromKnownColor(KnownColor.ControlText)
        End If
    End Sub

    Private Sub ComboLevel_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboLevel.SelectedIndexChanged
        If ComboLevel.SelectedIndex > -1 Then
            LabelLevel.ForeColor = Color.FromKnownColor(KnownColor.ControlText)
        End If
    End Sub

    Private Sub LabelClearImage_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LabelClearImage.MouseEnter
        LabelClearImage.ForeColor = Color.Red
    End Sub

    Private Sub LabelClearImage_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LabelClearImage.MouseLeave
        LabelClearImage.ForeColor = Color.FromKnownColor(KnownColor.ControlText)
    End Sub

    Private Sub ButtonLabelPlus_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonLabelPlus.Click
        Dim response As String = InputBox(My.Resources.enterName, ButtonLabelPlus.Text).Trim

        If response.Length > 0 Then
            CheckedListLabels.Items.Add(response)
            ' The new label is selected, so a following minus click targets it.
            CheckedListLabels.SelectedIndex = CheckedListLabels.Items.Count - 1
        End If
    End Sub

    Private Sub ButtonLabelMinus_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonLabelMinus.Click
        ' With nothing selected, the last label is targeted. Flags in XLabels are positional, so
        ' removing an item shifts which label each later flag refers to.
        If CheckedListLabels.SelectedIndex = -1 Then CheckedListLabels.SelectedIndex = CheckedListLabels.Items.Count - 1
        If (MsgBox(My.Resources.areYouSure, MsgBoxStyle.OkCancel, My.Resources.delete & Space(1) & CheckedListLabels.Text)) = MsgBoxResult.Cancel Then Exit Sub
        CheckedListLabels.Items.Remove(CheckedListLabels.SelectedItem)
    End Sub

    Private Sub CheckedListLabels_ItemCheck(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ItemCheckEventArgs) Handles CheckedListLabels.ItemCheck
        ' ItemCheck fires before the change, so a count of 4 means a fifth label is being checked,
        ' and it is refused. Checks applied in Load pass through this handler too.
        If e.NewValue = CheckState.Checked AndAlso CheckedListLabels.CheckedItems.Count = 4 Then
            MsgBox(LabelCheckedInfo.Text, MsgBoxStyle.Critical, LabelXlabels.Text)
            e.NewValue = CheckState.Unchecked
        End If
    End Sub
End Class
