' Shows a context menu at the mouse when the Build button is clicked, offering two fixed document
' sections plus a submenu of appraisal templates read from the data folder. Clicks on top-level
' and submenu items both go to MenuBuild_ItemClicked, and each item's Name holds a document file
' name or a full template path.
Imports System.Data.SqlServerCe
Imports System.Drawing.Printing
Partial Public Class Template
    Inherits System.Windows.Forms.Form

    Private Sub ButtonBuild_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonBuild.Click
        Dim MenuBuild As New ContextMenuStrip
        MenuBuild.ShowImageMargin = False
        AddHandler MenuBuild.ItemClicked, AddressOf MenuBuild_ItemClicked
        ' Dispose is deferred with BeginInvoke so the menu is not disposed while its own Closed
        ' event is still running.
        AddHandler MenuBuild.Closed, Sub() If Not MenuBuild.IsDisposed Then MenuBuild.BeginInvoke(New MethodInvoker(AddressOf MenuBuild.Dispose)) ' also when dismissed
        MenuBuild.Items.Add("+ " & My.Resources.coverPage).Name = "CoverPage.doc"
        MenuBuild.Items.Add("+ " & My.Resources.clientHeader).Name = "ClientHeader.doc"
        MenuBuild.Items.Add("-")

        ' Add template (non-required) sections
        Dim menuAppend As ToolStripMenuItem = MenuBuild.Items.Add(My.Resources.appendTo)
        AddHandler menuAppend.DropDownItemClicked, AddressOf MenuBuild_ItemClicked
        With menuAppend.DropDownItems
            Dim T As ToolStripMenuItem
            For Each Template As String In My.Computer.FileSystem.GetFiles(MainForm.dataDir & "Template\Appraisal")
                T = .Add(My.Computer.FileSystem.GetName(Template).Replace(".dot", String.Empty))
                ' Template files whose name starts with "~" are deleted from disk and left out of
                ' the submenu.
                If T.Text.StartsWith("~") Then
                    .Remove(T) : My.Computer.FileSystem.DeleteFile(Template) : Continue For
                Else : T.Name = Template
                End If
            Next
            ' With no templates, the empty submenu is removed, and then so is the separator, which
            ' becomes the last item once the submenu is gone.
            If .Count = 0 Then MenuBuild.Items.Remove(menuAppend) : MenuBuild.Items.RemoveAt(MenuBuild.Items.Count - 1)
        End With

        ' Show menu
        MenuBuild.Show(MousePosition)
    End Sub
End Class
