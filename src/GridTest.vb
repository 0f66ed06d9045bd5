' A DataGridView that turns on double buffering once created and screens every command key in
' ProcessCmdKey. Navigation keys move the current cell itself, stepping past read-only rows.
' Modifier, function and editing keys go to the base grid. Depending on MainForm.rP(4), a letter
' key picks a choice from column 2 or adds a note. Most other keys are swallowed.
Option Compare Text
Public Class GridTest
    Inherits DataGridView
    Protected Overrides Sub OnCreateControl()
        MyBase.OnCreateControl()
        DoubleBuffered = True
    End Sub
    Protected Overrides Function ProcessCmdKey(ByRef msg As Message, ByVal keyData As Keys) As Boolean
        ' Any runtime error here jumps to CapEsc, so the key is reported as handled and dropped.
        On Error GoTo CapEsc
        If CurrentRow Is Nothing Then
            Return MyBase.ProcessCmdKey(msg, keyData)
        End If

        Dim iCurrentRow As Integer = CurrentRow.Index, dy As Integer = 1, resultColumn As Integer = 1
        ' resultColumn is the column that gets focus; with column 1 hidden it is 3, which also lets
        ' every key reach the grid further down.
        If Not Columns(1).Visible Then 'Spec, i.e "<= 1000"
            resultColumn = 3
        End If

        If keyData = Keys.Tab OrElse _
        (Keys.Shift Or Keys.Tab) = keyData OrElse _
        keyData = Keys.Enter OrElse _
        (Keys.Control Or Keys.Enter) = keyData OrElse _
            (Keys.Control Or Keys.Shift Or Keys.Enter) = keyData OrElse _
        keyData = Keys.Up OrElse _
        keyData = Keys.Down Then
            ' Shift+Tab, Ctrl+Shift+Enter and Up move upward; the other navigation keys move
            ' downward.
            If (Keys.Shift Or Keys.Tab) = keyData OrElse _
                (Keys.Control Or Keys.Shift Or Keys.Enter) = keyData OrElse _
                keyData = Keys.Up Then

                dy = -1
            End If
            ' Up and Down stop at the next row that is not read-only. Tab and Enter go on to a row
            ' with error text, wrapping to row 0 past the end or to the last row before the start.
            ' From row 1 with Tab, with row 2 read-only, row 3 clean and row 4 in error, the cell
            ' lands on row 4.
            Do
                iCurrentRow += dy
                If iCurrentRow >= RowCount Then
                    iCurrentRow = 0
                    Exit Do
                ElseIf iCurrentRow < 0 Then 'By Shift+Tab
                    iCurrentRow = RowCount - 1 'The last editable row
                    Exit Do
                End If
                If Rows(iCurrentRow).ReadOnly Then Continue Do

                'Stop at edit cell
                'Down, Change >= from the top. 
                If keyData = Keys.Up OrElse keyData = Keys.Down OrElse _
                    keyData = Keys.Left OrElse keyData = Keys.Right OrElse _
                Rows(iCurrentRow).ErrorText.Length > 0 Then
                    Exit Do
                End If
            Loop
            CurrentCell = Me(resultColumn, iCurrentRow)
            If My.Forms.MainForm.PanelQ.Visible Then _
            My.Forms.MainForm.PanelQ.Controls("Text0").Focus()

        ElseIf (Keys.Control Or keyData) = keyData OrElse _
            (Keys.Alt Or keyData) = keyData OrElse _
            keyData = (Keys.ShiftKey Or Keys.Shift) OrElse _
            Not My.Forms.MainOptionsForm.MathSignOption.Checked AndAlso (keyData = Keys.Right OrElse _
                         keyData = Keys.Left) OrElse keyData = Keys.Delete OrElse _
            keyData >= Keys.F1 AndAlso keyData <= Keys.F19 Then

            '' and Shift+arrow to edit text
            Return MyBase.ProcessCmdKey(msg, keyData)

        ElseIf resultColumn = 3 OrElse _
        Char.IsControl(ChrW(&HFFFF And keyData)) = False AndAlso _
         iCurrentRow < 2 _
        Then 'Normal Spec Cell,      The first 2 cell,
            ' ChrW of the low 16 bits is the key code without modifiers.
            Return MyBase.ProcessCmdKey(msg, keyData)
        ElseIf My.Forms.MainForm.rP(4) = 3 Then 'Result + button
            ' With column 2 holding "Pass/Fail", the P key writes Pass, since the key name is
            ' matched against each choice's first letter.
            Dim choices As String() = CurrentRow.Cells(2).Value.Split("/")
            Dim mKey As String = keyData.ToString.ToLower
            If mKey = choices(0).Substring(0, 1).ToLower Then
                EditingControl.Text = choices(0)
            ElseIf mKey = choices(1).Substring(0, 1).ToLower Then
                EditingControl.Text = choices(1)
            Else
                'ding by returning 1
            End If
        ElseIf My.Forms.MainForm.rP(4) = 4 Then 'Note button
            My.Forms.MainForm.AddTestNote()
        Else
            ' Only digits, minus, separators and space reach the grid here.
            Select Case keyData
                Case Keys.D0 To Keys.D9, Keys.OemMinus, _
                    Keys.NumPad0 To Keys.NumPad9, Keys.Decimal, _
                    Keys.OemPeriod, Keys.Oemcomma, Keys.Space

                    Return MyBase.ProcessCmdKey(msg, keyData)
            End Select
        End If
CapEsc:
        ' True tells the grid the key was processed, so it does nothing more with it.
        Return True
    End Function

End Class
