' The appraisal template layout, as the main window opens the Template form.
Public Class TemplateTests

    ''' <summary>
    ''' The layout string goes into Tag before Show, as the main window hands it over, and DoEvents
    ''' runs the pending window messages so the placed controls exist before any assertion looks at
    ''' them.
    ''' </summary>
    Private Function OpenTemplate(ByVal tag As String) As ZENROVIA.Template
        Dim t As New ZENROVIA.Template
        t.Tag = tag
        t.Show()
        Application.DoEvents()
        Return t
    End Function

    ''' <summary>A saved layout whose first section holds a Score list of three columns with Push-ups.</summary>
    Private Function OpenWithPushUpsTable() As ZENROVIA.Template
        StartMain()
        AddTest(501, 3, "Push-ups", 0, "reps")
        ' In this layout "np" starts a section and "TL3" opens a table that "*" closes, so
        ' Push-ups (501) sits in a TL3 table of the first section; the template name follows
        ' Chr(183) and ends with a backquote.
        Return OpenTemplate(" np TL3 501 * " & Chr(183) & "Mine`")
    End Function

    ''' <summary>
    ''' Only controls with numeric names count, which covers tests and the weight entry "0", and
    ''' disabled ones are skipped; sorting by text makes the result independent of placement order.
    ''' </summary>
    Private Function Names(ByVal parent As Control) As String()
        Return parent.Controls.Cast(Of Control).Where(Function(c) IsNumeric(c.Name) AndAlso c.Enabled).Select(Function(c) c.Name).OrderBy(Function(n) n).ToArray
    End Function

    ''' <summary>
    ''' Tables are GroupBoxes told apart by the kind string in their Tag; this returns Nothing when
    ''' the section holds no table of that kind.
    ''' </summary>
    Private Function TableOf(ByVal section As Control, ByVal kind As String) As GroupBox
        Return section.Controls.OfType(Of GroupBox).FirstOrDefault(Function(g) g.Tag.ToString = kind)
    End Function

    <Fact>
    Sub SavedLayoutPlacesSectionsTablesAndTests()
        StartMain()
        AddTest(501, 3, "Push-ups", 0, "reps")
        AddTest(502, 4, "Curl-ups", 0, "reps")
        AddTest(503, 5, "Sit and reach", 1, "cm")
        AddTest(504, 6, "Grip", 0, "kg")
        ' Trace: Chr(189) in the title comes out as the space of "Strength tests"; 501 stands
        ' loose in Section0, 502 sits inside its TL3 table, "hr" adds a table with no tests, the
        ' second "np" opens Section1 with 503, and 504, named nowhere, stays in PanelTests.
        Dim t = OpenTemplate(" npStrength" & Chr(189) & "tests 501 TL3 502 * hr np 503 " & Chr(183) & "Mine`")
        Assert.Equal("Strength tests", t.Text0.Text)
        Assert.Equal({"501"}, Names(t.Section0))
        Assert.Equal({"502"}, Names(TableOf(t.Section0, "TL3")))
        Assert.NotNull(TableOf(t.Section0, "hr"))
        Assert.Equal({"503"}, Names(t.Section1))
        Assert.Equal({"504"}, Names(t.PanelTests))
        t.Close()
    End Sub

    <Fact>
    Sub DefaultLayoutPlacesOnlyTaggedTestsAndWeightAndDropsEmptyTables()
        StartMain()
        AddTest(30, 3, "Bench press", 0, "kg")
        AddTest(31, 4, "Leg press", 0, "kg")
        ' A layout of bare test numbers with no "np" gets the default arrangement: tagged test 30
        ' goes into a TL3 table, a weight entry "0" is placed in some table, and no TC3 table is
        ' kept because it would be empty.
        Dim t = OpenTemplate(" 30 ")
        Dim sections = t.PanelMain.Controls.Cast(Of Control).Where(Function(c) c.Name.StartsWith("Section"))
        Dim tables = sections.SelectMany(Function(s) s.Controls.OfType(Of GroupBox)).ToList
        Assert.Equal({"30"}, Names(tables.Single(Function(g) g.Tag.ToString = "TL3")))
        Assert.DoesNotContain(tables, Function(g) g.Tag.ToString = "TC3")
        Assert.Contains(tables, Function(g) Names(g).Contains("0"))
        Assert.DoesNotContain(tables, Function(g) Names(g).Contains("31"))
        ' Untagged test 31 is in no table, and the pool holds no enabled test either.
        Assert.Empty(Names(t.PanelTests))
        t.Close()
    End Sub

    <Fact>
    Sub FixedTextKindReturnsTheTableTestsToThePool()
        Dim t = OpenWithPushUpsTable()
        Dim table As GroupBox = TableOf(t.Section0, "TL3")
        ' The table is made the form's current control, as if its menu had been opened on it, and
        ' the HW item is then clicked; the item carries only its Name.
        Member(t, "curControl", table)
        Member(t, "MenuTables_ItemClicked", Nothing, New ToolStripItemClickedEventArgs(New ToolStripMenuItem With {.Name = "HW"}))
        ' Switching to the HW kind retags the same GroupBox rather than replacing it, and its test
        ' 501 goes back to the pool.
        Assert.Equal("HW", table.Tag)
        Assert.Empty(Names(table))
        Assert.Equal({"501"}, Names(t.PanelTests))
        t.Close()
    End Sub

    ''' <summary>Drags a control from another parent onto a target through the given drop handler; it
    ''' must stand right after the target.</summary>
    Private Sub AssertDropLandsAfter(ByVal t As ZENROVIA.Template, ByVal dragged As Control, ByVal target As Control, ByVal handler As String)
        ' The press starts the drag as a user's would; the drop then arrives with the dragged
        ' control's name as its data.
        Member(t, "Test_MouseDown", dragged, New MouseEventArgs(MouseButtons.Left, 1, 2, 2, 0))
        Member(t, handler, target, New DragEventArgs(New DataObject(dragged.Name), 0, 2, 2, DragDropEffects.Move, DragDropEffects.Move))
        Assert.Same(target.Parent, dragged.Parent)
        ' The dragged control must follow directly after the target in the new parent's Controls
        ' order; for example, a target at index 0 puts the dragged control at index 1.
        Assert.Equal(target.Parent.Controls.IndexOf(target) + 1, target.Parent.Controls.IndexOf(dragged))
        t.Close()
    End Sub

    <Fact>
    Sub DropIntoAnotherParentInsertsAfterTheTarget()
        StartMain()
        AddTest(501, 3, "Push-ups", 0, "reps")
        AddTest(502, 4, "Curl-ups", 0, "reps")
        AddTest(503, 5, "Grip", 0, "kg")
        Dim t = OpenTemplate(" np 501 502 " & Chr(183) & "Mine`")
        ' Grip (503) starts in the pool because the layout leaves it out, and it is dropped onto
        ' 501 in Section0.
        AssertDropLandsAfter(t, t.PanelTests.Controls("503"), t.Section0.Controls("501"), "Test_DragDrop")
    End Sub

    <Fact>
    Sub TableDroppedOnATableOfItsKindGoesAfterIt()
        StartMain()
        AddTest(501, 3, "Push-ups", 0, "reps")
        AddTest(502, 4, "Curl-ups", 0, "reps")
        Dim t = OpenTemplate(" np TL3 501 * np TL3 502 * " & Chr(183) & "Mine`")
        ' Each of the two sections holds one TL3 table, and the table from Section1 is dropped on
        ' the one in Section0.
        AssertDropLandsAfter(t, TableOf(t.Section1, "TL3"), TableOf(t.Section0, "TL3"), "Table_DragDrop")
    End Sub

    <Fact>
    Sub ADragFromAnotherProgramMarksNothing()
        Dim t = OpenWithPushUpsTable()
        Dim table As Control = TableOf(t.Section0, "TL3")
        ' Each DragEnter handler is given plain text from outside, with no effect allowed; the
        ' target's BackColor must not change, so no drop highlight appears.
        For Each handler In {"Table_DragEnter", "Test_DragEnter", "Marker_DragEnter"}
            Dim target As Control = If(handler = "Table_DragEnter", table, If(handler = "Test_DragEnter", table.Controls("501"), t.Marker0))
            Dim color As Color = target.BackColor
            Member(t, handler, target, New DragEventArgs(New DataObject("text"), 0, 2, 2, DragDropEffects.Copy, DragDropEffects.None))
            Assert.Equal(color, target.BackColor)
        Next
        t.Close()
    End Sub

End Class
