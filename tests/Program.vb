' Helpers of the tests: each test starts the program's main window on a data folder of its own.
Imports ZENROVIA.My

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

Module Program

    ''' <summary>Closes the main window if open, then starts a new one on an empty (or given) data folder.</summary>
    Function StartMain(Optional ByVal dataDir As String = Nothing) As ZENROVIA.MainForm
        Threading.Thread.CurrentThread.CurrentUICulture = New Globalization.CultureInfo("en-US")
        If MyProject.Forms.MainForm IsNot Nothing AndAlso Not MyProject.Forms.MainForm.IsDisposed Then MyProject.Forms.MainForm.Close()
        MyProject.Forms.MainForm = Nothing
        If dataDir Is Nothing Then dataDir = IO.Path.Combine(IO.Path.GetTempPath(), "zenrovia-" & Guid.NewGuid.ToString("N"))
        MySettingsProperty.Settings.DataDir = dataDir
        Dim main As ZENROVIA.MainForm = MyProject.Forms.MainForm
        main.Show()
        Application.DoEvents()
        Return main
    End Function

    ''' <summary>The first column of the first row of a query on the main window's database.</summary>
    Function Scalar(ByVal sql As String) As Object
        Return New System.Data.SqlServerCe.SqlCeCommand(sql, MyProject.Forms.MainForm.conn).ExecuteScalar
    End Function

    ''' <summary>Adds a test (Form Nothing for a group header) at a position, then reloads the main window.</summary>
    Sub AddTest(ByVal num As Integer, ByVal position As Integer, ByVal name As String, ByVal form As Object, Optional ByVal units As String = Nothing, Optional ByVal low As Object = Nothing, Optional ByVal high As Object = Nothing)
        Dim cmd As New System.Data.SqlServerCe.SqlCeCommand("INSERT INTO Prop (Num, Position, English, Language, Form, Units, Low, High) VALUES (@Num, @Position, @Name, @Name, @Form, @Units, @Low, @High)", MyProject.Forms.MainForm.conn)
        Dim values As Object() = {num, position, name, form, units, low, high}
        For Each param In {"@Num", "@Position", "@Name", "@Form", "@Units", "@Low", "@High"}
            cmd.Parameters.AddWithValue(param, values(cmd.Parameters.Count))
        Next
        cmd.ExecuteNonQuery()
        MyProject.Forms.MainForm.FillTests()
    End Sub

    ''' <summary>Types a result into a row's result cell, as the grid's editing control takes it.</summary>
    Sub TypeResult(ByVal grid As ZENROVIA.GridTest, ByVal row As Integer, ByVal text As String)
        grid.CurrentCell = grid.Rows(row).Cells(1)
        grid.BeginEdit(False)
        grid.EditingControl.Text = text
        grid.EndEdit()
    End Sub

    ''' <summary>Types into a cell of any grid, as its editing control takes it.</summary>
    Sub TypeCell(ByVal grid As DataGridView, ByVal row As Integer, ByVal column As Integer, ByVal text As String)
        grid.CurrentCell = grid.Rows(row).Cells(column)
        grid.BeginEdit(False)
        grid.EditingControl.Text = text
        grid.EndEdit()
    End Sub

    ''' <summary>A key as the grid's own key handling takes it; True when the key is swallowed.</summary>
    Function Press(ByVal grid As ZENROVIA.GridTest, ByVal key As Keys) As Boolean
        Dim method = GetType(ZENROVIA.GridTest).GetMethod("ProcessCmdKey", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
        Dim result As Boolean = method.Invoke(grid, New Object() {New Message, key})
        Application.DoEvents()
        Return result
    End Function

    ''' <summary>A private member of a form, read, set or called as its own code does.</summary>
    Function Member(ByVal target As Object, ByVal name As String, ParamArray ByVal args As Object()) As Object
        Dim flags = Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Public Or Reflection.BindingFlags.Instance
        Dim field = target.GetType().GetField(name, flags)
        If field Is Nothing Then Return target.GetType().GetMethod(name, flags).Invoke(target, args)
        If args.Length > 0 Then field.SetValue(target, args(0))
        Return field.GetValue(target)
    End Function

    ''' <summary>Runs an action while a timer closes the message boxes that it shows (their captions are
    ''' returned) and answers its input boxes with the given texts, in turn.</summary>
    Function MessagesShownBy(ByVal action As Action, ParamArray ByVal answers As String()) As List(Of String)
        Dim captions As New List(Of String)
        Dim answered As Integer
        Dim timer As New Timer With {.Interval = 50}
        AddHandler timer.Tick, Sub()
                                   For Each f As Form In Application.OpenForms.Cast(Of Form).ToList
                                       If f.GetType.Name = "MessageBoxForm" Then
                                           captions.Add(f.Text)
                                           If answerOk Then f.DialogResult = DialogResult.OK Else f.Close()
                                       ElseIf f.Modal AndAlso answered < answers.Length AndAlso f.Controls.OfType(Of TextBox).Any Then
                                           f.Controls.OfType(Of TextBox).First.Text = answers(answered)
                                           answered += 1
                                           f.DialogResult = DialogResult.OK
                                       ElseIf f.Modal AndAlso answered < answers.Length AndAlso f.Controls.OfType(Of TreeView).Any Then
                                           ' Mono's folder browser: its dialog takes the folder, then OK.
                                           Dim dialog As Object = Member(f, "owner")
                                           Member(dialog, "selectedPath", answers(answered))
                                           answered += 1
                                           f.DialogResult = DialogResult.OK
                                       End If
                                   Next
                               End Sub
        timer.Start()
        action()
        timer.Stop()
        Return captions
    End Function

    Private answerOk As Boolean

    ''' <summary>As MessagesShownBy, but its message boxes are answered OK instead of closed (Cancel).</summary>
    Function MessagesAnsweredOkBy(ByVal action As Action, ParamArray ByVal answers As String()) As List(Of String)
        answerOk = True
        Try
            Return MessagesShownBy(action, answers)
        Finally
            answerOk = False
        End Try
    End Function

    ''' <summary>Runs an action while a timer hands the first dialog of type T that it shows to the given steps.</summary>
    Sub WithDialog(Of T As Form)(ByVal action As Action, ByVal steps As Action(Of T))
        Dim done As Boolean
        Dim timer As New Timer With {.Interval = 50}
        AddHandler timer.Tick, Sub()
                                   Dim f As T = Application.OpenForms.OfType(Of T).FirstOrDefault
                                   If done OrElse f Is Nothing OrElse Not f.Visible Then Exit Sub
                                   done = True
                                   steps(f)
                               End Sub
        timer.Start()
        action()
        timer.Stop()
        Assert.True(done)
    End Sub

End Module
