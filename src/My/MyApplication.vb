' At startup, sets the UI culture from the saved LanguageInterface setting, or, when it is empty,
' from the installed UI language unless that language is English.
Imports System.Resources

Namespace My
Partial Class MyApplication

    Private Sub MyApplication_Startup(ByVal sender As Object, ByVal e As Microsoft.VisualBasic.ApplicationServices.StartupEventArgs) Handles Me.Startup
        Dim LanguageId As String = My.Settings.LanguageInterface
        If LanguageId.Length > 0 Then
            My.Application.ChangeUICulture(LanguageId)
        Else
            ' With English installed, the culture is left unchanged; an installed French culture
            ' would pass "fr".
            If Not My.Computer.Info.InstalledUICulture.TwoLetterISOLanguageName.Equals("en") Then
                My.Application.ChangeUICulture(My.Computer.Info.InstalledUICulture.TwoLetterISOLanguageName)
            End If
        End If
    End Sub

End Class
End Namespace
