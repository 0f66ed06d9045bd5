' Builds the template layout editor: on load, a space-separated layout string is turned into
' sections, tables and draggable test labels, and every test not placed goes to the pool panel.
' The layout comes from the Tag when it ends with a backtick, and from the built-in default
' otherwise. Labels can be reordered or moved between containers by drag and drop, copied with
' Ctrl, or sent back to the pool by right-click. Separate helpers attach to or start Word, open a
' document, and save it as a .dot under Template\Appraisal. The handlers share w, mainDoc,
' curControl, curTable, dragControl and dragBoxFromMouseDown. Option Compare Text makes the =
' comparisons below case-insensitive.
Option Compare Text

Partial Public Class Template
	Inherits System.Windows.Forms.Form

	Private Sub CloseWord(ByRef title As String)
		' Each failing step shows its message and Resume Next carries on with the next statement,
		' so a failed delete still lets SaveAs run.
		On Error GoTo err_handler
		If mainDoc IsNot Nothing Then
			Dim sourceFile As String = MainForm.dataDir & "Template\Appraisal\" & title & ".dot"

			w.WindowState = 1
			w.ScreenUpdating = True
			mainDoc.Activate()
			w.ActiveWindow.View.ShowBookmarks = True
			w.ActiveWindow.View.Type = 3

			Dim doc As Object

			If w.Documents.Count > 0 Then
				' An open document with the target name is closed, saving its changes, so that
				' Word releases the file before it is deleted and rewritten.
				For Each doc In w.Documents
					' Option Compare Text makes this name match case-insensitive.
					If doc.Name = title & ".dot" Then
						doc.Close(True)
					End If
				Next
			End If
			If My.Computer.FileSystem.FileExists(sourceFile) Then My.Computer.FileSystem.DeleteFile(sourceFile)
			mainDoc.SaveAs(sourceFile, 1, , , False)
			w.Visible = True
			w.Activate()

			' The caret is left at the start of the saved document, and both Word references are
			' dropped so later calls start fresh.
			curRange = mainDoc.Range
			curRange.Collapse(1)
			curRange.Select()
			mainDoc = Nothing
		End If
		Me.w = Nothing
		Exit Sub
err_handler:
		MsgBox(Err.Description)
		Resume Next
	End Sub
	Private Sub OpenWordDoc(ByVal f As String)
		Try
			' GetObject attaches to a running Word and throws if none runs; only then is a new
			' instance started.
			Me.w = GetObject(, "Word.Application")
		Catch
			Try
				Me.w = CreateObject("Word.Application")
			Catch ex As Exception
				MsgBox(My.Resources.msWordRequired, MsgBoxStyle.Critical)
				Exit Sub
			End Try
		End Try
		With Me.w
			Try
				' mainDoc holds the opened document for CloseWord; a failure here is reported and
				' mainDoc is left unchanged.
				Me.mainDoc = .Documents.Open(f)

				.Visible = True
				.WindowState = 1

				.ActiveWindow.View.Type = 3
				.Activate()
			Catch ex As Exception
				MsgBox(ex.Message, MsgBoxStyle.Critical)
			End Try
		End With
	End Sub

	Private Sub Template_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
		On Error GoTo err_handler

		' The form leaves a 30-pixel margin above and below the main form.
		Me.Height = MainForm.Height - 60
		Me.Top = MainForm.Top + 30

		Dim defaultLayout, s, tests As String
		Dim isCustomized As Boolean
		tests = String.Empty

		defaultLayout = "np 172 " & _
			"TS 39 40 79 80 81 82 148 83 149 84 85 102 103 104 105 106 110 111 112 113 121 122 123 124 125 126 146 147 166 * " & _
			"an " & _
			"np 2 3 " & _
			"np hw 39 40 43 " & _
			"TL3 30 31 32 33 34 35 * " & _
			"TP+ 0 37 38 39 40 43 41 42 * " & _
			"TP+ 7 8 9 10 11 12 13 14 15 16 17 18 * " & _
			"TP+ 20 21 22 23 24 25 26 27 28 * " & _
			"np 79 80 81 82 148 83 149 84 85 102 103 104 105 106 110 111 112 113 121 122 123 124 125 126 71 72 " & _
			"hr " & _
			"np 53 54 55 " & _
			"TC3 57 58 59 61 62 63 64 65 66 67 68 69 * " & _
			"48 51 " & _
			"np 130 131 132 133 134 135 136 137 139 141 173 150 151 142 143 144 145 146 147 " & _
			"np 153 154 155 156 157 158 159 160 161 162 163 164 165 166 169"

		' The Tag holds the test list, then optionally a second part after the Chr(183) separator.
		Dim tokens() As String = Me.Tag.ToString().Split(Chr(183))

		If tokens.Length > 1 Then
			' A trailing backtick marks a saved custom layout held in the first part; otherwise
			' the second part is the template name and the default layout is used.
			If tokens(1).EndsWith("`") Then
				isCustomized = True
				' A leading "np" makes sure the first items land in a section.
				If Not tokens(0).StartsWith("np") Then tokens(0) = "np " & tokens(0)
				tokens = tokens(0).Split()
			Else
				TextTemplateName.Text = tokens(1).Trim
				tokens = defaultLayout.Split()
			End If
		Else
			tokens = defaultLayout.Split()
		End If

		For Each s In tokens
			s = s.Trim()
			If s.Length = 0 Then Continue For

			If s.StartsWith("np") Then
				If curControl Is Nothing Then
					curControl = Me.Section0
				ElseIf curControl.Controls.Count > 3 Then
					curControl = Me.PanelMain.Controls("Section" & (CInt(curControl.Name.Substring(7)) + 1).ToString)
				End If
				If s.Length > 2 Then
					' Text after "np" is the section title; Chr(189) stands in for spaces because
					' tokens are split on spaces.
					curControl.Controls.Item(2).Text = s.Substring(2).Replace(Chr(189), Space(1))
				End If
				curTable = Nothing

			ElseIf s.Equals("*") Then
				' "*" closes the current table, and a table left with no labels is removed.
				If Not curTable Is Nothing Then
					If curTable.Controls.Count = 0 Then
						curControl.Controls.Remove(curTable)
					End If
					curTable = Nothing
				End If

			ElseIf s.StartsWith("TS") OrElse s.StartsWith("TR") OrElse s.StartsWith("TL") OrElse s.StartsWith("TC") OrElse s.StartsWith("TP") Then
				AddTable(s)
				' Following numbers go into the control at index 0 of the section until a "*" or
				' "np" token.
				curTable = curControl.Controls(0)
			ElseIf s = "hr" OrElse s = "hm" OrElse s = "hw" OrElse s = "an" Then ' any case: a build saves these as typed in the menu (HR, HM, HW, AN)
				' These items take no children, so following numbers go straight into the section.
				AddTable(s)
				curTable = Nothing

			ElseIf IsNumeric(s) Then
				' A number is placed only if it appears space-padded in the Tag, and is then
				' recorded in tests. "0" (the weight row) is always placed but not recorded; any
				' other number is skipped.
				If Me.Tag.Contains(Space(1) & s & Space(1)) Then
					tests &= Space(1) & s & Space(1)
				ElseIf s.Equals("0") Then
				Else
					Continue For
				End If

				Dim lbl As Label = AddTest(s)
				' AddTest leaves the text empty for a name unknown to the main form, and such
				' labels are dropped.
				If lbl.Text.Length Then
					If curTable Is Nothing Then
						curControl.Controls.Add(lbl)
					Else
						curTable.Controls.Add(lbl)
					End If
					' Docked-top controls stack in reverse index order, so moving each new label
					' to index 0 shows labels top to bottom in token order.
					lbl.BringToFront()
				End If
			End If
		Next

		With Me.PanelTests.Controls
			If isCustomized Then
				' For a custom layout, the pool is rebuilt from the main form's test list. Bold
				' tests are always added, disabled and bold; other tests are skipped if already
				' placed.
				For i As Integer = MainForm.PanelTests.Controls.Count - 1 To 0 Step -1
					s = MainForm.PanelTests.Controls(i).Name
					Dim lbl As Label = AddTest(s)
					If MainForm.PanelTests.Controls(i).Font.Bold Then
						lbl.Enabled = False
						lbl.Font = New Font(lbl.Font.FontFamily, lbl.Font.Size, FontStyle.Bold)
					Else
						If tests.Contains(Space(1) & s & Space(1)) Then Continue For
					End If
					.Add(lbl)
				Next
			Else
				' Every Tag token not placed is offered. Tokens that are not tests, such as the
				' template name, yield empty labels and are skipped.
				For Each s In Me.Tag.ToString.Split()
					If s.Trim.Length = 0 Then Continue For
					If tests.Contains(Space(1) & s.Trim & Space(1)) Then Continue For
					Dim lbl As Label = AddTest(s)
					If lbl.Text.Length > 0 Then
						.Add(lbl)
						lbl.BringToFront()
					End If
				Next
			End If
		End With
		Exit Sub
err_handler:
		MsgBox("Template_Load: " & Err.Description)
		Resume Next
	End Sub

	Private Sub Template_Shown(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Shown
		Dim startupDir As String = My.Application.Info.DirectoryPath
		Dim file As String

		With My.Computer.FileSystem
			' A non-English language selects the file variants with the "F" suffix.
			Dim f As String = IIf(MainForm.curLanguage.Equals("English"), String.Empty, "F")
			file = .CombinePath(MainForm.dataDir & "Template", "CoverPage" & f & ".doc")
			' Each default file is copied from the program folder only when missing, so a user's
			' edited copy is never overwritten.
			If Not .FileExists(file) Then
				.CopyFile(.CombinePath(startupDir, "CoverPage" & f & ".doc"), file)
			End If

			file = .CombinePath(MainForm.dataDir & "Template", "ClientHeader" & f & ".doc")
			If Not .FileExists(file) Then
				.CopyFile(.CombinePath(startupDir, "ClientHeader.doc"), file)
			End If

			file = .CombinePath(MainForm.dataDir & "Template", "Test.dot")
			If Not .FileExists(file) Then
				.CopyFile(.CombinePath(startupDir, "Test.dot"), file)
			End If

			file = .CombinePath(MainForm.dataDir & "Template", "Question.dot")
			If Not .FileExists(file) Then
				.CopyFile(.CombinePath(startupDir, "Question.dot"), file)
			End If

			file = .CombinePath(MainForm.dataDir & "Template", "Observation.dot")
			If Not .FileExists(file) Then
				.CopyFile(.CombinePath(startupDir, "Observation.dot"), file)
			End If
		End With
	End Sub

	Private Function AddTest(ByRef s As String) As Label
		' When s names no control in the main form's test panel, the Text lookup fails, is
		' ignored, and the label keeps empty text.
		On Error Resume Next
		Dim lbl As New Label()
		With lbl
			.Height = 25
			.Padding = New System.Windows.Forms.Padding(6, 0, 0, 3)
			.Dock = DockStyle.Top
			.AllowDrop = True
			.Cursor = Cursors.Arrow
			.BackColor = Color.Transparent
			.ForeColor = Color.FromKnownColor(KnownColor.ControlText)
			.TextAlign = ContentAlignment.MiddleLeft
			If s.Equals("0") Then
				.Text = My.Resources.weight
			Else
				.Text = MainForm.PanelTests.Controls.Item(s).Text
			End If
			' The name is the test key: it is used to rebuild a copy on Ctrl-drop and to find the
			' dropped label when reordering.
			.Name = s
			AddHandler .MouseEnter, AddressOf Test_MouseEnter
			AddHandler .MouseLeave, AddressOf Test_MouseLeave
			AddHandler .MouseDown, AddressOf Test_MouseDown
			AddHandler .MouseMove, AddressOf Test_MouseMove
			AddHandler .MouseUp, AddressOf Test_MouseUp

			AddHandler .DragEnter, AddressOf Test_DragEnter
			AddHandler .DragLeave, AddressOf Test_DragLeave
			AddHandler .DragDrop, AddressOf Test_DragDrop
		End With
		Return lbl
	End Function

	Private Sub Test_DragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs)
		e.Effect = DragDropEffects.Move
		If Me.dragControl Is Nothing Then Exit Sub ' a drag from another program

		Dim p As Control = Me.dragControl.Parent
		If sender Is Me.dragControl Then Exit Sub
		If Me.dragControl.Name.StartsWith("Marker") Then Exit Sub

		' A sender inside a GroupBox is a table row; a table cannot be dropped into a table, and
		' the section panel holding the table is the one scrolled.
		Dim c As Control = sender.Parent
		Dim p2 As Panel
		If TypeOf c Is GroupBox Then
			If TypeOf Me.dragControl Is GroupBox Then
				Exit Sub
			Else
				p2 = c.Parent
			End If
		Else
			p2 = c
		End If

		Dim y As Integer
		' Within one container, when the dragged label has the higher index (shown higher), the
		' marker line goes at the sender's bottom edge; otherwise it stays at y = 0, the top.
		If c Is p Then
			If p.Controls.IndexOf(Me.dragControl) > p.Controls.IndexOf(sender) Then
				y = sender.Height - 1
			End If
		End If
		Using g As Graphics = sender.CreateGraphics()
			g.DrawLine(Pens.Blue, 0, y, sender.width, y)
		End Using
		' The scroll goes forward when the line is at the bottom edge and backward when it is at
		' the top.
		p2.ScrollControlIntoView(p2.GetNextControl(sender, (y <> 0)))
	End Sub

	Private Sub Test_DragLeave(ByVal sender As Object, ByVal e As System.EventArgs)
		Dim c As Control = sender
		c.Refresh()
	End Sub

	Private Sub Test_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs)
		If Me.dragControl Is Nothing OrElse Me.dragControl Is sender OrElse Me.dragControl.Name.StartsWith("Section") Then
			Me.dragControl = Nothing
			sender.Refresh()
			Exit Sub
		End If

		Dim p As Control = sender.Parent
		Dim i As Integer = p.Controls.IndexOf(sender)
		' Bit 8 of KeyState is the Ctrl key; ModifierKeys is also checked.
		Dim copyme As Boolean = ((e.KeyState And 8) = 8) OrElse Control.ModifierKeys.HasFlag(Keys.Control) 'CTRL key pressed

		If TypeOf p Is GroupBox AndAlso TypeOf Me.dragControl Is GroupBox Then
			Me.dragControl = Nothing
			sender.Refresh()
			Exit Sub
		End If

		'если тянется в новую секцию или в другую таблицу с CTRL то вставляем после sender-a
		'иначе вставляем на место sender-a
		If Not p Is Me.dragControl.Parent Then
			i += 1
		ElseIf copyme Then
			' A Ctrl-copy into its own container is refused, so no container gets a duplicate this
			' way.
			Me.dragControl = Nothing
			sender.Refresh()
			Exit Sub
		End If

		' Layout is suspended so that each reorder step below does not redock the whole container.
		p.SuspendLayout()
		With p.Controls
			If copyme Then
				' A copy is a fresh label built from the same test name, and the original stays in
				' its container.
				Me.dragControl = AddTest(Me.dragControl.Name)
			End If
			.Add(Me.dragControl)
			Me.dragControl.BringToFront()

			'in case user drop above another element
			While .Item(i).Name <> Me.dragControl.Name
				' Worked example: the container holds [A,B,C,D] and X is dropped on C from
				' elsewhere, so i = 3. Adding X and bringing it to the front gives [X,A,B,C,D].
				' The loop then brings C, B and A to the front, giving [A,B,C,X,D], so X lands
				' just below C.
				.Item(i).BringToFront()
			End While
		End With
		p.ResumeLayout()
		sender.Refresh()

		Me.dragControl = Nothing
	End Sub

	Private Sub Test_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs)
		Dim c As Control = sender
		c.BackColor = Color.LightYellow
	End Sub

	Private Sub Test_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs)
		Dim c As Control = sender
		c.BackColor = Color.Transparent
	End Sub

	Private Sub Test_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Marker0.MouseDown, Marker1.MouseDown, Marker9.MouseDown, Marker8.MouseDown, Marker7.MouseDown, Marker6.MouseDown, Marker5.MouseDown, Marker4.MouseDown, Marker3.MouseDown, Marker2.MouseDown
		' The left button starts a drag once the pointer leaves a drag box around this point; the
		' right button on a placed test offers to put it back in the pool.
		If e.Button = MouseButtons.Left Then
			' Markers share these handlers, so they start drags too, but DragEnter draws no line
			' for them.
			dragControl = sender
			Dim dragSize As Size = SystemInformation.DragSize
			dragBoxFromMouseDown = New Rectangle(New Point(e.X - dragSize.Width \ 2, e.Y - dragSize.Height \ 2), dragSize)
		ElseIf e.Button = MouseButtons.Right AndAlso Not sender.Parent Is PanelTests AndAlso Not sender.Name.StartsWith("Marker") Then
			Dim menu As New ContextMenuStrip
			' The menu item carries the label in its Tag for the click handler.
			menu.Items.Add(My.Resources.remove & " '" & sender.Text & "'").Tag = sender
			AddHandler menu.ItemClicked, AddressOf MenuTestDelete_ItemClicked
			menu.Show(sender, e.Location)
		End If
	End Sub

	Private Sub MenuTestDelete_ItemClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs)
		' The label stored in the item's Tag is handed back to the pool.
		PanelTestsAdd(e.ClickedItem.Tag)
	End Sub

	Private Sub Test_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Marker0.MouseUp, Marker1.MouseUp, Marker9.MouseUp, Marker8.MouseUp, Marker7.MouseUp, Marker6.MouseUp, Marker5.MouseUp, Marker4.MouseUp, Marker3.MouseUp, Marker2.MouseUp
		dragControl = Nothing
	End Sub

	Private Sub Test_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Marker0.MouseMove, Marker1.MouseMove, Marker9.MouseMove, Marker8.MouseMove, Marker7.MouseMove, Marker6.MouseMove, Marker5.MouseMove, Marker4.MouseMove, Marker3.MouseMove, Marker2.MouseMove
		' A drag starts only after a left-button move leaves the box. Clearing the box keeps it
		' from starting again; a move with no button held cancels the pending drag.
		If dragControl IsNot Nothing AndAlso (dragBoxFromMouseDown <> Rectangle.Empty And Not dragBoxFromMouseDown.Contains(e.X, e.Y)) Then
			If e.Button = MouseButtons.Left Then
				dragBoxFromMouseDown = Rectangle.Empty ' Mono's drag loop sends button-less moves here
				dragControl.DoDragDrop(dragControl.Name, DragDropEffects.Move)
			Else
				dragControl = Nothing
			End If
		End If
	End Sub
	Private Function AddTableSubItem(ByRef s As String) As Label
		' Unlike AddTest, the label has no name and no mouse handlers, so it cannot be dragged and
		' only reacts to drags entering it.
		Dim lbl As New Label()
		With lbl
			.Text = s
			.Height = 25
			.Padding = New System.Windows.Forms.Padding(6, 0, 0, 3)
			.Dock = DockStyle.Top
			.AllowDrop = True
			.Cursor = Cursors.Arrow
			.BackColor = Color.Transparent
			.ForeColor = Color.FromKnownColor(KnownColor.ControlText)
			.TextAlign = ContentAlignment.MiddleLeft

			AddHandler .DragEnter, AddressOf TableTest_DragEnter
		End With
		Return lbl
	End Function

End Class
