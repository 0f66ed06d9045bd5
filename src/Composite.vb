' Lets the user pick which tests make up a composite and, for average ratings, give each test a
' separate male and female weight. The form's Tag is either "AverageRatings" or the value matched
' against column 0 to leave the current test out. On load, rows are read from Prop in Position
' order into GridT as group headers and tests. Existing choices are read back from the Tags of the
' two weight labels. Save writes the grid back into those Tags in the same bracketed format, so
' the two routines must keep that format in step.
Imports System.Data.SqlServerCe

Public Class Composite

    'save the selected data to the tags of the weight labels...
    Private Sub ButtonSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonCompositeSave.Click
        Dim male_val As String = String.Empty
        Dim female_val As String = String.Empty

        ' Commits any pending cell edit so the value still being typed is included in the saved
        ' weights.
        GridT.EndEdit()

        For Each row As DataGridViewRow In GridT.Rows
            With row
                ' Grid rows are created with String.Empty in every weight cell, so ToString on the
                ' values below is expected to find a string.
                If row.ReadOnly Then Continue For 'skip group header

                ' A weight is kept only when the cell is non-empty; clicks put "1" here even when
                ' the weight columns are hidden. For example, a row named A with male weight 2
                ' adds "[A]*2, " for average ratings, or "[A], " otherwise.
                If .Cells(2).Value.ToString.Length > 0 Then
                    If Me.Tag.ToString.Equals("AverageRatings") Then
                        male_val &= "[" & .Cells(1).Value & "]" & "*" & .Cells(2).Value.ToString.Trim & ", "
                    Else
                        male_val &= "[" & .Cells(1).Value & "], "
                    End If
                End If
                If .Cells(3).Value.ToString.Length > 0 Then
                    If Me.Tag.ToString.Equals("AverageRatings") Then
                        female_val &= "[" & .Cells(1).Value & "]" & "*" & .Cells(3).Value.ToString.Trim & ", "
                    Else
                        female_val &= "[" & .Cells(1).Value & "], "
                    End If
                End If
            End With
        Next

        ' Drops the trailing ", ", so the male Tag becomes for example "AverageRatings:([A]*2,
        ' [B]*1)". When nothing is selected, the Tag keeps its old value.
        If male_val.Length > 0 Then
            LabelMaleWeight.Tag = Me.Tag.ToString & ":" & "(" & male_val.Remove(male_val.Length - 2, 2) & ")"
        End If
        If female_val.Length > 0 Then
            LabelFemaleWeight.Tag = Me.Tag.ToString & ":" & "(" & female_val.Remove(female_val.Length - 2, 2) & ")"
        End If

        Me.Close()
    End Sub

    Private Sub ButtonCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonCompositeCancel.Click
        Me.Close()
    End Sub

    'select a weight value
    Private Sub GridT_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles GridT.CellClick
        ' Only the checkbox column toggles a selection; weight cells are edited directly.
        If e.ColumnIndex <> 0 Then Exit Sub 'exit
        With GridT.Rows(e.RowIndex)
            ' A read-only row is a group header, and clicking it applies its new state to every
            ' test beneath it until the next header.
            If .ReadOnly Then
                Dim check As Boolean = Not CType(.Cells(0).Value, Boolean)
                For Each row As DataGridViewRow In GridT.Rows
                    With row
                        ' Rows above the header are ignored, and the header itself also gets the
                        ' new check value.
                        If .Index >= e.RowIndex Then  'lower rows than in readonly
                            If .ReadOnly AndAlso .Index > e.RowIndex Then Exit For 'exit when other ReadOnly row is reached
                            .Cells(0).Value = check
                            If .ReadOnly Then
                                Continue For
                            Else
                                ' Checked tests get weight "1" in both columns, and unchecked
                                ' tests have their weights cleared.
                                .Cells(2).Value = IIf(check, "1", String.Empty)
                                .Cells(3).Value = .Cells(2).Value
                            End If
                        End If
                    End With
                Next
            Else
                ' For a single test, the female weight is mirrored from the male weight after the
                ' toggle.
                If .Cells(0).Value.Equals(False) Then
                    .Cells(0).Value = True
                    .Cells(2).Value = "1"
                Else
                    .Cells(0).Value = False
                    .Cells(2).Value = String.Empty
                End If
                .Cells(3).Value = .Cells(2).Value
            End If
            .Cells(e.ColumnIndex).Selected = False
        End With
    End Sub

    'validate cell
    Private Sub GridT_CellValidated(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles GridT.CellValidated
        ' Only weight columns 2 and 3 are validated; the checkbox and name columns are skipped.
        If e.ColumnIndex < 2 Then Exit Sub 'exit

        With GridT.Rows(e.RowIndex)
            ' EditedFormattedValue is read because the committed Value may still hold the previous
            ' entry.
            If .Cells(2).EditedFormattedValue.ToString.Length > 0 OrElse .Cells(3).EditedFormattedValue.ToString.Length > 0 Then
                .Cells(0).Value = True 'if user entered a value then auto check
            Else
                .Cells(0).Value = False 'if user deleted than delete checkbox too
            End If
        End With
    End Sub

    Private Sub GridT_CellValidating(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellValidatingEventArgs) Handles GridT.CellValidating
        If e.ColumnIndex < 2 Then Exit Sub 'exit

        Dim cell As DataGridViewCell = GridT.Item(e.ColumnIndex, e.RowIndex)

        ' Empty input is allowed and means no weight. Any other non-numeric text is rejected, and
        ' setting Cancel keeps the user in the cell.
        If cell.EditedFormattedValue.ToString.Length > 0 AndAlso Not IsNumeric(cell.EditedFormattedValue) Then
            MsgBox(My.Resources.validNumber, MsgBoxStyle.Critical, My.Resources.invalidEntry)
            e.Cancel = True
        End If
    End Sub

    Private Sub Composite_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim isAverage As Boolean = Me.Tag.ToString.Equals("AverageRatings") 'test is for average ratings
        Dim testName As String, maleText As String, femaleText As String

        ' Reads the whole Prop table directly through its Position index, so rows arrive in
        ' display order. The same command is then reused for the name count.
        Dim command As New SqlCeCommand("Prop", MainForm.conn)

        LabelFemaleWeight.Visible = isAverage
        LabelMaleWeight.Visible = isAverage
        LabelInfo.Visible = isAverage
        GridT.Columns(2).Visible = isAverage
        GridT.Columns(3).Visible = isAverage

        GridT.Columns(2).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        GridT.Columns(3).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter

        Dim afterHeader As Boolean

        With command
            .CommandType = CommandType.TableDirect
            .IndexName = "Position"

            Dim reader As SqlCeDataReader = .ExecuteReader

            .CommandType = CommandType.Text 'change command type
            .IndexName = Nothing 'never, ever forget to set back
            'add the test name parameter
            .CommandText = "SELECT Count(*) FROM Prop WHERE " & MainForm.curLanguage & " = @TestName"
            .Parameters.Add("@TestName", SqlDbType.NVarChar)

            While reader.Read
                If reader.IsDBNull(4) Then 'test is group header
                    ' Consecutive header rows share one grid row: the first adds it, and each
                    ' later one just overwrites its name, so only the last header text stays
                    ' visible.
                    If Not afterHeader Then
                        GridT.Rows.Add(False, reader(MainForm.curLanguage).ToString, String.Empty, String.Empty)
                    End If
                    With GridT.Rows(GridT.RowCount - 1)
                        If afterHeader Then 'more tests of group
                            .Cells(1).Value = reader(MainForm.curLanguage).ToString
                        Else 'new group found..
                            afterHeader = True
                            .ReadOnly = True
                            .DefaultCellStyle.BackColor = Color.FromArgb(255, 220, 220, 220)
                        End If
                    End With
                Else
                    'skip some objects when average calculation is true
                    If isAverage AndAlso reader.IsDBNull(12) Then Continue While  'not enough data
                    If reader(0).Equals(Me.Tag) Then Continue While 'skip current test

                    testName = reader(MainForm.curLanguage).ToString()

                    'append column 5 to the names of repeated tests
                    .Parameters(0).Value = testName
                    ' When more than one Prop row has this name, column 5 is appended so the grid
                    ' name stays unique. This name is also the key matched in the label Tags.
                    If CType(.ExecuteScalar, Integer) > 1 Then
                        testName &= Strings.Space(1) & reader(5).ToString
                    End If

                    ' The name only counts as selected when it appears in brackets in the Tag that
                    ' Save wrote.
                    If LabelMaleWeight.Tag.ToString.Contains("[" & testName & "]") Then
                        maleText = "1" 'default value
                        If isAverage Then 'test value of composite...
                            Try
                                ' The weight is the text after "*" up to the next comma or ")". Any parse
                                ' failure leaves the default "1".
                                Dim indexF As Integer = LabelMaleWeight.Tag.ToString.IndexOf("[" & testName & "]")
                                Dim indexE As Integer = LabelMaleWeight.Tag.ToString.IndexOfAny(",)".ToCharArray, LabelMaleWeight.Tag.ToString.IndexOf("]", indexF))

                                ' For a Tag holding "[A]*2, [B]*1" and the name A, the substring
                                ' is "[A]*2", which splits into "[A]" and "2", so the weight is 2.
                                ' An entry without "*" throws, and the empty Catch keeps "1".
                                Dim splitText() As String = Split(LabelMaleWeight.Tag.ToString.Substring(indexF, indexE - indexF), "*")

                                If splitText.Length > 0 AndAlso IsNumeric(splitText(1)) Then
                                    maleText = splitText(1).Trim
                                End If
                            Catch
                            End Try
                        End If
                    Else
                        maleText = String.Empty
                    End If

                    If LabelFemaleWeight.Tag.ToString.Contains("[" & testName & "]") Then
                        femaleText = "1" 'default value
                        If isAverage Then 'test value of composite...
                            Try
                                Dim indexF As Integer = LabelFemaleWeight.Tag.ToString.IndexOf("[" & testName & "]")
                                Dim indexE As Integer = LabelFemaleWeight.Tag.ToString.IndexOfAny(",)".ToCharArray, LabelFemaleWeight.Tag.ToString.IndexOf("]", indexF))
                                Dim splitText() As String = Split(LabelFemaleWeight.Tag.ToString.Substring(indexF, indexE - indexF), "*")

                                If splitText.Length > 0 AndAlso IsNumeric(splitText(1)) Then
                                    femaleText = splitText(1).Trim
                                End If
                            Catch
                            End Try
                        End If
                    Else
                        femaleText = String.Empty
                    End If

                    ' The checkbox starts ticked when either weight is present. Resetting
                    ' afterHeader lets the next header start a new group row.
                    GridT.Rows.Add((maleText.Length > 0 OrElse femaleText.Length > 0), testName, maleText, femaleText)
                    afterHeader = False
                End If
            End While
            reader.Close()
            .Dispose()
        End With

        'deselect firstrow
        If GridT.RowCount > 0 Then
            ' Clears the automatic selection of the first row.
            GridT.Rows(0).Selected = False
        End If
    End Sub

    'change the position of labels
    Private Sub GridT_ColumnWidthChanged(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewColumnEventArgs) Handles GridT.ColumnWidthChanged
        ' Keeps the male weight label aligned with column 2 as column 1 is resized, with the
        ' female label 50 pixels to its right.
        Dim weightLeft As Integer = 49 + GridT.Columns(1).Width
        LabelMaleWeight.Left = weightLeft
        LabelFemaleWeight.Left = weightLeft + 50
    End Sub
End Class
