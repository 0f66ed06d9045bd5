' Handles a test-definition form's formula menu, its rating labels and its age-banded norms table.
' A formula menu click builds a male and a female formula string. A female string left empty
' copies the male one, and FormulaToName converts both before they reach Formula0 and Formula1.
' Norms live in normsTable, one row per age band, with row 0 the lowest band, column 1 the band's
' lower age and columns 2 to 9 the scores M0, F0, M1, F1, M2, F2, M3 and F3. SetAgeTabs makes one
' tab per row, so a tab index doubles as a row index. Selecting a tab loads its row into the eight
' boxes, and leaving a box writes it back. Option Compare Text makes the string Select Case tests
' below case-insensitive.
Option Compare Text
Imports System.Data.SqlServerCe
Partial Public Class Tests
    Inherits System.Windows.Forms.Form
#Region "Formula Context Menu"
    ''' <summary>
    ''' One handler serves the function context menu and every formula submenu, choosing the formula
    ''' by the clicked item's Name.
    ''' </summary>
    Private Sub ContextMenuStripFunctions_ItemClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) _
            Handles ContextMenuStripFunctions.ItemClicked, BodyComposition.DropDownItemClicked, PercentFat.DropDownItemClicked, _
            TreadmillToolStripMenuItem.DropDownItemClicked, CycleToolStripMenuItem.DropDownItemClicked, _
            StepToolStripMenuItem.DropDownItemClicked, FieldToolStripMenuItem.DropDownItemClicked, _
            SCOREHeartDiseaseRisk.DropDownItemClicked
        ' Cases that set only formulaMale rely on the copy after the Select to give females the
        ' same formula. An item name matching no case leaves both strings empty and passes them on
        ' as such.
        Dim formulaMale As String = String.Empty
        Dim formulaFemale As String = String.Empty

        Select Case e.ClickedItem.Name
            ' These items open the Composite dialog instead. The current formulas go in and come
            ' back through the Tag of its two weight labels, and Exit Sub skips FormulaToName
            ' because the dialog's result is written straight into the boxes.
            Case "AverageRatings", "Average", "Sum", "Maximum", "Minimum"
                Dim composite As New Composite()
                composite.Tag = e.ClickedItem.Name
                composite.Text = e.ClickedItem.Text
                composite.LabelMaleWeight.Tag = Me.Formula0.Text
                composite.LabelFemaleWeight.Tag = Me.Formula1.Text
                ContextMenuStripFunctions.Close() ' Mono leaves the menu open over the dialog and after it
                composite.ShowDialog(Me)
                Me.Formula0.Text = composite.LabelMaleWeight.Tag.ToString
                Me.Formula1.Text = composite.LabelFemaleWeight.Tag.ToString
                composite.Dispose()
                Exit Sub

            ' Adds one formula line for each of properties 153 and 154 that exists in Prop, joined
            ' by CRLF. With both present the box holds two lines, and with neither it is left
            ' empty.
            Case "HeartDiseaseRisk"
                Dim cmd0 As New SqlCeCommand("SELECT COUNT(*) FROM Prop WHERE Num = 153", MainForm.conn)
                If CInt(cmd0.ExecuteScalar) > 0 Then
                    formulaMale = "HeartDiseaseRisk:([153], [155], [53], [167], [168]))"
                End If
                ' Rewrites "Num = 153" to "Num = 154" so the same command object is run again for
                ' the second property.
                cmd0.CommandText = Replace(cmd0.CommandText, "153", "154")
                If CInt(cmd0.ExecuteScalar) > 0 Then
                    If formulaMale.Length > 0 Then formulaMale += vbCrLf
                    formulaMale += "HeartDiseaseRisk:([154], [156], [53], [167], [168]))"
                End If
                cmd0.Dispose()

            ' The HDL variants keep the last argument, [155] or [156], and the others strip it.
            ' For example, SCOREHighRisk with only 153 present ends as "SCOREHeartRisk:(High,
            ' [167], [53], [153]))" after the Low-to-High swap below.
            Case "SCORELowRisk", "SCOREHighRisk", "SCORELowRiskHDL", "SCOREHighRiskHDL"
                Dim cmd1 As New SqlCeCommand("SELECT COUNT(*) FROM Prop WHERE Num = 153", MainForm.conn)
                If CInt(cmd1.ExecuteScalar) > 0 Then
                    formulaMale = "SCOREHeartRisk:(Low, [167], [53], [153], [155]))"
                    If Not e.ClickedItem.Name.EndsWith("HDL") Then formulaMale = formulaMale.Replace(", [155]", String.Empty)
                End If
                cmd1.CommandText = Replace(cmd1.CommandText, "153", "154")
                If CInt(cmd1.ExecuteScalar) > 0 Then
                    If formulaMale.Length > 0 Then formulaMale += vbCrLf
                    formulaMale += "SCOREHeartRisk:(Low, [167], [53], [154], [156]))"
                    ' This Replace works on the whole joined string, but only the second line
                    ' contains ", [156]", so the first line is untouched.
                    If Not e.ClickedItem.Name.EndsWith("HDL") Then formulaMale = formulaMale.Replace(", [156]", String.Empty)
                End If
                cmd1.Dispose()
                ' StartsWith matches both SCOREHighRisk and SCOREHighRiskHDL, and the Replace
                ' changes Low to High on every line at once.
                If e.ClickedItem.Name.StartsWith("SCOREHighRisk") Then formulaMale = formulaMale.Replace("Low", "High")

            ' Male and female strings are built side by side because they differ in the [20]
            ' threshold (102 against 88) and in the [155] or [156] threshold. The 155 line uses
            ' 1.04 and 1.30, and the 156 line uses 40 and 50.
            Case "MetabolicSyndrome"
                Dim cmd0 As New SqlCeCommand("SELECT COUNT(*) FROM Prop WHERE Num = 155", MainForm.conn)
                If CInt(cmd0.ExecuteScalar) > 0 Then
                    formulaMale = "MetabolicSyndrome:([53]>=130 OR [54]>=85,[20]>=102, [155]<1.04, [162]>=1.7, [164]>=5.6)"
                    formulaFemale = "MetabolicSyndrome:([53]>=130 OR [54]>=85,[20]>=88, [155]<1.30, [162]>=1.7, [164]>=5.6)"
                End If
                cmd0.CommandText = Replace(cmd0.CommandText, "155", "156")
                If CInt(cmd0.ExecuteScalar) > 0 Then
                    If formulaMale.Length > 0 Then formulaMale += vbCrLf
                    ' Each string gets its own CRLF, so both stay two-line when both properties
                    ' exist.
                    If formulaFemale.Length > 0 Then formulaFemale += vbCrLf
                    formulaMale += "MetabolicSyndrome:([53]>=130 OR [54]>=85,[20]>=102, [156]<40, [163]>=150, [165]>=100)"
                    formulaFemale += "MetabolicSyndrome:([53]>=130 OR [54]>=85,[20]>=88, [156]<50, [163]>=150, [165]>=100)"
                End If
                cmd0.Dispose()

            Case "BodyCompositionScore"
                formulaMale = "CPAFLABodyComposition:([20], [37], [38])"

            Case "MaximumOptimalWeight"
                ' The two weight formulas differ only in the braced term. With [Pounds] = 200,
                ' [40] = 30 and the braced term at 20, the result is 200 * 0.7 / 0.8 = 175.
                formulaMale = "[Pounds] * (1-[40]/100)/(1-{1[40]}/100)"

            Case "MaximumHealthyWeight"
                formulaMale = "[Pounds] * (1-[40]/100)/(1-{2[40]}/100)"

            Case "BackHealthComposite"
                formulaMale = "BackHealthComposite:([20], [37], AverageRatings:([2]*2, [132]*1, [142]*1, [145]*2))"

            Case "MusculoSkeletalComposite"
                formulaMale = "AverageRatings:([130]*2, [131]*2, [132]*1, [137]*1, [142]*1, [145]*1)"
                formulaFemale = "AverageRatings:([130]*2, [131]*1, [132]*1, [137]*1, [142]*2, [145]*1)"

            Case "JacksonPollock7"
                formulaMale = "JacksonPollock7:([7], [9], [10], [11], [12], [14], [16])"

            Case "JacksonPollock3a"
                formulaMale = "JacksonPollock3a:([10], [12], [16])"
                formulaFemale = "JacksonPollock3a:([7], [14], [16])"

            Case "JacksonPollock3b"
                formulaMale = "JacksonPollock3b:([10], [7], [9])"
                formulaFemale = "JacksonPollock3b:([7], [14], [12])"

            Case "SloanWeir"
                formulaMale = "SloanWeir:([9], [16])"
                formulaFemale = "SloanWeir:([7], [14])"

            Case "Yuhasz"
                formulaMale = "Yuhasz:([7], [9], [15], [13], [10], [16])"
                formulaFemale = "Yuhasz:([7], [9], [15], [13], [17], [16])"

            Case "DurninWomersley"
                formulaMale = "DurninWomersley:([8], [7], [9], [14])"

            Case "BruceTreadmill"
                ' [74] * 60 + [75] folds the two fields into one total. For example, 10 and 30
                ' give 630, so the male result is 3.88 + 0.056 * 630 = 39.16 and the female result
                ' is 36.34.
                formulaMale = " 3.88 + 0.056 * ([74] * 60 + [75])"
                formulaFemale = " 1.06 + 0.056 * ([74] * 60 + [75])"

            Case "BalkeTreadmill"
                formulaMale = "BalkeTreadmill:([74], [75])"

            Case "BalkeAthleticTreadmill"
                formulaMale = "BalkeAthleticTreadmill:([74], [75])"

            Case "GerkinTreadmill"
                formulaMale = "GerkinTreadmill:([74], [75])"

            Case "ACSMMaxTreadmillRun"
                ' Two lines, one per input field. The second divides [78] by 1.609344 (kilometres
                ' per mile) so it enters the same expression as [77]. With [77] = 6 and [76] = 0,
                ' the first line gives 0.2 * 160.8 + 3.5 = 35.66.
                formulaMale = "0.2 * ([77] * 26.8) + 0.9 * ([77] * 26.8) * ([76] / 100) + 3.5" & vbCrLf
                formulaMale += "0.2 * ([78] / 1.609344 * 26.8) + 0.9 * ([78] / 1.609344 * 26.8) * ([76] / 100) + 3.5"

            Case "ACSMMaxTreadmillWalk"
                formulaMale = "0.1 * ([77] * 26.8) + 1.8 * ([77] * 26.8) * ([76] / 100) + 3.5" & vbCrLf
                formulaMale += "0.1 * ([78] / 1.609344 * 26.8) + 1.8 * ([78] / 1.609344 * 26.8) * ([76] / 100) + 3.5"

            Case "ACSMSubmaxTreadmillRun"
                ' The submaximal forms scale the maximal expression by (220 - [Age]) / [59]. For
                ' example, age 40 with [59] = 150 multiplies it by 180 / 150 = 1.2.
                formulaMale = "(0.2 * ([77] * 26.8) + 0.9 * ([77] * 26.8) * ([76] / 100) + 3.5) * ((220 - [Age]) / [59])" & vbCrLf
                formulaMale += "(0.2 * ([78] / 1.609344 * 26.8) + 0.9 * ([78] / 1.609344 * 26.8) * ([76] / 100) + 3.5) * ((220 - [Age]) / [59])"

            Case "ACSMSubmaxTreadmillWalk"
                formulaMale = "(0.1 * ([77] * 26.8) + 1.8 * ([77] * 26.8) * ([76] / 100) + 3.5) * ((220 - [Age]) / [59])" & vbCrLf
                formulaMale += "(0.1 * ([78] / 1.609344 * 26.8) + 1.8 * ([78] / 1.609344 * 26.8) * ([76] / 100) + 3.5) * ((220 - [Age]) / [59])"

            Case "EbbelingTreadmill"
                formulaMale = "EbbelingTreadmill:([77], [78], [59])"

            Case "ACSMMaxCycle"
                formulaMale = "[101] * 10.8 / [Kilograms] + 7"

            Case "ACSMSubCycle"
                ' The first term is the value at load [95]. Added to it is the difference between
                ' the values at loads [95] and [89], divided by ([98] - [92]) and multiplied by
                ' (220 - [Age] - [98]), which extends the line through the two stages.
                formulaMale = "((([95] * 6.12) * 2 + (3.5 * [Kilograms])) / [Kilograms]) + " & _
                        "(((( [95] * 6.12) * 2 + (3.5 * [Kilograms])) / [Kilograms]) - " & _
                        "((([89] * 6.12) * 2 + (3.5 * [Kilograms])) / [Kilograms])) / ([98] - [92]) * " & _
                        "(220 - [Age] - [98])"
            Case "ACSMArmCycle"
                formulaMale = "3 * ([99] * [100] * 2.4) / [Kilograms] + 3.5"

            Case "AstrandCycle"
                formulaMale = "AstrandCycle:([92], [98], [89], [95], [Kilograms])"

            Case "YMCACycle"
                formulaMale = "YMCACycle:([92], [98], [89], [95], [Kilograms])"

            Case "CPAFLAStep"
                formulaMale = "mCAFT:([Kilograms], [108])"

            Case "CanadianForcesStep"
                formulaMale = "CanadianForcesStep:([kilograms], [108], [59])"

            Case "ACSMStep"
                formulaMale = "0.2 * [109] + (.4125 * 1.33 * 1.8 * [109]) + 3.5"

            Case "QueensCollegeStep"
                formulaMale = "111.33 - (0.42 * [59])"
                formulaFemale = "65.81 - (0.1847 * [59])"

            Case "LegerShuttle"
                ' With [115] = 5 the result is 6 * (4 / 2 + 8.5) - 24.4 = 38.6.
                formulaMale = "6 * (([115] - 1) / 2 + 8.5) - 24.4"

            Case "CanadianForcesShuttle"
                ' [115] picks one of the twenty listed values.
                formulaMale = "ChooseFromIndex:([115], 23.5, 26.6, 29.8, 32.6, 35.7, 38.5, 41.7, 44.5, 47.6, 50.8, 53.6, 56.7, 59.5, 62.7, " & _
                "65.5, 68.6, 71.8, 74.6, 77.7, 80.5)"

            Case "GeorgeRun"
                ' The female version differs only in its constant term.
                formulaMale = "91.736 - (0.1656 * [Kilograms]) - (2.767 * ([119] + [120] / 60))"
                formulaFemale = "88.02 - (0.1656 * [Kilograms]) - (2.767 * ([119] + [120] / 60))"

            Case "CooperRun"
                formulaMale = "22.35 * [116] - 11.288"

            Case "RockportWalk"
                ' The female string is the male one without the trailing + 6.315 term.
                formulaMale = "132.853 - (0.0769 * [Pounds]) - (0.3877 * [Age]) - (3.2649 * ([117] + [118] / 60)) - (0.1565 * [59]) + 6.315"
                formulaFemale = " 132.853 - (0.0769 * [Pounds]) - (0.3877 * [Age]) - (3.2649 * ([117] + [118] / 60)) - (0.1565 * [59])"

            Case "Concept2RowingHigh"
                ' The IF: form takes a condition, then a then-value and an else-value. The weight
                ' threshold is 75 kg for males and 61.36 kg for females.
                formulaMale = "IF:[Kilograms] > 75, (15.7 - (1.5 *  ([4] + [5] / 60))) * 1000 / [Kilograms], (15.1 - (1.5 *  ([4] + [5] / 60))) * 1000) / [Kilograms]"
                formulaFemale = "IF:[Kilograms] > 61.36, (14.9 - (1.5 *  ([4] + [5] / 60))) * 1000 / [Kilograms], (14.6 - (1.5 *  ([4] + [5] / 60))) * 1000) / [Kilograms]"

            Case "Concept2RowingLow"
                formulaMale = "(10.7 - (0.9 *  ([4] + [5] / 60))) * 1000 / [Kilograms]"
                formulaFemale = "(10.26 - (0.93 *  ([4] + [5] / 60))) * 1000 / [Kilograms]"
        End Select

        ' Any case that set no female formula shares the male one.
        If formulaFemale.Length = 0 Then formulaFemale = formulaMale

        ' Every non-composite click reaches here, so both boxes are always overwritten, even with
        ' empty strings.
        Formula0.Text = FormulaToName(formulaMale)
        Formula1.Text = FormulaToName(formulaFemale)

    End Sub
#End Region
#Region "Ratings Context Menu"
    ''' <summary>
    ''' ContextMenuStripRatings.Tag holds the name of the rating label the menu was opened on, and
    ''' that name is used to find the control in GroupBoxNorms.
    ''' </summary>
    Private Sub ContextMenuStripRatings_ItemClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) _
        Handles ContextMenuStripRatings.ItemClicked
        Dim rating As String = ContextMenuStripRatings.Tag.ToString()

        Select Case e.ClickedItem.Name
            Case "ToolStripMenuEditRatings"
                Dim ratingsDlg As New Ratings()
                ContextMenuStripRatings.Close() ' Mono leaves the menu open over the dialog and after it
                ratingsDlg.ShowDialog(Me)

                ' On OK, the shared MainForm.rRatings reader is closed and reopened as a
                ' TableDirect reader on PK_Ratings, which Seek needs. The menu is then rebuilt and
                ' the five labels refreshed from the edited table.
                If ratingsDlg.DialogResult = Windows.Forms.DialogResult.OK Then
                    MainForm.rRatings.Close()

                    Dim cmd As New SqlCeCommand("Ratings", MainForm.conn)
                    With cmd
                        .CommandType = CommandType.TableDirect
                        .IndexName = "PK_Ratings"
                        MainForm.rRatings = .ExecuteReader
                        ' Only the command is disposed here; the reader it returned stays open in
                        ' MainForm.rRatings.
                        .Dispose()
                    End With

                    FillRatingsMenu()

                    Dim ctlRating As Windows.Forms.Control
                    ' Levels 0 to 4 map to R0Label through R4Label. Each label whose Tag holds a
                    ' rating key is looked up again and shown as column 1, two spaces, then the
                    ' column for curLanguage. A key no longer found empties the text but keeps the
                    ' Tag.
                    For level As Integer = 0 To 4
                        ctlRating = Me.GroupBoxNorms.Controls.Item("R" & level.ToString & "Label")
                        If Not ctlRating.Tag Is Nothing Then
                            If MainForm.rRatings.Seek(DbSeekOptions.FirstEqual, CInt(ctlRating.Tag)) Then
                                MainForm.rRatings.Read()
                                ctlRating.Text = MainForm.rRatings.Item(1) & Space(2) & MainForm.rRatings.Item(MainForm.curLanguage)
                            Else
                                ctlRating.Text = String.Empty
                            End If
                        End If
                    Next
                End If
                ratingsDlg.Dispose()

            Case "ClearRatingToolStripMenuItem"
                ' Emptying the text fires R_TextChanged, which blanks the cell and calls
                ' ChangeRatingLevel.
                Me.GroupBoxNorms.Controls.Item(rating).Text = String.Empty
                Me.GroupBoxNorms.Controls.Item(rating).Tag = Nothing

            Case Else
                ' Any other item is a rating. Its Name becomes the label's Tag and later passes
                ' through CInt for Seek, so those names must be numeric.
                Me.GroupBoxNorms.Controls.Item(rating).Text = e.ClickedItem.Text
                Me.GroupBoxNorms.Controls.Item(rating).Tag = e.ClickedItem.Name
                ChangeRatingLevel()
        End Select

    End Sub
#End Region
#Region "NormsTable"
    Private Sub AgeTabs_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) _
            Handles AgeTabs.SelectedIndexChanged
        ' SelectedIndex is -1 while no tab is selected, and there is then no row to load.
        If AgeTabs.SelectedIndex = -1 Then Exit Sub

        ' The first tab is the base band and cannot be removed.
        ButtonAgeMinus.Enabled = AgeTabs.SelectedIndex > 0

        ' When rows exist, tabs and rows match one to one, so SelectedIndex indexes the row
        ' directly. An empty table has a single tab and all boxes are cleared.
        If normsTable.Rows.Count > 0 Then
            With normsTable.Rows(AgeTabs.SelectedIndex)
                F3TextBox.Text = .Item(9).ToString
                M3TextBox.Text = .Item(8).ToString
                F2TextBox.Text = .Item(7).ToString
                M2TextBox.Text = .Item(6).ToString
                F1TextBox.Text = .Item(5).ToString
                M1TextBox.Text = .Item(4).ToString
                F0TextBox.Text = .Item(3).ToString
                M0TextBox.Text = .Item(2).ToString
            End With
        Else
            M0TextBox.Text = String.Empty
            F0TextBox.Text = String.Empty
            M1TextBox.Text = String.Empty
            F1TextBox.Text = String.Empty
            M2TextBox.Text = String.Empty
            F2TextBox.Text = String.Empty
            M3TextBox.Text = String.Empty
            F3TextBox.Text = String.Empty
        End If
        M0TextBox.Focus()

    End Sub
    ''' <summary>
    ''' Writes a box back to the selected row, using the box name's first two characters ("M0" to
    ''' "F3") as the column name.
    ''' </summary>
    Private Sub M_F_TextBox_Validated(ByVal sender As Object, ByVal e As System.EventArgs) _
        Handles M0TextBox.Validated, F0TextBox.Validated, M1TextBox.Validated, F1TextBox.Validated, _
        M2TextBox.Validated, F2TextBox.Validated, M3TextBox.Validated, F3TextBox.Validated
        If normsTable Is Nothing Then Exit Sub

        Dim txtScores As TextBox = sender
        Dim scoreName As String = txtScores.Name.Substring(0, 2)
        Dim count As Integer = normsTable.Rows.Count

        If txtScores.Text.Length = 0 Then
            ' A blank box stores DBNull, but only if the row exists; blanking a box on a band with
            ' no row does nothing.
            If AgeTabs.SelectedIndex < count Then normsTable.Rows(AgeTabs.SelectedIndex).Item(scoreName) = DBNull.Value
        Else
            If AgeTabs.SelectedIndex >= count Then
                ' A value typed on a tab with no row yet creates the row, with -1 in column 0 and
                ' the tab's Name as the age.
                normsTable.Rows.Add(New Object() {-1, Convert.ToInt16(AgeTabs.TabPages(AgeTabs.SelectedIndex).Name)})
            End If
            normsTable.Rows(AgeTabs.SelectedIndex).Item(scoreName) = CSng(txtScores.Text)
        End If
    End Sub
    ''' <summary>
    ''' M0 and F0 have no lower bound, so only levels 1 to 3 are checked here (M0 and F0 need only be
    ''' numbers, M0_F0_TextBox_Validating). Each box must be strictly greater than the box one level
    ''' below for the same sex. For example, M0 = 10 with M1 = 10 is rejected and focus stays in M1.
    ''' </summary>
    Private Sub M_F_TextBox_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) _
        Handles M1TextBox.Validating, M2TextBox.Validating, M3TextBox.Validating, F1TextBox.Validating, _
        F2TextBox.Validating, F3TextBox.Validating
        ' If the lower box is blank or not numeric, its CSng fails and minVal keeps 0, so this box
        ' must then be greater than 0.
        On Error Resume Next
        Dim txtScores As TextBox = sender
        Dim minVal As Single
        ' A blank box passes; M_F_TextBox_Validated then stores DBNull.
        If txtScores.Text.Trim.Length = 0 Then Exit Sub

        Select Case txtScores.Name.Substring(0, 2)
            Case "M1"
                minVal = CSng(M0TextBox.Text)
            Case "F1"
                minVal = CSng(F0TextBox.Text)
            Case "M2"
                minVal = CSng(M1TextBox.Text)
            Case "F2"
                minVal = CSng(F1TextBox.Text)
            Case "M3"
                minVal = CSng(M2TextBox.Text)
            Case "F3"
                minVal = CSng(F2TextBox.Text)
        End Select
        If minVal >= CSng(txtScores.Text.Trim) Then
            MsgBox(My.Resources.enterScoresLowestHighest, MsgBoxStyle.Critical, Me.Text)
            e.Cancel = True
        End If
    End Sub
    Private Sub M0_F0_TextBox_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) _
        Handles M0TextBox.Validating, F0TextBox.Validating
        ' M0 and F0 may be blank or any number, since they have no lower neighbour to exceed.
        If sender.Text.Trim.Length > 0 AndAlso Not IsNumeric(sender.Text) Then
            MsgBox(My.Resources.validNumber, MsgBoxStyle.Critical, My.Resources.invalidEntry)
            e.Cancel = True
        End If
    End Sub
    ''' <summary>
    ''' Rebuilds the tabs from column 1 of each row and then selects index. Rows with ages 0, 20, 21
    ''' and 30 give tabs for ages below 20, "   20", "21 - 29" and "&gt;= 30".
    ''' </summary>
    Private Sub SetAgeTabs(ByVal index As Integer)
        Dim age As Integer
        Dim row As Integer = 1

        With AgeTabs
            .SuspendLayout()
            ' With one row or none, a single all-ages tab is kept and row stays 1, so the loop
            ' below removes every other tab.
            If normsTable.Rows.Count < 2 Then
                .TabPages.Item(0).Text = My.Resources.allAges
            Else
                For row = 1 To normsTable.Rows.Count - 1
                    age = normsTable.Rows(row)(1)
                    If .TabPages.Count < row + 1 Then
                        .TabPages.Add(String.Empty)
                        .TabPages(row).UseVisualStyleBackColor = True
                    End If

                    .TabPages(row).Name = age.ToString
                    ' Each pass can label only the previous tab, because a band's upper end is the
                    ' next row's age minus one.
                    If row = 1 Then
                        .TabPages.Item(row - 1).Text = My.Resources.ages & " <" & .TabPages.Item(1).Name
                    Else
                        ' The tab Name is a string and is compared with an integer here; a band
                        ' one year wide is shown as its single age, right-aligned in five
                        ' characters.
                        If .TabPages.Item(row - 1).Name = age - 1 Then
                            .TabPages(row - 1).Text = RSet(age - 1, 5)
                        Else
                            .TabPages.Item(row - 1).Text = .TabPages.Item(row - 1).Name & " - " & age - 1
                        End If
                    End If
                Next
                ' After the loop, row - 1 is the last tab, which is open-ended.
                .TabPages.Item(row - 1).Text = ">= " & .TabPages.Item(row - 1).Name
            End If
            ' Drops tabs left over from rows that no longer exist.
            Do While .TabPages.Count > row
                .TabPages.RemoveAt(.TabPages.Count - 1)
            Loop

            ' Setting SelectedIndex to its current value raises no event, so the handler is called
            ' directly to reload the boxes.
            If index = .SelectedIndex Then
                AgeTabs_SelectedIndexChanged(.TabPages.Item(0), EventArgs.Empty)
            Else
                .SelectedIndex = index
            End If
            ButtonAgeMinus.Enabled = .TabCount > 1 And .SelectedIndex > 0
            .ResumeLayout()
        End With
    End Sub
    ''' <summary>
    ''' Adds an age band and keeps rows sorted by column 1. An empty table first gets a base row
    ''' with age 0, and entering an age already present changes nothing.
    ''' </summary>
    Private Sub ButtonAgePlus_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonAgePlus.Click
        Dim age As String = InputBox(My.Resources.enterAgeRange, ButtonAgePlus.Text)
        Dim ageNumeric As Integer
        Dim row As Integer
        ' InputBox returns an empty string on Cancel, so Cancel does nothing.
        If age.Trim.Length = 0 Then Exit Sub

        If IsNumeric(age) Then
            ageNumeric = CInt(age)
            With normsTable.Rows
                If .Count = 0 Then .Add(New Object() {curTest, 0, DBNull.Value, DBNull.Value, _
                    DBNull.Value, DBNull.Value, DBNull.Value, DBNull.Value, DBNull.Value, DBNull.Value})

                ' Finds the first row with a larger age and inserts before it, or appends after
                ' the last row. For example, with ages 0, 20 and 30, entering 25 inserts at index
                ' 2 and entering 40 appends.
                For row = 1 To .Count
                    If row = .Count Then
                        .Add(New Object() {curTest, ageNumeric, DBNull.Value, DBNull.Value, _
                            DBNull.Value, DBNull.Value, DBNull.Value, DBNull.Value, DBNull.Value, DBNull.Value})
                        Exit For
                    ElseIf ageNumeric = .Item(row).Item(1) Then
                        Exit Sub
                    ElseIf ageNumeric < .Item(row).Item(1) Then
                        Dim newRow As DataRow = normsTable.NewRow
                        newRow.Item(0) = curTest
                        newRow.Item(1) = ageNumeric
                        .InsertAt(newRow, row)
                        Exit For
                    End If
                Next
                ' The last tab is selected, which is the new band only when it was appended.
                SetAgeTabs(.Count - 1)
            End With
        Else
            MsgBox(My.Resources.invalidEntry, MsgBoxStyle.Critical, ButtonAgePlus.Text)
        End If
    End Sub
    Private Sub ButtonAgeMinus_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonAgeMinus.Click
        On Error Resume Next
        If MsgBox(My.Resources.areYouSure, MsgBoxStyle.OkCancel, ButtonAgeMinus.Text) = MsgBoxResult.Cancel Then Exit Sub

        ' The deletion is saved at once through normsAdapter. After Update the deleted row leaves
        ' Rows, so SetAgeTabs rebuilds from the remaining rows and selects the first tab.
        normsTable.Rows(AgeTabs.SelectedIndex).Delete()
        normsAdapter.Update(normsTable)
        SetAgeTabs(0)
    End Sub
#End Region
    Private Sub Formula_Enter(ByVal sender As Object, ByVal e As System.EventArgs) _
            Handles Formula0.Enter, Formula1.Enter, TextDescription.Enter
        ' While one of these boxes has focus, Enter does not press ButtonSave; Formula_Leave
        ' restores it.
        AcceptButton = Nothing
    End Sub
    Private Sub Formula_Leave(ByVal sender As Object, ByVal e As System.EventArgs) _
            Handles Formula0.Leave, Formula1.Leave, TextDescription.Leave
        AcceptButton = ButtonSave
    End Sub
    Private Sub Text_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) _
            Handles Formula0.KeyPress, Formula1.KeyPress, TextDescription.KeyPress, TextName.KeyPress, _
            TextUnits.KeyPress
        ' Setting Handled drops the apostrophe key before it reaches any of these five boxes.
        If e.KeyChar = "'" Then e.Handled = True
    End Sub
    Private Sub R_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) _
            Handles R0Label.TextChanged, R1Label.TextChanged, R2Label.TextChanged, R3Label.TextChanged, R4Label.TextChanged
        'Highlight the rating cell
        Dim ctlRating As Windows.Forms.Control = sender
        ' An empty cell is painted white on white and the rating level is recomputed.
        If ctlRating.Text.Length = 0 Then
            ctlRating.BackColor = Color.White
            ctlRating.ForeColor = Color.White
            ChangeRatingLevel()
        Else
            Select Case ctlRating.Text.Substring(0, 1)
                Case "0"
                    ctlRating.BackColor = Color.Red
                    ctlRating.ForeColor = Color.White
                Case "1"
                    ctlRating.BackColor = Color.Orange
                    ctlRating.ForeColor = Color.Black
                Case "2"
                    ctlRating.BackColor = Color.Yellow
                    ctlRating.ForeColor = Color.Black
                Case "3"
                    ctlRating.BackColor = Color.Green
                    ctlRating.ForeColor = Color.White
                Case Else
                    ctlRating.BackColor = Color.Blue
                    ctlRating.ForeColor = Color.White
            End Select
        End If
        ' Refresh repaints the cell at once with its new colours.
        ctlRating.Refresh()
    End Sub
End Class
