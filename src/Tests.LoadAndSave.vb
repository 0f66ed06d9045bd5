Option Compare Text
Imports System.Data.SqlServerCe
Partial Public Class Tests
    Inherits System.Windows.Forms.Form

    ' Loads test information into the form. If the Tag is nothing or negative it is a brand new test.
    ' Otherwise, the tag holds the number of the test
    Private Sub Tests_Load(sender As Object, e As EventArgs) Handles MyBase.Load


        ' A NEW test needs to be started
        If Tag Is Nothing OrElse CInt(Tag) < 0 Then
            ' Get a random (unused) test number
            curTest = MainForm.RandomTestNum()
            ' Also if Tag contains a negative number, modify this number to give us the new test position & reset Tag
            If Tag IsNot Nothing Then
                ' A negative Tag encodes the insert position. For example, Tag -4 gives newPos 5,
                ' which is later used as the Position of the new row.
                newPos = (-CInt(Tag)) + 1
                ' Clearing Tag is what makes ButtonSave_Click take the new-test branch. If Tag was
                ' Nothing to begin with, newPos stays 0 and the test is appended at the end.
                Tag = Nothing
            End If
            ' If we are using the Questionnaire prepare controls
            If GroupBoxQ.Visible Then
                TextUnits.Text = "points"
                SetQuestionnaire()
            End If

            ' An EXISTING test has been clicked
        Else
            ' Paired with the ResumeLayout below, so it runs only for an existing test.
            SuspendLayout()
            ' Set the global variable
            curTest = CShort(Tag)
            ' Set the window title
            Text += " (#" + Tag.ToString + ")"

            Dim cmd = New SqlCeCommand("SELECT * FROM Prop WHERE Num = " + curTest.ToString, MainForm.conn)
            Dim formulaName As String
            Dim test As SqlCeDataReader = cmd.ExecuteReader
            ' The numeric ordinals below follow the Prop column order that the UPDATE in
            ' ButtonSave_Click writes: 4 Form, 5 Units, 6 Low, 7 High, 9 Formula0, 10 Formula1, 12
            ' to 16 R0 to R4. Reordering the columns breaks this mapping.
            test.Read()
            ' If the type of test is actually Yes/No, the code for having different types are stored in the FORM field. 3 is Yes / No
            If CInt(test(4)) < 3 Then
                ' A Form value below 3 is taken as the decimal count, so it must lie within the
                ' NumericUpDown range.
                NumericUpDownDecimals.Value = CDec(test(4))
                TextUnits.Text = test(5).ToString
                If Not test.IsDBNull(6) Then TextLow.Text = test(6).ToString
                If Not test.IsDBNull(7) Then TextHigh.Text = test(7).ToString
            Else
                ' Yes/No tests show a resource text rather than stored units, because saving a
                ' Yes/No test writes NULL units, limits and Form 3.
                TextUnits.Text = My.Resources.noYes
            End If
            ' Formulae 
            If Not test.IsDBNull(9) Then
                formulaName = FormulaToName(test(9).ToString)
                ' Falls back to the raw stored formula when the converted text comes back empty.
                Formula0.Text = CStr(IIf(formulaName.Length = 0, test(9).ToString, formulaName))
            End If
            If Not test.IsDBNull(10) Then
                formulaName = FormulaToName(test(10).ToString)
                Formula1.Text = CStr(IIf(formulaName.Length = 0, test(10).ToString, formulaName))
            End If
            ' Currently selected language
            With MainForm
                ' Set the form name and description
                TextName.Text = test(.curLanguage).ToString
                ' Column names are built from the language name, for example "English" + "Des"
                ' gives EnglishDes, matching the columns in the save UPDATE.
                TextDescription.Text = test(.curLanguage + "Des").ToString
                ' Set the norms name
                Text0.Text = test(.curLanguage + "0").ToString
                Text1.Text = test(.curLanguage + "1").ToString
                Text2.Text = test(.curLanguage + "2").ToString
                Text3.Text = test(.curLanguage + "3").ToString
                Text4.Text = test(.curLanguage + "4").ToString

                If Not test.IsDBNull(12) Then
                    ' The shared ratings reader is positioned by key. Column 1 plus the localized
                    ' name is shown, and the key from column 0 goes into Tag, which the save
                    ' converts with CByte, so the key must fit 0 to 255.
                    .rRatings.Seek(DbSeekOptions.FirstEqual, test(12))
                    .rRatings.Read()
                    R0Label.Text = String.Concat(.rRatings(1), Space(1), .rRatings(.curLanguage))
                    R0Label.Tag = .rRatings(0)
                End If
                If Not test.IsDBNull(13) Then
                    .rRatings.Seek(DbSeekOptions.FirstEqual, test(13))
                    .rRatings.Read()
                    R1Label.Text = String.Concat(.rRatings(1), Space(1), .rRatings(.curLanguage))
                    R1Label.Tag = .rRatings(0)
                End If
                If Not test.IsDBNull(14) Then
                    .rRatings.Seek(DbSeekOptions.FirstEqual, test(14))
                    .rRatings.Read()
                    R2Label.Text = String.Concat(.rRatings(1), Space(1), .rRatings(.curLanguage))
                    R2Label.Tag = .rRatings(0)
                End If
                If Not test.IsDBNull(15) Then
                    .rRatings.Seek(DbSeekOptions.FirstEqual, test(15))
                    .rRatings.Read()
                    R3Label.Text = String.Concat(.rRatings(1), Space(1), .rRatings(.curLanguage))
                    R3Label.Tag = .rRatings(0)
                End If
                If Not test.IsDBNull(16) Then
                    .rRatings.Seek(DbSeekOptions.FirstEqual, test(16))
                    .rRatings.Read()
                    R4Label.Text = String.Concat(.rRatings(1), Space(1), .rRatings(.curLanguage))
                    R4Label.Tag = .rRatings(0)
                End If

            End With
            test.Close()
            test.Dispose()

            SetQuestionnaire()
            ResumeLayout()

        End If
    End Sub

    ' Sets up the ratings menu, loads the norms of this test and sets the focus
    Private Sub Tests_Shown(sender As Object, e As EventArgs) Handles Me.Shown

        ' In case renamed (ie. main norm changed)
        AgeTabs.TabPages(0).Name = "0"
        TextQTotal.CausesValidation = GroupBoxQ.Visible ' Mono validates hidden controls too when a form closes

        ' Set up the rating menu
        FillRatingsMenu()

        ' The command builder derives the delete, insert and update commands from this
        ' table-direct select. SetRange limits the rows to this test's norms, so a new test, which
        ' has an unused number, starts with an empty table.
        Dim cmdBuildNorms = New SqlCeCommandBuilder
        normsTable = New DataTable
        normsAdapter = New SqlCeDataAdapter("Norms", MainForm.conn)
        With normsAdapter
            .SelectCommand.CommandType = CommandType.TableDirect
            .SelectCommand.IndexName = "PK_Norms"
            .SelectCommand.SetRange(DbRangeOptions.Match, New Object() {curTest}, Nothing)
            cmdBuildNorms.DataAdapter = normsAdapter
            .DeleteCommand = cmdBuildNorms.GetDeleteCommand
            .InsertCommand = cmdBuildNorms.GetInsertCommand
            .UpdateCommand = cmdBuildNorms.GetUpdateCommand
            .Fill(normsTable)


        End With

        SetAgeTabs(0)
        ChangeRatingLevel()
        TextName.Focus()

    End Sub

    ' We are done, lets save this stuff...
    Private Sub ButtonSave_Click(sender As Object, e As EventArgs) Handles ButtonSave.Click

        Dim numFormula As String
        Dim titleStr As String
        Dim formulaStr0 = String.Empty
        Dim formulaStr1 = String.Empty
        Dim formDes As String
        Dim yesNo, failed As Boolean

        ' A failing statement shows its message and then resumes at the following statement, so
        ' later steps still run; the form then stays open, so the entry can be corrected and saved
        ' again.
        On Error GoTo errorHandler

        ' Set the header string
        titleStr = TextName.Text.Trim
        formDes = TextDescription.Text.Trim

        ' If they left the test name blank, just beep and exit
        If titleStr.Length = 0 Then
            Beep()
            MsgBox(My.Resources.enterName, vbCritical, Text)
            TextName.Focus()
            Exit Sub
        End If

        ' Do stuff for formulae if this is not a questionnaire
        If GroupBoxQ.Visible Then

            ' Finish our editing
            GridQ.EndEdit()

            ' Update the DB. Note that this will commit the changes to the database.
            qAdapter.Update(qTable)

        Else
            ' Get formulas, if any
            formulaStr0 = Formula0.Text.Trim
            formulaStr1 = Formula1.Text.Trim

            ' Check if self-refereing
            If formulaStr0.Contains("[" + titleStr + "]") OrElse formulaStr1.Contains("[" + titleStr + "]") Then
                MsgBox(My.Resources.selfReferFormula, vbCritical, My.Resources.invalidEntry)
                Formula0.Focus()
                Exit Sub
            End If

            ' Check if Yes/No
            If formulaStr0.Length > 0 Then
                ' Only Formula0 decides Yes/No. A comparison without "IF:" marks the test Yes/No,
                ' which later stores Form 3 and clears units and limits.
                If formulaStr0.Contains(">") OrElse formulaStr0.Contains("<") Then
                    If Not formulaStr0.Contains("IF:") Then
                        yesNo = True
                    End If
                End If

                ' Translate the formulas to numeric codes as they are language independent
                numFormula = FormulaToNum(formulaStr0)
                If numFormula.Length > 0 Then formulaStr0 = numFormula
            End If
            If formulaStr1.Length > 0 Then
                numFormula = FormulaToNum(formulaStr1)
                If numFormula.Length > 0 Then formulaStr1 = numFormula
            End If

        End If


        Dim cmd = MainForm.conn.CreateCommand
        With cmd
            ' Check for duplicate test names of the same UNITS 
            .Parameters.Add("@Units", SqlDbType.NVarChar, 100).Value = TextUnits.Text.Trim
            .Parameters.Add("@TestName", SqlDbType.NVarChar, 100).Value = titleStr
            ' A name may repeat only with different units. The current test's own row is excluded
            ' so that re-saving it does not count as a duplicate.
            .CommandText = "SELECT COUNT(*) FROM Prop WHERE " + MainForm.curLanguage + " = @TestName AND Units = @Units AND Num <> " + curTest.ToString
            If CInt(.ExecuteScalar) > 0 Then
                .Dispose()
                MsgBox(My.Resources.duplicateName, vbCritical, My.Resources.invalidEntry)
                Exit Sub
            End If

            ' If new test, update the last position and save the form name in English and Language to flag for later reinstalls when languages may change.
            If Tag Is Nothing Then
                If newPos = 0 Then
                    ' Appends after the highest position. For example, MAX 12 gives Position 13.
                    .CommandText = "SELECT MAX(Position) FROM Prop"
                    newPos = CInt(.ExecuteScalar) + 1
                Else
                    ' Opens a slot at newPos. For example, with newPos 5, positions 5, 6, 7 become
                    ' 6, 7, 8.
                    .CommandText = "UPDATE Prop SET Position = Position + 1 WHERE Position >= " & newPos
                    .ExecuteNonQuery()
                End If
                ' A minimal row holding the name in both language columns. It must exist before
                ' the full UPDATE below, which matches on Num.
                .CommandText = "INSERT Prop (Num, Position, English, Language) Values (" + curTest.ToString + ", " + newPos.ToString + ", @Name, @Name)"
                .Parameters.Add("@Name", SqlDbType.NVarChar, 100).Value = titleStr
                .ExecuteNonQuery()

                ' If using the normal test form and this test was once a questionnaire (Q has records with this test number), clear the Q table
            ElseIf Not GroupBoxQ.Visible AndAlso qTable IsNot Nothing Then
                ' Removes this test's questionnaire rows when an existing test is saved with the
                ' questionnaire group hidden and qTable created.
                .Parameters.Clear()
                .CommandText = "DELETE FROM Q WHERE Num = " & curTest
                .ExecuteNonQuery()
            End If
            .Parameters.Clear()
            .Dispose()
        End With

        ' Update the Norms Table
        For ii As Integer = normsTable.Rows.Count - 1 To 0 Step -1
            ' Stamps every norm row with the test number, so rows entered for a new test get their
            ' key before the adapter writes them.
            If normsTable.Rows(ii).RowState <> DataRowState.Deleted Then normsTable.Rows(ii)(0) = curTest
        Next
        normsAdapter.Update(normsTable)

        ' Update Questionnaire reader since we have changed the Q table... Fixes a bug where multiline re-insertion of a single line caused an exception
        MainForm.rQ.Close()
        With MainForm.conn.CreateCommand
            .CommandType = CommandType.TableDirect
            .CommandText = "Q"
            .IndexName = "PK_Q"
            MainForm.rQ = .ExecuteReader
            .Dispose()
        End With

        With MainForm.conn.CreateCommand

            ' Update Prop
            If MainForm.curLanguage = "English" Then
                ' Editing in English
                .CommandText = "UPDATE Prop SET English=@Name, Form=@Form, Units=@Units, Low=@Low, High=@High, Formula0=@Formula0, Formula1=@Formula1, R0=@R0, R1=@R1, R2=@R2, R3=@R3, R4=@R4, EnglishDes=@EnglishDes, English0=@English0, English1=@English1, English2=@English2, English3=@English3, English4=@English4 WHERE Num=@Num"
            Else
                ' Editing in the other language
                .CommandText = "UPDATE Prop SET Language=@Name, Form=@Form, Units=@Units, Low=@Low, High=@High, Formula0=@Formula0, Formula1=@Formula1, R0=@R0, R1=@R1, R2=@R2, R3=@R3, R4=@R4, LanguageDes=@LanguageDes, Language0=@Language0, Language1=@Language1, Language2=@Language2, Language3=@Language3, Language4=@Language4 WHERE Num=@Num"
            End If
            .Parameters.Add("@Num", SqlDbType.SmallInt).Value = curTest
            .Parameters.Add("@Name", SqlDbType.NVarChar, 100).Value = titleStr
            ' Form is 3 for Yes/No, otherwise the decimal count; it is stored as TinyInt.
            .Parameters.Add("@Form", SqlDbType.TinyInt).Value = IIf(yesNo, 3, NumericUpDownDecimals.Value)
            ' If form 3 (yes/no), clear units
            If yesNo Then
                .Parameters.Add("@Units", SqlDbType.NVarChar, 20).Value = DBNull.Value
            Else
                .Parameters.Add("@Units", SqlDbType.NVarChar, 20).Value = TextUnits.Text.Trim
            End If
            If TextLow.Text.Length = 0 OrElse yesNo Then
                .Parameters.Add("@Low", SqlDbType.Real).Value = DBNull.Value
            Else
                ' CSng parses with the current culture; text that is not a number raises an error
                ' that goes to the handler.
                .Parameters.Add("@Low", SqlDbType.Real).Value = CType(CSng(TextLow.Text), SqlTypes.SqlSingle)
            End If
            If TextHigh.Text.Length = 0 OrElse yesNo Then
                .Parameters.Add("@High", SqlDbType.Real).Value = DBNull.Value
            Else
                .Parameters.Add("@High", SqlDbType.Real).Value = CType(CSng(TextHigh.Text), SqlTypes.SqlSingle)
            End If
            If formulaStr0.Length = 0 Then
                .Parameters.Add("@Formula0", SqlDbType.NVarChar, 250).Value = DBNull.Value
            Else
                .Parameters.Add("@Formula0", SqlDbType.NVarChar, 250).Value = formulaStr0
            End If
            If formulaStr1.Length = 0 Then
                .Parameters.Add("@Formula1", SqlDbType.NVarChar, 250).Value = DBNull.Value
            Else
                .Parameters.Add("@Formula1", SqlDbType.NVarChar, 250).Value = formulaStr1
            End If
            ' A rating is saved only when its label has text; its Tag holds the rating key.
            Select Case R0Label.Text.Length
                Case 0
                    .Parameters.Add("@R0", SqlDbType.TinyInt).Value = DBNull.Value
                Case Else
                    .Parameters.Add("@R0", SqlDbType.TinyInt).Value = CByte(R0Label.Tag)
            End Select
            Select Case R1Label.Text.Length
                Case 0
                    .Parameters.Add("@R1", SqlDbType.TinyInt).Value = DBNull.Value
                Case Else
                    .Parameters.Add("@R1", SqlDbType.TinyInt).Value = CByte(R1Label.Tag)
            End Select
            Select Case R2Label.Text.Length
                Case 0
                    .Parameters.Add("@R2", SqlDbType.TinyInt).Value = DBNull.Value
                Case Else
                    .Parameters.Add("@R2", SqlDbType.TinyInt).Value = CByte(R2Label.Tag)
            End Select
            Select Case R3Label.Text.Length
                Case 0
                    .Parameters.Add("@R3", SqlDbType.TinyInt).Value = DBNull.Value
                Case Else
                    .Parameters.Add("@R3", SqlDbType.TinyInt).Value = CByte(R3Label.Tag)
            End Select
            Select Case R4Label.Text.Length
                Case 0
                    .Parameters.Add("@R4", SqlDbType.TinyInt).Value = DBNull.Value
                Case Else
                    .Parameters.Add("@R4", SqlDbType.TinyInt).Value = CByte(R4Label.Tag)
            End Select

            ' The parameter names are built from the language name, so they match the UPDATE above
            ' only when curLanguage is "English" or "Language".
            .Parameters.Add("@" + MainForm.curLanguage + "Des", SqlDbType.NVarChar, 1000).Value = formDes
            For ii = 0 To 4
                ' Set the norm name
                titleStr = GroupBoxNorms.Controls("Text" + ii.ToString).Text.Trim
                Select Case titleStr.Length
                    Case 0
                        .Parameters.Add("@" + MainForm.curLanguage + ii.ToString, SqlDbType.NVarChar, 4000).Value = DBNull.Value
                    Case Else
                        .Parameters.Add("@" + MainForm.curLanguage + ii.ToString, SqlDbType.NVarChar, 4000).Value = titleStr
                End Select
            Next
            .ExecuteNonQuery()
            .Dispose()

        End With

        ' Set the tag so that the calling procedure can get the number of the test we saved to
        Tag = curTest.ToString

        If failed Then Exit Sub
        Close()
        Exit Sub

errorHandler:
        MsgBox(Err.Description)
        failed = True
        Resume Next

    End Sub


    ' Replaces the test names in a formula (the text between square brackets) with their test numbers, as stored in the database.
    ' A bracketed name may carry its units after a space (e.g., "[HR BPM]"); then both the name and the units are checked.
    ' Bracketed text that names no test in the database is left as it is.
    Private Function FormulaToNum(f As String) As String

        Dim cmd = MainForm.conn.CreateCommand
        Dim reader As SqlCeDataReader
        ' Get array between brackets for search for number
        Dim tmpFormula() As String = Split(f, "[", , CompareMethod.Text)
        Dim tmpFormula2() As String, tmpFormula3() As String, ii As Integer, tmpStr As String

        With cmd
            .Parameters.Add("@TestName", SqlDbType.NVarChar, 100)
            .Parameters.Add("@Units", SqlDbType.NVarChar, 30)

            For ii = 1 To tmpFormula.Length - 1
                ' Check the first part
                tmpFormula2 = Split(tmpFormula(ii), "]", , CompareMethod.Text)
                ' The first lookup uses the name alone and takes the first matching test.
                .CommandText = "SELECT Num FROM Prop WHERE " + MainForm.curLanguage + " = @TestName"
                .Parameters(0).Value = tmpFormula2(0)
                reader = .ExecuteReader
                If reader.Read Then
                    ' Replaces every occurrence of this bracketed name at once.
                    f = f.Replace("[" + tmpFormula2(0) + "]", "[" + reader(0).ToString + "]")
                Else
                    ' Check the last part
                    tmpFormula3 = Split(tmpFormula2(0), " ", , CompareMethod.Text)
                    tmpStr = Strings.Left(tmpFormula2(0), InStrRev(tmpFormula2(0), " ")).Trim
                    .Parameters(0).Value = tmpStr
                    .Parameters(1).Value = tmpFormula3(UBound(tmpFormula3))
                    .CommandText = "SELECT Num FROM Prop WHERE " + MainForm.curLanguage + " = @TestName AND Units = @Units"
                    reader.Close()
                    reader = .ExecuteReader
                    If reader.Read Then f = f.Replace("[" + tmpFormula2(0) + "]", "[" + reader(0).ToString + "]")
                End If
                reader.Close()
            Next
            .Dispose()
        End With
        Return f
    End Function
    ' Returns the Test names of a given formula designation (such that stored in the database as strings).
    ' Formula designations are test numbers in square brackets. If a test name is not unique, its units are added.
    ' Bracketed text that is not the number of a test is kept as it is.
    Private Function FormulaToName(f As String) As String

        Dim tmpFormula() As String, tmpFormula2() As String, ii As Integer, cmd = New SqlCeCommand("Prop", MainForm.conn), reader As SqlCeDataReader, newFormula As String
        With cmd
            .CommandType = CommandType.TableDirect
            .IndexName = "PK_Prop"
            ' This reader is used only to seek by test number, while the same command object is
            ' reused below for the text count query.
            reader = .ExecuteReader
            .CommandType = CommandType.Text
            .Parameters.Add("@TestName", SqlDbType.NVarChar, 100)
            tmpFormula = Split(f, "[")
            newFormula = tmpFormula(0)
            For ii = 1 To tmpFormula.Length - 1
                tmpFormula2 = Split(tmpFormula(ii), "]")
                ' Only bracket contents that read as a number are looked up; anything else is
                ' copied back unchanged.
                If IsNumeric(tmpFormula2(0)) Then
                    If reader.Seek(DbSeekOptions.FirstEqual, CInt(tmpFormula2(0))) Then
                        reader.Read()
                        .CommandText = "SELECT Count(*) FROM Prop WHERE " + MainForm.curLanguage + " = @TestName"
                        .Parameters(0).Value = reader(MainForm.curLanguage)
                        ' A name used by more than one test gets its units appended. For example,
                        ' "[12]" becomes "[HR BPM]", which FormulaToNum can parse back.
                        If CInt(.ExecuteScalar) > 1 Then
                            newFormula = newFormula + "[" + reader(MainForm.curLanguage).ToString + Space(1) + reader(5).ToString + "]" + tmpFormula2(1)
                        Else
                            newFormula = newFormula + "[" + reader(MainForm.curLanguage).ToString + "]" + tmpFormula2(1)
                        End If
                        Continue For
                    End If
                End If
                ' Restores the brackets around text that was not resolved.
                newFormula = newFormula + "[" + tmpFormula2(0) + "]"
                If tmpFormula2.Length > 1 Then newFormula = newFormula + tmpFormula2(1)
            Next
        End With
        cmd.Dispose()
        reader.Close()
        reader.Dispose()
        Return newFormula
    End Function


    ' Display functions menu
    Private Sub ButtonFormulaFunction_Click(sender As Object, e As EventArgs) Handles ButtonFormulaMaleFunction.Click, _
                ButtonFormulaFemaleFunction.Click

        ' Opens the menu at the cursor's screen position.
        ContextMenuStripFunctions.Show(MousePosition)

    End Sub

End Class
