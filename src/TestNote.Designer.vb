<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class TestNote
    Inherits System.Windows.Forms.Form

    'Форма переопределяет dispose для очистки списка компонентов.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Является обязательной для конструктора форм Windows Forms
    Private components As System.ComponentModel.IContainer

    'Примечание: следующая процедура является обязательной для конструктора форм Windows Forms
    'Для ее изменения используйте конструктор форм Windows Form.  
    'Не изменяйте ее в редакторе исходного кода.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(TestNote))
        Me.ButtonSave = New System.Windows.Forms.Button
        Me.ButtonCancel = New System.Windows.Forms.Button
        Me.TextNote = New System.Windows.Forms.TextBox
        Me.ListNotes = New System.Windows.Forms.ListBox
        Me.ButtonDelete = New System.Windows.Forms.Button
        Me.LabelNotes = New System.Windows.Forms.Label
        Me.LabelNote = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'ButtonSave
        '
        resources.ApplyResources(Me.ButtonSave, "ButtonSave")
        Me.ButtonSave.Name = "ButtonSave"
        '
        'ButtonCancel
        '
        resources.ApplyResources(Me.ButtonCancel, "ButtonCancel")
        Me.ButtonCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.ButtonCancel.Name = "ButtonCancel"
        '
        'TextNote
        '
        resources.ApplyResources(Me.TextNote, "TextNote")
        Me.TextNote.Name = "TextNote"
        '
        'ListNotes
        '
        Me.ListNotes.FormattingEnabled = True
        resources.ApplyResources(Me.ListNotes, "ListNotes")
        Me.ListNotes.Name = "ListNotes"
        '
        'ButtonDelete
        '
        resources.ApplyResources(Me.ButtonDelete, "ButtonDelete")
        Me.ButtonDelete.Name = "ButtonDelete"
        '
        'LabelNotes
        '
        resources.ApplyResources(Me.LabelNotes, "LabelNotes")
        Me.LabelNotes.Name = "LabelNotes"
        '
        'LabelNote
        '
        resources.ApplyResources(Me.LabelNote, "LabelNote")
        Me.LabelNote.Name = "LabelNote"
        '
        'TestNote
        '
        Me.AcceptButton = Me.ButtonSave
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.ButtonCancel
        Me.Controls.Add(Me.LabelNote)
        Me.Controls.Add(Me.LabelNotes)
        Me.Controls.Add(Me.ButtonDelete)
        Me.Controls.Add(Me.TextNote)
        Me.Controls.Add(Me.ButtonCancel)
        Me.Controls.Add(Me.ButtonSave)
        Me.Controls.Add(Me.ListNotes)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "TestNote"
        Me.ShowInTaskbar = False
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ButtonSave As System.Windows.Forms.Button
    Friend WithEvents ButtonCancel As System.Windows.Forms.Button
    Friend WithEvents TextNote As System.Windows.Forms.TextBox
    Friend WithEvents ListNotes As System.Windows.Forms.ListBox
    Friend WithEvents ButtonDelete As System.Windows.Forms.Button
    Friend WithEvents LabelNotes As System.Windows.Forms.Label
    Friend WithEvents LabelNote As System.Windows.Forms.Label
End Class
