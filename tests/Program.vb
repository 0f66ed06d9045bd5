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

End Module
