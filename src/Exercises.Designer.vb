<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Exercises
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Exercises))
        Me.LabelLevel = New System.Windows.Forms.Label
        Me.ButtonSave = New System.Windows.Forms.Button
        Me.ButtonCancel = New System.Windows.Forms.Button
        Me.LabelClearImage = New System.Windows.Forms.Label
        Me.LabelPictureComment = New System.Windows.Forms.Label
        Me.PicExercise = New System.Windows.Forms.PictureBox
        Me.ComboEquipment = New System.Windows.Forms.ComboBox
        Me.ComboModality = New System.Windows.Forms.ComboBox
        Me.LabelDescription = New System.Windows.Forms.Label
        Me.LabelExerciseName = New System.Windows.Forms.Label
        Me.LabelEquipment = New System.Windows.Forms.Label
        Me.ComboLevel = New System.Windows.Forms.ComboBox
        Me.LabelModality = New System.Windows.Forms.Label
        Me.TextExerciseName = New System.Windows.Forms.TextBox
        Me.TextDescription = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.Check0 = New System.Windows.Forms.CheckBox
        Me.Check1 = New System.Windows.Forms.CheckBox
        Me.Check2 = New System.Windows.Forms.CheckBox
        Me.Check3 = New System.Windows.Forms.CheckBox
        Me.Check4 = New System.Windows.Forms.CheckBox
        Me.Check5 = New System.Windows.Forms.CheckBox
        Me.Check6 = New System.Windows.Forms.CheckBox
        Me.Check7 = New System.Windows.Forms.CheckBox
        Me.Check8 = New System.Windows.Forms.CheckBox
        Me.Check9 = New System.Windows.Forms.CheckBox
        Me.Check10 = New System.Windows.Forms.CheckBox
        Me.Check11 = New System.Windows.Forms.CheckBox
        Me.GroupBoxMuscules = New System.Windows.Forms.GroupBox
        Me.LabelXlabels = New System.Windows.Forms.Label
        Me.CheckedListLabels = New System.Windows.Forms.CheckedListBox
        Me.LabelCheckedInfo = New System.Windows.Forms.Label
        Me.ButtonLabelMinus = New System.Windows.Forms.Button
        Me.ButtonLabelPlus = New System.Windows.Forms.Button
        CType(Me.PicExercise, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBoxMuscules.SuspendLayout()
        Me.SuspendLayout()
        '
        'LabelLevel
        '
        Me.LabelLevel.AccessibleDescription = Nothing
        Me.LabelLevel.AccessibleName = Nothing
        resources.ApplyResources(Me.LabelLevel, "LabelLevel")
        Me.LabelLevel.Font = Nothing
        Me.LabelLevel.MaximumSize = New System.Drawing.Size(101, 15)
        Me.LabelLevel.Name = "LabelLevel"
        '
        'ButtonSave
        '
        Me.ButtonSave.AccessibleDescription = Nothing
        Me.ButtonSave.AccessibleName = Nothing
        resources.ApplyResources(Me.ButtonSave, "ButtonSave")
        Me.ButtonSave.BackgroundImage = Nothing
        Me.ButtonSave.Font = Nothing
        Me.ButtonSave.Name = "ButtonSave"
        '
        'ButtonCancel
        '
        Me.ButtonCancel.AccessibleDescription = Nothing
        Me.ButtonCancel.AccessibleName = Nothing
        resources.ApplyResources(Me.ButtonCancel, "ButtonCancel")
        Me.ButtonCancel.BackgroundImage = Nothing
        Me.ButtonCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.ButtonCancel.Font = Nothing
        Me.ButtonCancel.Name = "ButtonCancel"
        '
        'LabelClearImage
        '
        Me.LabelClearImage.AccessibleDescription = Nothing
        Me.LabelClearImage.AccessibleName = Nothing
        resources.ApplyResources(Me.LabelClearImage, "LabelClearImage")
        Me.LabelClearImage.Name = "LabelClearImage"
        '
        'LabelPictureComment
        '
        Me.LabelPictureComment.AccessibleDescription = Nothing
        Me.LabelPictureComment.AccessibleName = Nothing
        resources.ApplyResources(Me.LabelPictureComment, "LabelPictureComment")
        Me.LabelPictureComment.Font = Nothing
        Me.LabelPictureComment.Name = "LabelPictureComment"
        '
        'PicExercise
        '
        Me.PicExercise.AccessibleDescription = Nothing
        Me.PicExercise.AccessibleName = Nothing
        resources.ApplyResources(Me.PicExercise, "PicExercise")
        Me.PicExercise.BackColor = System.Drawing.Color.White
        Me.PicExercise.BackgroundImage = Nothing
        Me.PicExercise.ErrorImage = Nothing
        Me.PicExercise.Font = Nothing
        Me.PicExercise.ImageLocation = Nothing
        Me.PicExercise.InitialImage = Nothing
        Me.PicExercise.Name = "PicExercise"
        Me.PicExercise.TabStop = False
        '
        'ComboEquipment
        '
        Me.ComboEquipment.AccessibleDescription = Nothing
        Me.ComboEquipment.AccessibleName = Nothing
        resources.ApplyResources(Me.ComboEquipment, "ComboEquipment")
        Me.ComboEquipment.BackgroundImage = Nothing
        Me.ComboEquipment.DisplayMember = "Name"
        Me.ComboEquipment.Font = Nothing
        Me.ComboEquipment.Name = "ComboEquipment"
        '
        'ComboModality
        '
        Me.ComboModality.AccessibleDescription = Nothing
        Me.ComboModality.AccessibleName = Nothing
        resources.ApplyResources(Me.ComboModality, "ComboModality")
        Me.ComboModality.BackgroundImage = Nothing
        Me.ComboModality.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboModality.Font = Nothing
        Me.ComboModality.FormattingEnabled = True
        Me.ComboModality.Items.AddRange(New Object() {resources.GetString("ComboModality.Items"), resources.GetString("ComboModality.Items1"), resources.GetString("ComboModality.Items2"), resources.GetString("ComboModality.Items3"), resources.GetString("ComboModality.Items4"), resources.GetString("ComboModality.Items5"), resources.GetString("ComboModality.Items6"), resources.GetString("ComboModality.Items7"), resources.GetString("ComboModality.Items8"), resources.GetString("ComboModality.Items9"), resources.GetString("ComboModality.Items10")})
        Me.ComboModality.Name = "ComboModality"
        '
        'LabelDescription
        '
        Me.LabelDescription.AccessibleDescription = Nothing
        Me.LabelDescription.AccessibleName = Nothing
        resources.ApplyResources(Me.LabelDescription, "LabelDescription")
        Me.LabelDescription.Font = Nothing
        Me.LabelDescription.MaximumSize = New System.Drawing.Size(101, 15)
        Me.LabelDescription.Name = "LabelDescription"
        '
        'LabelExerciseName
        '
        Me.LabelExerciseName.AccessibleDescription = Nothing
        Me.LabelExerciseName.AccessibleName = Nothing
        resources.ApplyResources(Me.LabelExerciseName, "LabelExerciseName")
        Me.LabelExerciseName.Font = Nothing
        Me.LabelExerciseName.MaximumSize = New System.Drawing.Size(101, 15)
        Me.LabelExerciseName.Name = "LabelExerciseName"
        '
        'LabelEquipment
        '
        Me.LabelEquipment.AccessibleDescription = Nothing
        Me.LabelEquipment.AccessibleName = Nothing
        resources.ApplyResources(Me.LabelEquipment, "LabelEquipment")
        Me.LabelEquipment.Font = Nothing
        Me.LabelEquipment.MaximumSize = New System.Drawing.Size(101, 15)
        Me.LabelEquipment.Name = "LabelEquipment"
        '
        'ComboLevel
        '
        Me.ComboLevel.AccessibleDescription = Nothing
        Me.ComboLevel.AccessibleName = Nothing
        resources.ApplyResources(Me.ComboLevel, "ComboLevel")
        Me.ComboLevel.BackgroundImage = Nothing
        Me.ComboLevel.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboLevel.Font = Nothing
        Me.ComboLevel.Items.AddRange(New Object() {resources.GetString("ComboLevel.Items"), resources.GetString("ComboLevel.Items1"), resources.GetString("ComboLevel.Items2"), resources.GetString("ComboLevel.Items3"), resources.GetString("ComboLevel.Items4")})
        Me.ComboLevel.Name = "ComboLevel"
        Me.ComboLevel.Tag = ""
        '
        'LabelModality
        '
        Me.LabelModality.AccessibleDescription = Nothing
        Me.LabelModality.AccessibleName = Nothing
        resources.ApplyResources(Me.LabelModality, "LabelModality")
        Me.LabelModality.Font = Nothing
        Me.LabelModality.MaximumSize = New System.Drawing.Size(101, 15)
        Me.LabelModality.Name = "LabelModality"
        '
        'TextExerciseName
        '
        Me.TextExerciseName.AccessibleDescription = Nothing
        Me.TextExerciseName.AccessibleName = Nothing
        resources.ApplyResources(Me.TextExerciseName, "TextExerciseName")
        Me.TextExerciseName.BackgroundImage = Nothing
        Me.TextExerciseName.Font = Nothing
        Me.TextExerciseName.Name = "TextExerciseName"
        Me.TextExerciseName.Tag = ""
        '
        'TextDescription
        '
        Me.TextDescription.AcceptsReturn = True
        Me.TextDescription.AccessibleDescription = Nothing
        Me.TextDescription.AccessibleName = Nothing
        resources.ApplyResources(Me.TextDescription, "TextDescription")
        Me.TextDescription.BackgroundImage = Nothing
        Me.TextDescription.Font = Nothing
        Me.TextDescription.Name = "TextDescription"
        '
        'Label1
        '
        Me.Label1.AccessibleDescription = Nothing
        Me.Label1.AccessibleName = Nothing
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.Font = Nothing
        Me.Label1.MaximumSize = New System.Drawing.Size(101, 15)
        Me.Label1.Name = "Label1"
        '
        'Check0
        '
        Me.Check0.AccessibleDescription = Nothing
        Me.Check0.AccessibleName = Nothing
        resources.ApplyResources(Me.Check0, "Check0")
        Me.Check0.BackgroundImage = Nothing
        Me.Check0.Font = Nothing
        Me.Check0.Name = "Check0"
        Me.Check0.UseVisualStyleBackColor = False
        '
        'Check1
        '
        Me.Check1.AccessibleDescription = Nothing
        Me.Check1.AccessibleName = Nothing
        resources.ApplyResources(Me.Check1, "Check1")
        Me.Check1.BackgroundImage = Nothing
        Me.Check1.Font = Nothing
        Me.Check1.Name = "Check1"
        Me.Check1.UseVisualStyleBackColor = False
        '
        'Check2
        '
        Me.Check2.AccessibleDescription = Nothing
        Me.Check2.AccessibleName = Nothing
        resources.ApplyResources(Me.Check2, "Check2")
        Me.Check2.BackgroundImage = Nothing
        Me.Check2.Font = Nothing
        Me.Check2.Name = "Check2"
        Me.Check2.UseVisualStyleBackColor = False
        '
        'Check3
        '
        Me.Check3.AccessibleDescription = Nothing
        Me.Check3.AccessibleName = Nothing
        resources.ApplyResources(Me.Check3, "Check3")
        Me.Check3.BackgroundImage = Nothing
        Me.Check3.Font = Nothing
        Me.Check3.Name = "Check3"
        Me.Check3.UseVisualStyleBackColor = False
        '
        'Check4
        '
        Me.Check4.AccessibleDescription = Nothing
        Me.Check4.AccessibleName = Nothing
        resources.ApplyResources(Me.Check4, "Check4")
        Me.Check4.BackgroundImage = Nothing
        Me.Check4.Font = Nothing
        Me.Check4.Name = "Check4"
        Me.Check4.UseVisualStyleBackColor = False
        '
        'Check5
        '
        Me.Check5.AccessibleDescription = Nothing
        Me.Check5.AccessibleName = Nothing
        resources.ApplyResources(Me.Check5, "Check5")
        Me.Check5.BackgroundImage = Nothing
        Me.Check5.Font = Nothing
        Me.Check5.Name = "Check5"
        Me.Check5.UseVisualStyleBackColor = False
        '
        'Check6
        '
        Me.Check6.AccessibleDescription = Nothing
        Me.Check6.AccessibleName = Nothing
        resources.ApplyResources(Me.Check6, "Check6")
        Me.Check6.BackgroundImage = Nothing
        Me.Check6.Font = Nothing
        Me.Check6.Name = "Check6"
        Me.Check6.UseVisualStyleBackColor = False
        '
        'Check7
        '
        Me.Check7.AccessibleDescription = Nothing
        Me.Check7.AccessibleName = Nothing
        resources.ApplyResources(Me.Check7, "Check7")
        Me.Check7.BackgroundImage = Nothing
        Me.Check7.Font = Nothing
        Me.Check7.Name = "Check7"
        Me.Check7.UseVisualStyleBackColor = False
        '
        'Check8
        '
        Me.Check8.AccessibleDescription = Nothing
        Me.Check8.AccessibleName = Nothing
        resources.ApplyResources(Me.Check8, "Check8")
        Me.Check8.BackgroundImage = Nothing
        Me.Check8.Font = Nothing
        Me.Check8.Name = "Check8"
        Me.Check8.UseVisualStyleBackColor = False
        '
        'Check9
        '
        Me.Check9.AccessibleDescription = Nothing
        Me.Check9.AccessibleName = Nothing
        resources.ApplyResources(Me.Check9, "Check9")
        Me.Check9.BackgroundImage = Nothing
        Me.Check9.Font = Nothing
        Me.Check9.Name = "Check9"
        Me.Check9.UseVisualStyleBackColor = False
        '
        'Check10
        '
        Me.Check10.AccessibleDescription = Nothing
        Me.Check10.AccessibleName = Nothing
        resources.ApplyResources(Me.Check10, "Check10")
        Me.Check10.BackgroundImage = Nothing
        Me.Check10.Font = Nothing
        Me.Check10.Name = "Check10"
        Me.Check10.UseVisualStyleBackColor = False
        '
        'Check11
        '
        Me.Check11.AccessibleDescription = Nothing
        Me.Check11.AccessibleName = Nothing
        resources.ApplyResources(Me.Check11, "Check11")
        Me.Check11.BackgroundImage = Nothing
        Me.Check11.Font = Nothing
        Me.Check11.Name = "Check11"
        Me.Check11.UseVisualStyleBackColor = False
        '
        'GroupBoxMuscules
        '
        Me.GroupBoxMuscules.AccessibleDescription = Nothing
        Me.GroupBoxMuscules.AccessibleName = Nothing
        resources.ApplyResources(Me.GroupBoxMuscules, "GroupBoxMuscules")
        Me.GroupBoxMuscules.BackgroundImage = Nothing
        Me.GroupBoxMuscules.Controls.Add(Me.Check7)
        Me.GroupBoxMuscules.Controls.Add(Me.Check0)
        Me.GroupBoxMuscules.Controls.Add(Me.Check11)
        Me.GroupBoxMuscules.Controls.Add(Me.Check10)
        Me.GroupBoxMuscules.Controls.Add(Me.Check1)
        Me.GroupBoxMuscules.Controls.Add(Me.Check9)
        Me.GroupBoxMuscules.Controls.Add(Me.Check2)
        Me.GroupBoxMuscules.Controls.Add(Me.Check8)
        Me.GroupBoxMuscules.Controls.Add(Me.Check3)
        Me.GroupBoxMuscules.Controls.Add(Me.Check4)
        Me.GroupBoxMuscules.Controls.Add(Me.Check6)
        Me.GroupBoxMuscules.Controls.Add(Me.Check5)
        Me.GroupBoxMuscules.Font = Nothing
        Me.GroupBoxMuscules.Name = "GroupBoxMuscules"
        Me.GroupBoxMuscules.TabStop = False
        '
        'LabelXlabels
        '
        Me.LabelXlabels.AccessibleDescription = Nothing
        Me.LabelXlabels.AccessibleName = Nothing
        resources.ApplyResources(Me.LabelXlabels, "LabelXlabels")
        Me.LabelXlabels.Font = Nothing
        Me.LabelXlabels.MaximumSize = New System.Drawing.Size(101, 15)
        Me.LabelXlabels.Name = "LabelXlabels"
        '
        'CheckedListLabels
        '
        Me.CheckedListLabels.AccessibleDescription = Nothing
        Me.CheckedListLabels.AccessibleName = Nothing
        resources.ApplyResources(Me.CheckedListLabels, "CheckedListLabels")
        Me.CheckedListLabels.BackgroundImage = Nothing
        Me.CheckedListLabels.CheckOnClick = True
        Me.CheckedListLabels.Font = Nothing
        Me.CheckedListLabels.FormattingEnabled = True
        Me.CheckedListLabels.Name = "CheckedListLabels"
        '
        'LabelCheckedInfo
        '
        Me.LabelCheckedInfo.AccessibleDescription = Nothing
        Me.LabelCheckedInfo.AccessibleName = Nothing
        resources.ApplyResources(Me.LabelCheckedInfo, "LabelCheckedInfo")
        Me.LabelCheckedInfo.Font = Nothing
        Me.LabelCheckedInfo.Name = "LabelCheckedInfo"
        '
        'ButtonLabelMinus
        '
        Me.ButtonLabelMinus.AccessibleDescription = Nothing
        Me.ButtonLabelMinus.AccessibleName = Nothing
        resources.ApplyResources(Me.ButtonLabelMinus, "ButtonLabelMinus")
        Me.ButtonLabelMinus.BackgroundImage = Nothing
        Me.ButtonLabelMinus.FlatAppearance.BorderColor = System.Drawing.Color.LightGray
        Me.ButtonLabelMinus.Font = Nothing
        Me.ButtonLabelMinus.Name = "ButtonLabelMinus"
        Me.ButtonLabelMinus.TabStop = False
        Me.ButtonLabelMinus.UseVisualStyleBackColor = False
        '
        'ButtonLabelPlus
        '
        Me.ButtonLabelPlus.AccessibleDescription = Nothing
        Me.ButtonLabelPlus.AccessibleName = Nothing
        resources.ApplyResources(Me.ButtonLabelPlus, "ButtonLabelPlus")
        Me.ButtonLabelPlus.BackgroundImage = Nothing
        Me.ButtonLabelPlus.FlatAppearance.BorderColor = System.Drawing.Color.LightGray
        Me.ButtonLabelPlus.Font = Nothing
        Me.ButtonLabelPlus.Name = "ButtonLabelPlus"
        Me.ButtonLabelPlus.UseVisualStyleBackColor = False
        '
        'Exercises
        '
        Me.AcceptButton = Me.ButtonSave
        Me.AccessibleDescription = Nothing
        Me.AccessibleName = Nothing
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackgroundImage = Nothing
        Me.CancelButton = Me.ButtonCancel
        Me.Controls.Add(Me.CheckedListLabels)
        Me.Controls.Add(Me.LabelCheckedInfo)
        Me.Controls.Add(Me.ButtonLabelMinus)
        Me.Controls.Add(Me.ButtonLabelPlus)
        Me.Controls.Add(Me.GroupBoxMuscules)
        Me.Controls.Add(Me.ButtonCancel)
        Me.Controls.Add(Me.ButtonSave)
        Me.Controls.Add(Me.ComboEquipment)
        Me.Controls.Add(Me.ComboModality)
        Me.Controls.Add(Me.ComboLevel)
        Me.Controls.Add(Me.TextExerciseName)
        Me.Controls.Add(Me.LabelClearImage)
        Me.Controls.Add(Me.PicExercise)
        Me.Controls.Add(Me.LabelPictureComment)
        Me.Controls.Add(Me.LabelXlabels)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.LabelDescription)
        Me.Controls.Add(Me.LabelExerciseName)
        Me.Controls.Add(Me.LabelEquipment)
        Me.Controls.Add(Me.LabelModality)
        Me.Controls.Add(Me.LabelLevel)
        Me.Controls.Add(Me.TextDescription)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = Nothing
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Exercises"
        Me.ShowInTaskbar = False
        CType(Me.PicExercise, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBoxMuscules.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ButtonSave As System.Windows.Forms.Button
    Friend WithEvents ButtonCancel As System.Windows.Forms.Button
    Friend WithEvents LabelClearImage As System.Windows.Forms.Label
    Friend WithEvents LabelPictureComment As System.Windows.Forms.Label
    Friend WithEvents PicExercise As System.Windows.Forms.PictureBox
    Friend WithEvents ComboEquipment As System.Windows.Forms.ComboBox
    Friend WithEvents ComboModality As System.Windows.Forms.ComboBox
    Friend WithEvents LabelDescription As System.Windows.Forms.Label
    Friend WithEvents LabelExerciseName As System.Windows.Forms.Label
    Friend WithEvents LabelEquipment As System.Windows.Forms.Label
    Friend WithEvents ComboLevel As System.Windows.Forms.ComboBox
    Friend WithEvents LabelModality As System.Windows.Forms.Label
    Friend WithEvents TextExerciseName As System.Windows.Forms.TextBox
    Friend WithEvents TextDescription As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Check0 As System.Windows.Forms.CheckBox
    Friend WithEvents Check1 As System.Windows.Forms.CheckBox
    Friend WithEvents Check2 As System.Windows.Forms.CheckBox
    Friend WithEvents Check3 As System.Windows.Forms.CheckBox
    Friend WithEvents Check4 As System.Windows.Forms.CheckBox
    Friend WithEvents Check5 As System.Windows.Forms.CheckBox
    Friend WithEvents Check6 As System.Windows.Forms.CheckBox
    Friend WithEvents Check7 As System.Windows.Forms.CheckBox
    Friend WithEvents Check8 As System.Windows.Forms.CheckBox
    Friend WithEvents Check9 As System.Windows.Forms.CheckBox
    Friend WithEvents Check10 As System.Windows.Forms.CheckBox
    Friend WithEvents Check11 As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBoxMuscules As System.Windows.Forms.GroupBox
    Friend WithEvents LabelLevel As System.Windows.Forms.Label
    Friend WithEvents LabelXlabels As System.Windows.Forms.Label
    Friend WithEvents CheckedListLabels As System.Windows.Forms.CheckedListBox
    Friend WithEvents LabelCheckedInfo As System.Windows.Forms.Label
    Friend WithEvents ButtonLabelMinus As System.Windows.Forms.Button
    Friend WithEvents ButtonLabelPlus As System.Windows.Forms.Button
End Class
