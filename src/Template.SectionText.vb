Option Compare Text

Partial Public Class Template
    Inherits System.Windows.Forms.Form

    ' обработка изменения текста
    Private Sub TextSection_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Text0.TextChanged, Text1.TextChanged, Text9.TextChanged, Text8.TextChanged, Text7.TextChanged, Text6.TextChanged, Text5.TextChanged, Text4.TextChanged, Text3.TextChanged, Text2.TextChanged
        ' показать подсказку, если отсутствует текст
        sender.Parent.Controls("Water" & sender.Name.ToString.Substring(4, 1)).Visible = (sender.Text.Length = 0)
    End Sub

    ' обработка нажатий на подсказку
    Private Sub Water_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles _
    Water0.Click, Water1.Click, Water9.Click, Water8.Click, Water7.Click, Water6.Click, Water5.Click, Water4.Click, Water3.Click, Water2.Click
        ' выделить соответствующее текстовое поле
        sender.Parent.Controls("Text" & sender.Name.ToString.Substring(5, 1)).focus()
    End Sub
End Class
