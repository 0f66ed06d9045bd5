''' <summary>
''' The options dialog, which MainForm's Options menu shows modally through its default instance.
''' </summary>
Public Class MainOptionsForm
End Class
