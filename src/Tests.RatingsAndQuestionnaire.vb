' Lets the user set up the ratings, norms, formulas and questionnaire of the current test. The
' rating labels R0Label to R4Label share one context menu filled from the Ratings table.
' ChangeRatingLevel then shows or clears the norm boxes that lie between the filled ratings. The
' formula buttons open a clients menu or a lazily built tests menu, and the chosen item is
' inserted in brackets into the formula box held in that menu's Tag. SetQuestionnaire loads the Q
' rows of curTest into qTable, and the grid shows one question at a time through the binding
' source filter.
Imports System.Data.SqlServerCe

Partial Public Class Tests
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The label's Name goes into the shared menu's Tag, so the menu records which of the five
    ''' rating labels opened it.
    ''' </summary>
    Private Sub R_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles R0Label.Click, R1Label.Click, R2Label.Click, R3Label.Click, R4Label.Click
        Me.ContextMenuStripRatings.Tag = DirectCast(sender, Control).Name
        Me.ContextMenuStripRatings.Show(MousePosition)
    End Sub

    ''' <summary>
    ''' Only single characters are checked here, not their order. Control characters such as
    ''' Backspace pass, and any other key outside digits, comma, period and minus is swallowed by
    ''' setting Handled.
    ''' </summary>
    Private Sub NumberBox_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles _
        TextLow.KeyPress, TextHigh.KeyPress, M0TextBox.KeyPress, M1TextBox.KeyPress, M2TextBox.KeyPress, M3TextBox.KeyPress,
        F0TextBox.KeyPress, F1TextBox.KeyPress, F2TextBox.KeyPress, F3TextBox.KeyPress
        If Char.IsControl(e.KeyChar) Then Exit Sub
        Const ValidNumberChars = "0123456789,.-"
        If ValidNumberChars.IndexOf(e.KeyChar) = -1 Then e.Handled = True
    End Sub

    ''' <summary>
    ''' The labels are checked in order, and each check may clear the next label before that label
    ''' is checked, so one empty label cascades and clears every later label and its norm boxes. For
    ''' example, with R0 and R1 filled and R2 empty, R3Label is cleared, then R4Label, and
    ''' ratingLevels ends at 2. Calling M_F_TextBox_Validated after each clear runs the same
    ''' follow-up as a user edit of that box.
    ''' </summary>
    Private Sub ChangeRatingLevel()
        Dim c As Control
        Dim ratingLevels As Integer

        If Me.R0Label.Text.Length.Equals(0) Then
            Me.R1Label.Text = String.Empty : Me.R1Label.Tag = Nothing : Me.Text0.Text = String.Empty
        Else
            ratingLevels = 1
        End If
        If Me.R1Label.Text.Length.Equals(0) Then
            Me.R2Label.Text = String.Empty : Me.R2Label.Tag = Nothing : Me.M0TextBox.Text = String.Empty :
            Me.M_F_TextBox_Validated(Me.M0TextBox, EventArgs.Empty) : Me.F0TextBox.Text = String.Empty :
            Me.M_F_TextBox_Validated(Me.F0TextBox, EventArgs.Empty) : Me.Text1.Text = String.Empty
        Else
            ratingLevels = 2
        End If
        If Me.R2Label.Text.Length.Equals(0) Then
            Me.R3Label.Text = String.Empty : Me.R3Label.Tag = Nothing : Me.M1TextBox.Text = String.Empty :
            Me.M_F_TextBox_Validated(Me.M1TextBox, EventArgs.Empty) : Me.F1TextBox.Text = String.Empty :
            Me.M_F_TextBox_Validated(Me.F1TextBox, EventArgs.Empty) : Me.Text2.Text = String.Empty
        Else
            ratingLevels = 3
        End If
        If Me.R3Label.Text.Length.Equals(0) Then
            Me.R4Label.Text = String.Empty : Me.R4Label.Tag = Nothing : Me.M2TextBox.Text = String.Empty :
            Me.M_F_TextBox_Validated(Me.M2TextBox, EventArgs.Empty) : Me.F2TextBox.Text = String.Empty :
            Me.M_F_TextBox_Validated(Me.F2TextBox, EventArgs.Empty) : Me.Text3.Text = String.Empty
        Else
            ratingLevels = 4
        End If
        If Me.R4Label.Text.Length.Equals(0) Then
            Me.M3TextBox.Text = String.Empty : Me.M_F_TextBox_Validated(Me.M3TextBox, EventArgs.Empty) :
            Me.F3TextBox.Text = String.Empty : Me.M_F_TextBox_Validated(Me.F3TextBox, EventArgs.Empty) :
            Me.Text4.Text = String.Empty
        Else
            ratingLevels = 5
        End If

        ' Norm row k (LabelNormk, Mk and Fk) is the boundary between ratings k and k+1, so it
        ' shows only when ratingLevels > k+1. Each R label up to index ratingLevels is visible,
        ' which leaves the next empty label showing so it can be filled. For example, ratingLevels
        ' 3 shows rows 0 and 1 and labels R1 to R3.
        Me.LabelNorm0.Visible = (ratingLevels > 1)
        Me.M0TextBox.Visible = (ratingLevels > 1)
        Me.F0TextBox.Visible = (ratingLevels > 1)
        Me.Text0.Visible = (ratingLevels > 1)
        Me.LabelNorm1.Visible = (ratingLevels > 2)
        Me.M1TextBox.Visible = (ratingLevels > 2)
        Me.F1TextBox.Visible = (ratingLevels > 2)
        Me.Text1.Visible = (ratingLevels > 1)
        Me.LabelNorm2.Visible = (ratingLevels > 3)
        Me.M2TextBox.Visible = (ratingLevels > 3)
        Me.F2TextBox.Visible = (ratingLevels > 3)
        Me.Text2.Visible = (ratingLevels > 2)
        Me.LabelNorm3.Visible = (ratingLevels > 4)
        Me.M3TextBox.Visible = (ratingLevels > 4)
        Me.F3TextBox.Visible = (ratingLevels > 4)
        Me.Text3.Visible = (ratingLevels > 3)
        Me.R1Label.Visible = (ratingLevels > 0)
        Me.R2Label.Visible = (ratingLevels > 1)
        Me.R3Label.Visible = (ratingLevels > 2)
        Me.R4Label.Visible = (ratingLevels > 3)
        Me.Text4.Visible = (ratingLevels = 5)

        Me.LabelMale.Visible = ratingLevels > 1
        Me.LabelFemale.Visible = ratingLevels > 1
        Me.LabelRatingMessage.Visible = ratingLevels > 1
        Me.TextLow.Focus()
        ' Zero is raised to 1 so the lookup below finds R0Label rather than a name built from -1.
        If ratingLevels = 0 Then ratingLevels = 1
        ' c is the last filled label. LabelNormHigh is placed at its right edge less 6 pixels, and
        ' TextHigh is centred under it: with c.Left 100 and Width 80, LabelNormHigh.Left becomes
        ' 174.
        c = Me.GroupBoxNorms.Controls("R" & (ratingLevels - 1).ToString & "Label")
        Me.LabelNormHigh.Left = c.Left + c.Width - 6
        Me.TextHigh.Left = Me.LabelNormHigh.Left + ((Me.LabelNormHigh.Width / 2) - (Me.TextHigh.Width / 2))
        Me.LabelMaximum.Left = Me.TextHigh.Left
    End Sub

    Private Sub FillRatingsMenu()
        With Me.ContextMenuStripRatings.Items
            ' The first three items are fixed entries and stay. Every later item is removed, so a
            ' refill does not add duplicates.
            While .Count > 3
                .RemoveAt(3)
            End While

            ' Each item's text is the first character of RatingNum, a space, then the name in the
            ' column named by curLanguage. Ordering by that text therefore sorts by rating number
            ' first. The item's Name holds RatingID.
            Dim cmd As New SqlCeCommand("SELECT CONVERT(nvarchar(1), RatingNum) + SPACE(1) + " & MainForm.curLanguage & " AS RText, RatingID FROM Ratings ORDER BY RText", MainForm.conn)
            Dim r As SqlCeDataReader = cmd.ExecuteReader

            While r.Read
                .Add(r.Item(0).ToString)
                .Item(.Count - 1).Name = r.Item(1).ToString
            End While

            r.Close()
            r.Dispose()
            cmd.Dispose()
        End With

    End Sub

    Private Sub ButtonFormulaClient_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonFormulaMaleClient.Click,
        ButtonFormulaFemaleClient.Click
        ' String.Contains is case sensitive, so "Female" does not match "Male": male buttons store
        ' Formula0 and female buttons store Formula1.
        Me.ContextMenuStripClients.Tag = IIf(DirectCast(sender, Button).Name.Contains("Male"), Me.Formula0, Me.Formula1)
        Me.ContextMenuStripClients.Show(MousePosition)
    End Sub

    Private Sub ButtonFormulaTest_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonFormulaMaleTest.Click,
        ButtonFormulaFemaleTest.Click
        With Me.ContextMenuStripTests
            ' The menu is built on the first click only. Nested DropDownItemClicked events do not
            ' raise the strip's ItemClicked, so the submenus that are group headers (empty Name)
            ' get the shared handler directly.
            If .Items.Count = 0 Then
                FillTestMenu()
                For Each FirstLevel As ToolStripMenuItem In Me.ContextMenuStripTests.Items
                    If FirstLevel.Name.Length = 0 Then
                        AddHandler FirstLevel.DropDownItemClicked, AddressOf ContextMenuStripTestsClients_ItemClicked
                        For Each SecondLevel As ToolStripMenuItem In FirstLevel.DropDownItems
                            If SecondLevel.Name.Length = 0 Then
                                AddHandler SecondLevel.DropDownItemClicked, AddressOf ContextMenuStripTestsClients_ItemClicked
                            End If
                        Next
                    End If
                Next
            End If
            .Tag = IIf(DirectCast(sender, Button).Name.Contains("Male"), Me.Formula0, Me.Formula1)
            .Show(MousePosition)
        End With
    End Sub

    ''' <summary>
    ''' The rP reader starts at the first index entry equal to 1. A row with a null column 4 opens a
    ''' new top-level group. Any other row becomes a child of the latest group, and it is skipped
    ''' while no group exists yet.
    ''' </summary>
    Private Sub FillTestMenu()
        Dim mi As ToolStripMenuItem = Nothing
        Me.ContextMenuStripTests.SuspendLayout()
        Dim t As String
        With MainForm
            Dim cmd As New SqlCeCommand("SELECT Count(*) FROM Prop WHERE " & .curLanguage & " = @TestName", .conn)
            .rP.Seek(DbSeekOptions.FirstEqual, 1)
            cmd.Parameters.Add("@TestName", SqlDbType.NVarChar, 100)

            While .rP.Read
                If .rP.IsDBNull(4) Then
                    mi = Me.ContextMenuStripTests.Items.Add(.rP.Item(.curLanguage).ToString)
                ElseIf Not mi Is Nothing Then
                    cmd.Parameters(0).Value = .rP.Item(.curLanguage).ToString
                    ' When more than one Prop row has the same localized name, column 5 is
                    ' appended so the entries can be told apart.
                    If CType(cmd.ExecuteScalar(), Integer) > 1 Then
                        t = .rP.Item(.curLanguage).ToString & Space(1) & .rP.Item(5).ToString
                    Else
                        t = .rP.Item(.curLanguage).ToString
                    End If
                    ' The child's Name is set to column 0, and a non-empty Name is what the click
                    ' handler treats as insertable.
                    mi.DropDown.Items.Add(t).Name = .rP.Item(0).ToString
                End If
            End While
            cmd.Dispose()
        End With

        Me.ContextMenuStripTests.ResumeLayout()

    End Sub

    Private Sub ContextMenuStripTestsClients_ItemClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles ContextMenuStripTests.ItemClicked,
        ContextMenuStripClients.ItemClicked
        ' Items with an empty Name are group headers and insert nothing.
        If e.ClickedItem.Name.Length > 0 Then
            ' A ContextMenuStrip sender means a top-level click, which uses the clients Tag. A
            ' submenu item sender comes from the handlers added in ButtonFormulaTest_Click and
            ' uses the tests Tag.
            With CType(IIf(TypeOf sender Is ContextMenuStrip, Me.ContextMenuStripClients.Tag, Me.ContextMenuStripTests.Tag), TextBox)
                Dim start As Integer = .SelectionStart
                .SelectedText = "[" & e.ClickedItem.Text & "]"
                ' The caret moves past the closing bracket. For example, with the caret at 5 and
                ' item "Age", "[Age]" fills 5 to 9 and the caret lands at 10.
                .SelectionStart = start + e.ClickedItem.Text.Length + 2
                .Focus()
            End With
        End If
    End Sub

    Private Sub SetQuestionnaire()
        ' This looks for response "a" of question 1 of curTest. If there is no such row and the
        ' box is hidden, nothing is loaded.
        Dim found As Boolean = MainForm.rQ.Seek(DbSeekOptions.FirstEqual, Me.curTest, 1, "a")

        If found OrElse Me.GroupBoxQ.Visible Then
            Me.GroupBoxQ.Show()
            Me.GridQGuidance.DataPropertyName = MainForm.curLanguage
            With Me.GridQ
                .AutoGenerateColumns = False
                .Columns(4).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                .Columns(4).CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
            End With
            Dim cmdBuildQ As New SqlCeCommandBuilder
            Me.qTable = New DataTable
            ' TableDirect on index PK_Q, limited to the rows matching curTest, reads the Q table
            ' directly. The command builder generates the commands that later write qTable's
            ' changes back to Q.
            Me.qAdapter = New SqlCeDataAdapter("Q", MainForm.conn)
            With Me.qAdapter
                .SelectCommand.CommandType = CommandType.TableDirect
                .SelectCommand.IndexName = "PK_Q"
                .SelectCommand.SetRange(DbRangeOptions.Match, New Object() {Me.curTest}, Nothing)
                cmdBuildQ.DataAdapter = Me.qAdapter
                .DeleteCommand = cmdBuildQ.GetDeleteCommand
                .InsertCommand = cmdBuildQ.GetInsertCommand
                .UpdateCommand = cmdBuildQ.GetUpdateCommand
                .Fill(Me.qTable)
            End With

            Me.QBindingSource.DataSource = Me.qTable
            Me.GridQ.DataSource = Nothing : Me.GridQ.DataSource = Me.QBindingSource ' Mono binds the columns only when the grid's DataSource is set

            Dim r As DataRow
            Dim n As Integer

            With Me.ComboQNum.Items
                ' Rows arrive in index order, so equal question numbers are adjacent and one combo
                ' entry is added per question. n ends as the highest number, which becomes the
                ' total.
                For Each r In Me.qTable.Rows
                    If Not n = CType(r.Item(1).ToString, Integer) Then
                        .Add(r.Item(1).ToString)
                        n = CType(r.Item(1).ToString, Integer)
                    End If
                Next
            End With

            Me.TextQTotal.Text = n.ToString

            ' For a new questionnaire, the total is forced to 1 and the Validated handler is
            ' called directly to create question 1 with responses a and b.
            If Not found Then
                Me.TextQTotal.Text = "1"
                Call Me.TextQTotal_Validated(Me.TextQTotal, EventArgs.Empty)
            End If

            Me.ComboQNum.SelectedIndex = 0
            Me.GridQ.Focus()
        End If

    End Sub

    Private Sub ButtonResponsePlus_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonResponsePlus.Click
        Me.ButtonResponseMinus.Enabled = True
        With Me.GridQ
            .EndEdit()
            ' The next response letter follows the last visible one, so 'b' becomes 'c'. The
            ' question number is taken from the first visible row, because the filter shows only
            ' the current question.
            Dim lc As Char = CType(.Item(1, .RowCount - 1).Value, Char)
            Me.qTable.Rows.Add(Me.curTest, .Rows(0).Cells(0).Value, ChrW(Asc(lc) + 1), 0, 0, String.Empty, String.Empty)
            .RefreshEdit()
            .CurrentCell = .Rows(.RowCount - 1).Cells(2)
            .Focus()
        End With
    End Sub

    Private Sub ButtonResponseMinus_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonResponseMinus.Click
        ' The current cell leaves the last row first: Mono's grid would keep it on the removed row.
        Me.GridQ.CurrentCell = Me.GridQ.Rows(0).Cells(2)
        ' Removing through the binding source deletes the last row of the filtered view, which is
        ' the last response of the current question.
        Me.QBindingSource.RemoveAt(Me.QBindingSource.Count - 1)
        ' At least two responses are kept, so Minus is disabled once only two rows remain.
        Me.ButtonResponseMinus.Enabled = Me.GridQ.RowCount > 2
    End Sub

    Private Sub ComboQNum_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboQNum.SelectedIndexChanged
        ' Pending grid and binding edits are committed before the filter changes rows. The filter
        ' assumes the combo lists questions 1 to N in order.
        Me.GridQ.EndEdit()
        Me.QBindingSource.EndEdit()
        Me.QBindingSource.Filter = "QNum=" & (Me.ComboQNum.SelectedIndex + 1)
        Me.ButtonResponseMinus.Enabled = Me.GridQ.RowCount > 2
        Me.GridQ.Focus()
        Me.GridQ.CurrentCell = Me.GridQ.Rows(0).Cells(2)
    End Sub

    Private Sub TextQTotal_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles TextQTotal.Validating
        ' Cancelling keeps focus in the box until the text is a whole number of at least 1.
        If Not IsNumeric(Me.TextQTotal.Text.Trim) OrElse CType(Me.TextQTotal.Text.Trim, Integer) < 1 Then
            e.Cancel = True
            MsgBox(My.Resources.enterNumber, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, Me.GroupBoxQ.Text)
        End If
    End Sub

    Private Sub TextQTotal_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextQTotal.Validated
        ' This runs only after Validating passed, or when called directly from SetQuestionnaire.
        ' OldTotal is the number of questions currently listed in the combo.
        Dim NewTotal As Integer = CType(TextQTotal.Text.Trim, Integer)
        Dim OldTotal As Integer = Me.ComboQNum.Items.Count

        If NewTotal < OldTotal Then
            If MsgBox(My.Resources.areYouSure & vbNewLine & vbNewLine & "You are about to DELETE " & (OldTotal - NewTotal).ToString & " questions.", MsgBoxStyle.OkCancel, Me.GroupBoxQ.Text) = MsgBoxResult.Ok Then
                ' Questions are removed from the highest number down to NewTotal+1. If the user
                ' cancels, the old total is restored and no rows change.
                For q As Integer = NewTotal + 1 To OldTotal
                    ' Delete marks saved rows, so that the adapter deletes them from Q on save.
                    For Each r As DataRow In Me.qTable.Select("QNum = " & q)
                        r.Delete()
                    Next
                    Me.ComboQNum.Items.RemoveAt(Me.ComboQNum.Items.Count - 1)
                Next
            Else
                Me.TextQTotal.Text = OldTotal.ToString
            End If
        Else
            'Add
            For q As Integer = OldTotal + 1 To NewTotal
                Me.qTable.Rows.Add(Me.curTest, q, "a", 0, 0, String.Empty, String.Empty)
                Me.qTable.Rows.Add(Me.curTest, q, "b", 0, 0, String.Empty, String.Empty)
                Me.ComboQNum.Items.Add(q.ToString)
            Next
        End If
    End Sub

End Class
