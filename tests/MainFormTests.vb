''' <summary>
''' Checks that starting on an empty data folder creates the database file, lists the two group
''' headers with "200" in bold, and gives the grid two rows, the first read-only.
''' </summary>
Public Class MainFormTests

    <Fact>
    Sub StartCreatesTheDatabaseAndListsTheGroupHeaders()
        Dim main As ZENROVIA.MainForm = StartMain()
        Assert.True(IO.File.Exists(main.dataDir & "ZENROVIA.sdf"))
        Assert.Equal({"Body composition", "Fitness"}, main.PanelTests.Controls.Cast(Of Control).Select(Function(c) c.Text).ToArray)
        Assert.True(main.PanelTests.Controls("200").Font.Bold)
        Assert.Equal(2, main.GridTest.RowCount)
        Assert.True(main.GridTest.Rows(0).ReadOnly)
        main.Close()
    End Sub

End Class
