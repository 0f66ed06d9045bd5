Imports System.Data.SqlServerCe

Public Class MainForm

    ''' <summary>
    ''' Opened in MainForm_Load and closed when the form closes; the Template build also runs its
    ''' commands on this connection.
    ''' </summary>
    Friend conn As SqlCeConnection
    ''' <summary>The data folder, ending with a separator.</summary>
    Friend dataDir As String
    ''' <summary>"English", or "Language" for the second language: the name of the text columns.</summary>
    Friend curLanguage As String
    ''' <summary>
    ''' rRatings and rQ are opened once in MainForm_Load and kept open for Seek. rP is reopened by
    ''' each FillTests and repositioned by GridTest_CurrentCellChanged and by the Template build.
    ''' </summary>
    Friend rP, rRatings, rQ As SqlCeDataReader
    ''' <summary>
    ''' Updatable record in Tests for the current grid row's test, client and date; Nothing until a
    ''' test row first becomes current.
    ''' </summary>
    Friend rTests As SqlCeResultSet
    ''' <summary>Word colour values (OLE, BGR) by RatingNum: red, orange, yellow, green, blue.</summary>
    Friend colors() As Integer = {&HFF, &HA5FF, &HFFFF, &H8000, &HFF0000}
    ''' <summary>
    ''' While True, CurrentCellChanged and CellValueChanged do nothing, so rebuilding the grid
    ''' neither moves rP nor writes results.
    ''' </summary>
    Dim loading As Boolean

    Private Sub MainForm_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        ' Any UI language other than English selects the "Language" columns.
        curLanguage = IIf(Globalization.CultureInfo.CurrentUICulture.TwoLetterISOLanguageName.Equals("en"), "English", "Language")
        dataDir = My.Settings.DataDir
        If dataDir.Length = 0 Then dataDir = IO.Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments), "ZENROVIA")
        ' Trailing separators are trimmed before exactly one is added, so a setting that ends in
        ' one, two or no separators gives the same folder.
        dataDir = dataDir.TrimEnd(IO.Path.DirectorySeparatorChar) & IO.Path.DirectorySeparatorChar
        For Each folder As String In New String() {"Template\Appraisal", "Template\Program", "Exercises"}
            My.Computer.FileSystem.CreateDirectory(dataDir & folder)
        Next

        ' A missing database is created from the schema script shipped next to the program.
        Dim database As String = "Data Source=" & dataDir & "ZENROVIA.sdf"
        ' This must be checked before CreateDatabase makes the file, or the schema script would
        ' never run.
        Dim isNew As Boolean = Not My.Computer.FileSystem.FileExists(dataDir & "ZENROVIA.sdf")
        If isNew Then Call New SqlCeEngine(database).CreateDatabase()
        conn = New SqlCeConnection(database)
        conn.Open()
        If isNew Then
            ' The script is split at every ";", so no statement may contain a semicolon of its
            ' own. Pieces that are only blanks, such as the one after the last ";", are skipped.
            For Each statement As String In My.Computer.FileSystem.ReadAllText(IO.Path.Combine(My.Application.Info.DirectoryPath, "ZENROVIA.sql")).Split(";"c)
                If statement.Trim.Length > 0 Then Call New SqlCeCommand(statement, conn).ExecuteNonQuery()
            Next
        End If
        rRatings = OpenTable("Ratings", "PK_Ratings")
        rQ = OpenTable("Q", "PK_Q")
        FillTests()
        FillMenus()
    End Sub

    Private Sub MainForm_FormClosed(ByVal sender As Object, ByVal e As FormClosedEventArgs) Handles Me.FormClosed
        conn.Close()
    End Sub

    ''' <summary>
    ''' A TableDirect reader returns rows in the order of the named index and supports Seek on that
    ''' index's key.
    ''' </summary>
    Private Function OpenTable(ByVal table As String, ByVal index As String) As SqlCeDataReader
        With conn.CreateCommand
            .CommandType = CommandType.TableDirect
            .CommandText = table
            .IndexName = index
            Return .ExecuteReader
        End With
    End Function

    ''' <summary>A label per test in Position order, so that IndexOfKey(num) + 1 is its Position; then the grid.</summary>
    Friend Sub FillTests()
        PanelTests.Controls.Clear()
        ' Rows come in Position order, so each label's index in PanelTests matches its grid row
        ' and its Position minus one.
        rP = OpenTable("Prop", "Position")
        While rP.Read
            Dim lbl As New Label
            ' The label is named after column 0 (Num), so IndexOfKey finds a test's label and
            ' MenuNewTemplate can collect the Nums.
            lbl.Name = rP(0).ToString
            lbl.Text = rP(curLanguage).ToString
            lbl.AutoSize = True
            lbl.Cursor = Cursors.Hand
            lbl.ContextMenuStrip = ContextMenuTest
            ' A null column 4 marks a group header, which is shown bold and is not clickable as a
            ' test.
            If rP.IsDBNull(4) Then lbl.Font = New Font(lbl.Font, FontStyle.Bold)
            AddHandler lbl.MouseClick, AddressOf TestLabel_MouseClick
            PanelTests.Controls.Add(lbl)
        End While
        FillGrid()
    End Sub

    ''' <summary>The saved templates and the exercises, each an item of its menu.</summary>
    Friend Sub FillMenus()
        ' Item 0 stays, and all items after it are rebuilt from the database.
        While MenuTemplates.DropDownItems.Count > 1 : MenuTemplates.DropDownItems.RemoveAt(1) : End While
        While MenuExercises.DropDownItems.Count > 1 : MenuExercises.DropDownItems.RemoveAt(1) : End While
        Dim reader As SqlCeDataReader = New SqlCeCommand("SELECT Name, Tests FROM TestGroups ORDER BY Name", conn).ExecuteReader
        While reader.Read
            Dim name As String = reader(0).ToString
            ' Only names ending in "`" are templates. For example, name "Fit`" with Tests " 12 15
            ' " shows "Fit" and is tagged " 12 15 ·Fit`".
            If name.EndsWith("`") Then MenuTemplates.DropDownItems.Add(name.TrimEnd("`"c)).Tag = reader(1).ToString & Chr(183) & name
        End While
        reader = New SqlCeCommand("SELECT Num, " & curLanguage & " FROM Exercises ORDER BY " & curLanguage, conn).ExecuteReader
        While reader.Read
            MenuExercises.DropDownItems.Add(reader(1).ToString).Tag = reader(0)
        End While
    End Sub

    ''' <summary>
    ''' tag is a test Num, Nothing for a new test, or a negated Position. When the modal form
    ''' closes, the labels and grid are rebuilt.
    ''' </summary>
    Private Sub OpenTests(ByVal tag As Object, Optional ByVal questionnaire As Boolean = False)
        Using f As New Tests
            f.Tag = tag
            f.GroupBoxQ.Visible = questionnaire
            f.ShowDialog(Me)
        End Using
        FillTests()
    End Sub

    Private Sub TestLabel_MouseClick(ByVal sender As Object, ByVal e As MouseEventArgs)
        ' Group headers are not tests; the right button opens the label's menu.
        If e.Button = MouseButtons.Left AndAlso Not sender.Font.Bold Then OpenTests(CInt(sender.Name))
    End Sub

    Private Sub MenuNewTest_Click(ByVal sender As Object, ByVal e As EventArgs) Handles MenuNewTest.Click
        OpenTests(Nothing)
    End Sub

    Private Sub MenuNewQuestionnaire_Click(ByVal sender As Object, ByVal e As EventArgs) Handles MenuNewQuestionnaire.Click
        OpenTests(Nothing, True)
    End Sub

    Private Sub MenuNewTestAfter_Click(ByVal sender As Object, ByVal e As EventArgs) Handles MenuNewTestAfter.Click
        ' The label at index 2 gives -3, which is Position 3 negated.
        OpenTests(-(PanelTests.Controls.IndexOf(ContextMenuTest.SourceControl) + 1))
    End Sub

    Private Sub MenuTemplates_DropDownItemClicked(ByVal sender As Object, ByVal e As ToolStripItemClickedEventArgs) Handles MenuTemplates.DropDownItemClicked
        Dim tag As String = e.ClickedItem.Tag
        If e.ClickedItem Is MenuNewTemplate Then
            ' Every test, group headers left out.
            tag = " " & String.Join(" ", PanelTests.Controls.Cast(Of Control).Where(Function(c) Not c.Font.Bold).Select(Function(c) c.Name)) & " "
        End If
        Using f As New Template
            f.Tag = tag
            f.ShowDialog(Me)
        End Using
        FillMenus()
    End Sub

    Private Sub MenuExercises_DropDownItemClicked(ByVal sender As Object, ByVal e As ToolStripItemClickedEventArgs) Handles MenuExercises.DropDownItemClicked
        Using f As New Exercises
            ' An empty string requests a new exercise; otherwise the tag is the exercise's Num.
            f.Tag = IIf(e.ClickedItem Is MenuNewExercise, "", e.ClickedItem.Tag)
            f.ShowDialog(Me)
        End Using
        FillMenus()
    End Sub

    Private Sub MenuWorksheet_Click(ByVal sender As Object, ByVal e As EventArgs) Handles MenuWorksheet.Click
        Using f As New Worksheet
            f.ShowDialog(Me)
        End Using
    End Sub

    Private Sub MenuOptions_Click(ByVal sender As Object, ByVal e As EventArgs) Handles MenuOptions.Click
        MainOptionsForm.ShowDialog(Me)
    End Sub

    ''' <summary>The name without the characters that a file name may not hold.</summary>
    Friend Function CleanTitle(ByVal s As String) As String
        ' For example, "A/B:C?" becomes "ABC".
        For Each c As Char In "\/:*?""<>|"
            s = s.Replace(c, String.Empty)
        Next
        Return s
    End Function

    ''' <summary>A random Prop.Num that no test has.</summary>
    Friend Function RandomTestNum() As Short
        Dim rng As New Random
        With conn.CreateCommand
            .CommandType = CommandType.TableDirect
            .CommandText = "Prop"
            .IndexName = "PK_Prop"
            Do
                ' Values from 1 to 32767 fit a Short. The loop repeats until the PK_Prop range
                ' holds no row, so a number already in use is drawn again.
                RandomTestNum = CShort(rng.Next(1, 32768))
                .SetRange(DbRangeOptions.Match, New Object() {RandomTestNum}, Nothing)
            Loop Until .ExecuteScalar Is Nothing
        End With
    End Function

#Region "Results"
    ''' <summary>
    ''' The current appraisal is the client number together with the chosen date with its time part
    ''' dropped.
    ''' </summary>
    Private Function ResultCommand(ByVal sql As String, ByVal num As Object) As SqlCeCommand
        Dim cmd As New SqlCeCommand(sql, conn)
        cmd.Parameters.Add("@Client", SqlDbType.SmallInt).Value = CShort(NumericClient.Value)
        cmd.Parameters.Add("@Date", SqlDbType.DateTime).Value = DateAppraisal.Value.Date
        cmd.Parameters.Add("@Num", SqlDbType.SmallInt).Value = num
        Return cmd
    End Function

    ''' <summary>A row per test, group headers read-only, with this client's results of this date.</summary>
    Friend Sub FillGrid()
        loading = True
        GridTest.Rows.Clear()
        Dim reader As SqlCeDataReader = OpenTable("Prop", "Position")
        While reader.Read
            ' The cells are the test name, the result, the units (column 5) and the note.
            Dim row As DataGridViewRow = GridTest.Rows(GridTest.Rows.Add(reader(curLanguage), Nothing, reader(5), Nothing))
            If reader.IsDBNull(4) Then
                row.ReadOnly = True
                row.DefaultCellStyle.Font = New Font(GridTest.Font, FontStyle.Bold)
                Continue While
            End If
            ' A column 4 value of 3 shows the noYes resource in place of units.
            If reader(4) = 3 Then row.Cells(2).Value = My.Resources.noYes
            Dim result As SqlCeDataReader = ResultCommand("SELECT Score, Answer, Note FROM Tests WHERE Client = @Client AND Date = @Date AND Num = @Num", reader(0)).ExecuteReader
            If result.Read Then
                ' Score is shown when present; otherwise Answer is shown.
                row.Cells(1).Value = IIf(result.IsDBNull(0), result(1), result(0))
                row.Cells(3).Value = result(2)
            End If
            SetErrorText(row, reader)
        End While
        loading = False
        ' Called directly because the event was suppressed during loading; it binds rP and rTests
        ' to the current row.
        GridTest_CurrentCellChanged(Nothing, Nothing)
    End Sub

    ''' <summary>A row is marked while its result is missing or outside the test's Low–High.</summary>
    Private Sub SetErrorText(ByVal row As DataGridViewRow, ByVal test As SqlCeDataReader)
        ' Tests with column 4 equal to 4 are judged by the note cell (3); all others by the result
        ' cell (1).
        Dim value As String = Convert.ToString(row.Cells(IIf(test(4) = 4, 3, 1)).Value)
        If value.Length = 0 Then
            row.ErrorText = "?"
        ElseIf IsNumeric(value) AndAlso (Not test.IsDBNull(6) AndAlso CDbl(value) < test(6) OrElse Not test.IsDBNull(7) AndAlso CDbl(value) > test(7)) Then
            row.ErrorText = test(6).ToString & " – " & test(7).ToString
        Else
            row.ErrorText = String.Empty
        End If
    End Sub

    ''' <summary>rP goes to the current row's test and rTests to (or is given) its record of this appraisal.</summary>
    Private Sub GridTest_CurrentCellChanged(ByVal sender As Object, ByVal e As EventArgs) Handles GridTest.CurrentCellChanged
        If loading OrElse GridTest.CurrentRow Is Nothing Then Exit Sub
        ' The grid row index plus one is used as the Position, which assumes that Positions run 1,
        ' 2, 3 in row order.
        rP.Seek(DbSeekOptions.FirstEqual, GridTest.CurrentRow.Index + 1)
        rP.Read()
        PanelQ.Visible = False
        ' Group headers have no record, so rTests keeps its previous record.
        If rP.IsDBNull(4) Then Exit Sub
        Dim cmd As SqlCeCommand = conn.CreateCommand
        cmd.CommandType = CommandType.TableDirect
        cmd.CommandText = "Tests"
        cmd.IndexName = "PK_Tests"
        cmd.SetRange(DbRangeOptions.Match, New Object() {CShort(NumericClient.Value), DateAppraisal.Value.Date, rP(0)}, Nothing)
        rTests = cmd.ExecuteResultSet(ResultSetOptions.Updatable Or ResultSetOptions.Scrollable)
        ' Just selecting a test row creates an empty Tests record, stamped with the settings'
        ' user; the result set is reopened so that it contains that record.
        If Not rTests.Read Then
            With ResultCommand("INSERT Tests (Client, Date, Num, User) VALUES (@Client, @Date, @Num, @User)", rP(0))
                .Parameters.Add("@User", SqlDbType.SmallInt).Value = My.Settings.User
                .ExecuteNonQuery()
            End With
            rTests = cmd.ExecuteResultSet(ResultSetOptions.Updatable Or ResultSetOptions.Scrollable)
            rTests.Read()
        End If
        ' The question panel appears only for tests listed in Q and starts with the stored Answer
        ' (column 4).
        If rQ.Seek(DbSeekOptions.FirstEqual, rP(0)) Then
            Text0.Text = rTests(4).ToString
            PanelQ.Visible = True
        End If
    End Sub

    ''' <summary>A typed result goes to Score, or to Answer when it is not a number.</summary>
    Private Sub GridTest_CellValueChanged(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles GridTest.CellValueChanged
        ' rTests is Nothing before any test row has been current.
        If loading OrElse e.RowIndex < 0 OrElse rTests Is Nothing Then Exit Sub
        Dim row As DataGridViewRow = GridTest.Rows(e.RowIndex)
        If e.ColumnIndex = 1 Then
            Dim value As String = Convert.ToString(row.Cells(1).Value).Trim
            ' Column 3 is Score and column 4 is Answer. "12.5" sets Score to 12.5 and Answer to
            ' null; "yes" sets Score to null and Answer to "yes"; an empty value sets both to
            ' null.
            rTests.SetValue(3, IIf(IsNumeric(value), value, DBNull.Value))
            rTests.SetValue(4, IIf(value.Length = 0 OrElse IsNumeric(value), DBNull.Value, value))
            rTests.Update()
        End If
        ' rP is still positioned on the current row's test by CurrentCellChanged.
        SetErrorText(row, rP)
    End Sub

    Private Sub Text0_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles Text0.TextChanged
        If Not PanelQ.Visible Then Exit Sub
        ' Setting the cell raises CellValueChanged, which saves the text as Answer, or as Score
        ' when it is numeric.
        GridTest.CurrentRow.Cells(1).Value = Text0.Text
    End Sub

    Private Sub GridTest_CellDoubleClick(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles GridTest.CellDoubleClick
        ' Only note cells of test rows open the note dialog.
        If e.ColumnIndex = 3 AndAlso e.RowIndex >= 0 AndAlso Not GridTest.Rows(e.RowIndex).ReadOnly Then AddTestNote()
    End Sub

    Private Sub Appraisal_ValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles NumericClient.ValueChanged, DateAppraisal.ValueChanged
        ' conn is Nothing until Load runs, so value changes made while the form initialises are
        ' ignored.
        If conn IsNot Nothing Then FillGrid()
    End Sub

    Friend Sub AddTestNote()
        Using f As New TestNote
            f.ShowDialog(Me)
        End Using
    End Sub

    ''' <summary>The note cell's value, from the result's record.</summary>
    Friend Function SetNoteField() As Object
        ' Column 7 of the current result record.
        Return rTests(7)
    End Function
#End Region

End Class
