' Lets the user lay out a template form: section panels, each with a marker label, hold tables
' shown as docked GroupBoxes, and test tables hold test controls that can be dragged between them.
' Clicking a marker or a table opens a context menu built by Table_Click and SetTableMenuItems.
' Table_Click stores the clicked section or table in curControl, which MenuTables_ItemClicked and
' AddTable then act on, so a menu choice always follows that call. Drag handlers share
' dragControl, mark an accepting target with a yellow BackColor on DragEnter, check that colour on
' DragDrop, and then move controls by changing their z-order. A separate menu opens or resets the
' Word template files kept under the data directory, and Option Compare Text makes the Select Case
' and <> string tests case-insensitive.
Option Compare Text

Partial Public Class Template
    Inherits System.Windows.Forms.Form

#Region "General"
    ''' <summary>
    ''' Creates a table GroupBox of kind tableName inside the section panel held in curControl,
    ''' which must be a Panel. The first two letters name a form control that supplies the legend
    ''' text and colour, and any further characters become a bracketed suffix, so "TC5" gets the TC
    ''' legend plus "(5 columns)" and "TP+" gets "(+)". Tag keeps the full name, which later tells
    ''' test tables (names starting with "T") from the others.
    ''' </summary>
    Private Sub AddTable(ByRef tableName As String)
        On Error GoTo errHandler
        Dim legendName As String
        Dim subItemText As String = String.Empty
        Dim gb As New GroupBox

        legendName = tableName.Substring(0, 2).ToUpper
        ' AN, HW, HR and HM get a descriptive label inside; the other kinds start empty.
        Select Case tableName
            Case "AN"
                subItemText = LabelDear.Text & Space(5) & LabelYourAppraisal.Text
            Case "HW"
                subItemText = My.Resources.height & ", " & My.Resources.weight & ", " & My.Resources.bmi & ", " & My.Resources.so5s
            Case "HR"
                subItemText = My.Resources.hrReserveFormula
            Case "HM"
                subItemText = My.Resources.hrMaximumFormula
                ' HM has no legend control of its own, so it shares HR's text and colour.
                legendName = "HR"
        End Select

        With gb
            If subItemText.Length > 0 Then
                .Controls.Add(AddTableSubItem(subItemText))
            End If
            .Tag = tableName
            .Padding = New Padding(0, 3, 0, 1)
            .BackColor = Color.Transparent
            .ForeColor = Me.Controls(legendName).ForeColor
            .Text = Me.Controls(legendName).Text
            If tableName.Length > 2 Then
                Dim suffix As String = tableName.Substring(2)
                .Text &= "  (" & IIf(IsNumeric(suffix), suffix & Space(1) & My.Resources.columns, suffix) & ")"
            End If
            .Dock = DockStyle.Top
            .AllowDrop = True
            .AutoSize = True
            .MinimumSize = New Size(0, 40)
            ' Tables share the Test_* mouse handlers with tests, and the drag handlers below treat
            ' a GroupBox dragControl as a table being moved.
            AddHandler .MouseDown, AddressOf Test_MouseDown
            AddHandler .Click, AddressOf Table_Click
            AddHandler .MouseEnter, AddressOf Test_MouseEnter
            AddHandler .MouseLeave, AddressOf Test_MouseLeave
            AddHandler .MouseMove, AddressOf Test_MouseMove
            AddHandler .MouseUp, AddressOf Test_MouseUp
            AddHandler .DragEnter, AddressOf Table_DragEnter
            AddHandler .DragLeave, AddressOf Table_DragLeave
            AddHandler .DragDrop, AddressOf Table_DragDrop
        End With
        curControl.Controls.Add(gb)
        ' This puts the new box at index 0 of the panel's controls, and since top-docked controls
        ' with a higher index dock earlier, the new table lands below the existing ones.
        gb.BringToFront()
        CType(curControl, Panel).ScrollControlIntoView(gb)
        Exit Sub
' Any error shows its description and continues with the next statement, so a missing legend
' control leaves the box only partly set up but still added.
errHandler:
        MsgBox("MenuTables_ItemClicked: " & Err.Description)
        Resume Next
    End Sub

    ''' <summary>
    ''' Accepts any drag as a move without highlighting, and no control in this file is wired to it.
    ''' </summary>
    Private Sub TableTest_DragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs)
        e.Effect = DragDropEffects.Move
    End Sub

    ''' <summary>
    ''' Gives feedback while something is dragged over a table. For a table being moved, a blue line
    ''' shows where it will land. For a test over a test table it isn't already in, the box turns
    ''' yellow, which Table_DragDrop requires. Markers get no feedback.
    ''' </summary>
    Private Sub Table_DragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs)
        Dim targetPanel As System.Windows.Forms.Panel
        Dim dragPanel As System.Windows.Forms.Panel
        Dim lineY As Integer
        e.Effect = DragDropEffects.Move
        If dragControl IsNot Nothing AndAlso sender IsNot dragControl Then
            If dragControl.Name.StartsWith("Marker") Then
                Exit Sub
            End If
            If TypeOf dragControl Is GroupBox Then
                dragPanel = dragControl.Parent
                targetPanel = sender.Parent
                ' A higher index docks earlier, so the dragged table sits above the sender in the
                ' same panel. Its line goes at the sender's bottom edge, otherwise at the top
                ' (lineY stays 0).
                If dragPanel Is targetPanel AndAlso dragPanel.Controls.IndexOf(dragControl) > dragPanel.Controls.IndexOf(sender) Then
                    lineY = sender.Height - 1
                End If
                ' The line is drawn straight onto the screen and not kept, and Table_DragLeave's
                ' Refresh erases it. For example, with the dragged table at index 3 and the sender
                ' at 1 in the same panel, the line goes at the bottom.
                Using g As Graphics = sender.CreateGraphics
                    g.DrawLine(Pens.Blue, 0, lineY, sender.width, lineY)
                End Using
            ElseIf sender.Tag.ToString.StartsWith("T") AndAlso dragControl.Parent IsNot sender Then
                sender.BackColor = Color.Yellow
            End If
        End If
    End Sub

    ''' <summary>
    ''' Clears both the yellow highlight and any insertion line drawn by Table_DragEnter.
    ''' </summary>
    Private Sub Table_DragLeave(ByVal sender As Object, ByVal e As System.EventArgs)
        sender.BackColor = Color.Transparent
        sender.Refresh()
    End Sub

    ''' <summary>
    ''' Completes a drop on a table: a dragged table is re-stacked next to the sender, and a test is
    ''' moved into a yellow test table. dragControl is cleared at the end whatever happened.
    ''' </summary>
    Private Sub Table_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs)
        If dragControl Is Nothing Then
            Exit Sub
        End If
        If dragControl IsNot sender Then
            Dim tpos As Integer
            If TypeOf dragControl Is GroupBox Then
                Dim tp As Panel = sender.Parent
                tpos = tp.Controls.IndexOf(sender)
                ' When the table comes from another panel, the collection grows by one, so the
                ' index is raised to keep the dragged table above the sender. Example: with
                ' [X,S,Y] and S at 1, leaving out the +1 would stop the loop at [X,D,S,Y], with D
                ' below S.
                If tp IsNot dragControl.Parent Then
                    tpos += 1
                End If
                ' Trace in the same panel, [A,B,S,C], dragging A onto S (tpos 2): S and then B go
                ' to the front, giving [B,S,A,C], so A sits just above S and the others keep their
                ' order.
                tp.SuspendLayout()
                With tp.Controls
                    .Add(dragControl)
                    dragControl.BringToFront()
                    ' This loop rotates controls from tpos to the front until the dragged table
                    ' reaches tpos.
                    While .Item(tpos) IsNot dragControl
                        .Item(tpos).BringToFront()
                    End While
                End With
                tp.ResumeLayout()
            ElseIf sender.BackColor = Color.Yellow Then
                ' KeyState bit 8 is the Ctrl key. With Ctrl held, the control returned by AddTest
                ' replaces dragControl and is the one inserted, so the dragged test itself isn't
                ' moved.
                If (e.KeyState And 8) = 8 OrElse Control.ModifierKeys.HasFlag(Keys.Control) Then
                    dragControl = AddTest(dragControl.Name)
                End If
                sender.Controls.Add(dragControl)
                dragControl.BringToFront()
            End If
        End If
        sender.BackColor = Color.Transparent
        sender.Refresh()
        dragControl = Nothing
    End Sub

    ''' <summary>
    ''' Builds a context menu for a clicked marker label or table. For a label, curControl becomes
    ''' the label's parent section panel and the menu adds tables. For a table, curControl is the
    ''' table and the menu changes its kind or removes it. The Fold entry compares the height with
    ''' 50 for panels and 40 for tables, the same minimums restored when expanding.
    ''' </summary>
    Private Sub Table_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Marker0.Click, Marker1.Click, Marker9.Click, Marker8.Click, Marker7.Click, Marker6.Click, Marker5.Click, Marker4.Click, Marker3.Click, Marker2.Click
        Dim sec, item As ToolStripMenuItem
        Dim isLabel As Boolean = TypeOf sender Is Label
        Dim cms As New ContextMenuStrip
        cms.ShowImageMargin = False
        AddHandler cms.ItemClicked, AddressOf MenuTables_ItemClicked
        AddHandler cms.Closed, Sub() If Not cms.IsDisposed Then cms.BeginInvoke(New MethodInvoker(AddressOf cms.Dispose)) ' once its click is handled

        curControl = sender
        With cms.Items
            If isLabel Then
                curControl = curControl.Parent
                .Add(IIf(curControl.Height < 50, "+ " + My.Resources.expand, "- " + My.Resources.collapse)).Name = "Fold"
                .Add("-")
                .Add(My.Resources.addTable + ":").Enabled = False
            Else
                .Add(IIf(curControl.Height < 40, "+ " + My.Resources.expand, "- " + My.Resources.collapse)).Name = "Fold"
                .Add("-")
                .Add(My.Resources.changeTable + ":").Enabled = False
            End If
            sec = .Add(TS.Text)
            SetTableMenuItems(sec, "TS", 0)
            sec = .Add(TR.Text)
            SetTableMenuItems(sec, "TR", 0)
            sec = .Add(TL.Text)
            ' Column ranges differ by kind: TL offers 1 to 4 columns, TC offers 2 to 9, and a
            ' count of 0 gives no column entries.
            SetTableMenuItems(sec, "TL", 4)
            sec = .Add(TC.Text)
            SetTableMenuItems(sec, "TC", 9)
            sec = .Add(TP.Text)
            SetTableMenuItems(sec, "TP", 0)
            sec = .Add(HR.Text)
            SetTableMenuItems(sec, "HR", 0)
            sec = .Add(HW.Text)
            SetTableMenuItems(sec, "HW", 0)
            item = .Add(AN.Text)
            SetTableMenuItems(item, "AN", 0)
            If Not isLabel Then
                .Add("-")
                ' Only tables can be removed, and the name Delete is what MenuTables_ItemClicked
                ' checks.
                sec = .Add(My.Resources.remove & " '" & sender.Text & "'")
                sec.Name = "Delete"
            End If
        End With
        cms.Show(Control.MousePosition)
    End Sub

    ''' <summary>
    ''' Fills one kind's submenu and sends its clicks to MenuTables_ItemClicked, the same handler
    ''' the top-level menu uses. Item names carry the table name that handler needs, so "TC" with
    ''' count 9 gives TC2 to TC9. The parent item is named only for kinds without subitems (TS, TR,
    ''' HW, AN), so clicking the parent of TL, TC, TP or HR does nothing.
    ''' </summary>
    Private Sub SetTableMenuItems(ByRef t As ToolStripMenuItem, ByVal name As String, ByVal count As Integer)
        Dim first As Integer = 2
        If name.Equals("TL") Then
            first = 1
        End If
        For c As Integer = first To count
            t.DropDownItems.Add(c.ToString & Space(1) & My.Resources.columns).Name = name & c.ToString
        Next
        If name.Equals("TP") Then
            t.DropDownItems.Add("+ " & My.Resources.tableKeep).Name = name & "+"
            t.DropDownItems.Add("- " & My.Resources.tableDelete).Name = name & "-"
        ElseIf name.Equals("HR") Then
            t.DropDownItems.Add(My.Resources.hrReserveFormula).Name = "HR"
            t.DropDownItems.Add(My.Resources.hrMaximumFormula).Name = "HM"
        ElseIf count = 0 Then
            t.Name = name
        End If
        ' Within 50 pixels of the screen's left edge the submenu opens above-left, and otherwise
        ' to the left.
        If Control.MousePosition.X < 50 Then
            t.DropDownDirection = ToolStripDropDownDirection.AboveLeft
        Else
            t.DropDownDirection = ToolStripDropDownDirection.Left
        End If
        ' name must match a control on the form, whose colour the entry takes.
        t.ForeColor = Me.Controls(name).ForeColor
        AddHandler t.DropDownItemClicked, AddressOf MenuTables_ItemClicked
    End Sub

    ''' <summary>
    ''' Carries out a table menu choice on curControl as set by Table_Click. Unnamed items, such as
    ''' headers and the parents of column submenus, are ignored.
    ''' </summary>
    Private Sub MenuTables_ItemClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs)
        On Error GoTo errHandler
        Dim minHeight As Integer
        Dim wasTestTable As Boolean
        Dim tname As String = e.ClickedItem.Name

        If tname.Length = 0 Then
            Exit Sub
        ElseIf tname.Equals("Fold") Then
            ' A MinimumSize height of 0 means folded. Expanding restores the minimum (50 for a
            ' section panel, 40 for a table) with AutoSize on, while folding turns AutoSize off
            ' and shrinks to Text0's height.
            minHeight = CInt(IIf(TypeOf curControl Is Panel, 50, 40))
            With curControl
                If .MinimumSize.Height = 0 Then
                    .MinimumSize = New Size(0, minHeight)
                    .AutoSize = True
                Else
                    .AutoSize = False
                    .MinimumSize = New Size(0, 0)
                    .Height = Text0.Height
                End If
            End With
        ElseIf TypeOf curControl Is Panel Then
            AddTable(tname)
        Else
            ' wasTestTable reflects the type before the change, because Tag is only updated at the
            ' end.
            wasTestTable = curControl.Tag.StartsWith("T")
            If tname.Equals("Delete") Then
                If wasTestTable Then
                    ' Each call takes Controls(0) out of this table, so the loop ends when the
                    ' table is empty.
                    While curControl.Controls.Count > 0
                        PanelTestsAdd(curControl.Controls(0))
                    End While
                End If
                curControl.Parent.Controls.Remove(curControl)
            Else
                ' A non-test table holds only its descriptive label, which is cleared here. A test
                ' table keeps its tests unless the new kind has a label.
                If Not wasTestTable Then
                    curControl.Controls.Clear()
                End If
                Dim suffix As String
                Dim subItem As Label = Nothing
                Dim legendName As String = tname.Substring(0, 2)
                Select Case tname
                    Case "AN"
                        subItem = AddTableSubItem(LabelDear.Text & Space(5) & LabelYourAppraisal.Text)
                    Case "HW"
                        subItem = AddTableSubItem(My.Resources.height & ", " & My.Resources.weight & ", " & My.Resources.bmi & ", " & My.Resources.so5s)
                    Case "HR"
                        subItem = AddTableSubItem(My.Resources.hrReserveFormula)
                    Case "HM"
                        subItem = AddTableSubItem(My.Resources.hrMaximumFormula)
                        legendName = "HR"
                End Select
                With curControl
                    .Text = Me.Controls(legendName).Text
                    If tname.Length > 2 Then
                        suffix = tname.Substring(2)
                        .Text &= "  (" & IIf(IsNumeric(suffix), suffix & Space(1) & My.Resources.columns, suffix) & ")"
                    End If
                    .ForeColor = Me.Controls(legendName).ForeColor
                    If subItem IsNot Nothing Then
                        ' A kind with a descriptive label ends up holding only that label, so a
                        ' test table changing to it first gives its tests back to PanelTests.
                        If wasTestTable Then
                            While .Controls.Count > 0
                                PanelTestsAdd(.Controls(0))
                            End While
                        End If
                        .Controls.Add(subItem)
                    End If
                    .Tag = tname
                End With
            End If
        End If
        Exit Sub
' Errors show a message and resume at the next statement.
errHandler:
        MsgBox(Err.Description)
        Resume Next
    End Sub

    ''' <summary>
    ''' Returns a test to PanelTests. If PanelTests already holds a control of that name, this one
    ''' is only taken off its parent, so PanelTests keeps one control per name. In both cases c
    ''' leaves its old parent, which the emptying loops rely on.
    ''' </summary>
    Private Sub PanelTestsAdd(ByRef c As System.Windows.Forms.Control)
        If PanelTests.Controls.ContainsKey(c.Name) Then
            c.Parent.Controls.Remove(c)
        Else
            PanelTests.Controls.Add(c)
        End If
    End Sub
#End Region

#Region " Template Properties "

    ''' <summary>
    ''' Editing the name resets its background to the normal window colour.
    ''' </summary>
    Private Sub TextTemplateName_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextTemplateName.TextChanged
        TextTemplateName.BackColor = Color.FromKnownColor(KnownColor.Window)
    End Sub

    ''' <summary>
    ''' Offers the template documents to open, plus a Reset submenu for the same files. Item names
    ''' are the file names, and the cover page and client header gain an F before .doc when
    ''' MainForm.curLanguage is exactly "Language"; String.Equals ignores Option Compare, so this
    ''' match is case-sensitive.
    ''' </summary>
    Private Sub ButtonEdit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonEdit.Click
        Dim m As ToolStripMenuItem
        Dim cms As New ContextMenuStrip
        Dim languageSuffix As String = String.Empty
        If MainForm.curLanguage.Equals("Language") Then languageSuffix = "F"
        cms.ShowImageMargin = False
        cms.Tag = sender
        AddHandler cms.ItemClicked, AddressOf MenuTemplates_ItemClicked
        With cms.Items
            .Add(My.Resources.coverPage).Name = "CoverPage" & languageSuffix & ".doc"
            .Add(My.Resources.clientHeader).Name = "ClientHeader" & languageSuffix & ".doc"
            .Add("-")
            .Add(My.Resources.testLayout).Name = "Test.dot"
            .Add(My.Resources.questionLayout).Name = "Question.dot"
            .Add(My.Resources.observationLayout).Name = "Observation.dot"
            .Add("-")
            ' Reset has no name, so MenuTemplates_ItemClicked ignores a click on it, and its
            ' subitems report only to MenuTemplatesDelete_ItemClicked.
            m = .Add("Reset")
        End With
        AddHandler m.DropDownItemClicked, AddressOf MenuTemplatesDelete_ItemClicked
        With m.DropDownItems
            .Add(My.Resources.coverPage).Name = "CoverPage" & languageSuffix & ".doc"
            .Add(My.Resources.clientHeader).Name = "ClientHeader" & languageSuffix & ".doc"
            .Add("-")
            .Add(My.Resources.testLayout).Name = "Test.dot"
            .Add(My.Resources.questionLayout).Name = "Question.dot"
            .Add(My.Resources.observationLayout).Name = "Observation.dot"
        End With
        cms.Show(Control.MousePosition)
    End Sub

    Private Sub MenuTemplates_ItemClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs)
        If e.ClickedItem.Name.Length = 0 Then
            Exit Sub
        End If
        ' dataDir is joined to "Template" by plain concatenation, so it must end with a path
        ' separator; for example, a dataDir ending in \Data\ yields ...\Data\Template\Test.dot.
        OpenWordDoc(My.Computer.FileSystem.CombinePath(MainForm.dataDir & "Template", e.ClickedItem.Name))
    End Sub

    Private Sub MenuTemplatesDelete_ItemClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs)
        ' After confirmation, the copy in the application folder overwrites the user's file of the
        ' same name, which restores that file.
        If MsgBox(My.Resources.areYouSure, MsgBoxStyle.OkCancel, e.ClickedItem.Text) = MsgBoxResult.Cancel Then
            Exit Sub
        End If
        With My.Computer.FileSystem
            Dim fname As String = e.ClickedItem.Name
            Dim fPath As String = .CombinePath(MainForm.dataDir & "Template", fname)
            .CopyFile(.CombinePath(My.Application.Info.DirectoryPath, fname), fPath, True)
        End With
    End Sub

    Private Sub Buttons_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonEdit.MouseEnter, ButtonBuild.MouseEnter
        sender.BackColor = Color.White
    End Sub
    Private Sub Buttons_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonEdit.MouseLeave, ButtonBuild.MouseLeave
        sender.BackColor = Color.WhiteSmoke
    End Sub

#End Region

#Region "Markers"
    ''' <summary>
    ''' A marker accepts a drop unless it is the dragged control or that control's parent. Yellow
    ''' marks acceptance for Marker_DragDrop.
    ''' </summary>
    Private Sub Marker_DragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles Marker0.DragEnter, Marker1.DragEnter, Marker9.DragEnter, Marker8.DragEnter, Marker7.DragEnter, Marker6.DragEnter, Marker5.DragEnter, Marker4.DragEnter, Marker3.DragEnter, Marker2.DragEnter
        e.Effect = DragDropEffects.Move
        If dragControl IsNot Nothing AndAlso sender IsNot dragControl AndAlso sender IsNot dragControl.Parent Then
            sender.BackColor = Color.Yellow
        End If
    End Sub

    ''' <summary>
    ''' WhiteSmoke is the markers' resting colour and is also set after a drop.
    ''' </summary>
    Private Sub Marker_DragLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Marker0.DragLeave, Marker1.DragLeave, Marker9.DragLeave, Marker8.DragLeave, Marker7.DragLeave, Marker6.DragLeave, Marker5.DragLeave, Marker4.DragLeave, Marker3.DragLeave, Marker2.DragLeave
        sender.BackColor = Color.WhiteSmoke
    End Sub

    ''' <summary>
    ''' A test dropped on a marker goes into that marker's section panel. A marker dropped on
    ''' another marker moves its section to the target's position in PanelMain.
    ''' </summary>
    Private Sub Marker_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles Marker0.DragDrop, Marker1.DragDrop, Marker9.DragDrop, Marker8.DragDrop, Marker7.DragDrop, Marker6.DragDrop, Marker5.DragDrop, Marker4.DragDrop, Marker3.DragDrop, Marker2.DragDrop
        If sender.Backcolor <> Color.Yellow Then
            Exit Sub
        End If
        If Not dragControl.Name.StartsWith("Marker") Then
            'test
            sender.Parent.Controls.Add(dragControl)
            dragControl.BringToFront()
        Else
            Dim pos1, pos2 As Integer
            Dim down As Boolean
            pos1 = PanelMain.Controls.IndexOf(dragControl.Parent)
            pos2 = PanelMain.Controls.IndexOf(sender.Parent)
            down = pos1 < pos2
            ' Moving down, the section goes to the back and whatever sits at pos2 is sent back
            ' after it until the section reaches pos2; moving up mirrors this with BringToFront.
            ' Trace: in [A,B,C,D], dropping A's marker onto C's sends A back to give [B,C,D,A],
            ' then D back to give [B,C,A,D], and A now holds index 2.
            If down Then
                dragControl.Parent.SendToBack()
            Else
                dragControl.Parent.BringToFront()
            End If
            With PanelMain
                .SuspendLayout()
                ' Sections are matched by Name, case-insensitively under Option Compare Text, so
                ' section names must differ or the loop may stop early.
                While .Controls(pos2).Name <> dragControl.Parent.Name 'get correct order
                    If down Then
                        .Controls(pos2).SendToBack()
                    Else
                        .Controls(pos2).BringToFront()
                    End If
                End While
                .ResumeLayout()
            End With
        End If
        sender.BackColor = Color.WhiteSmoke
        sender.Refresh()
        dragControl = Nothing
    End Sub

    ''' <summary>
    ''' Lets drags pass over a section as a move without highlighting it.
    ''' </summary>
    Private Sub Section_DragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles Section0.DragEnter, Section1.DragEnter, Section9.DragEnter, Section8.DragEnter, Section7.DragEnter, Section6.DragEnter, Section5.DragEnter, Section4.DragEnter, Section3.DragEnter, Section2.DragEnter
        e.Effect = DragDropEffects.Move
    End Sub

#End Region
End Class
