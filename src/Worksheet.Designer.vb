<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Worksheet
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Worksheet))
        Me.TextName = New System.Windows.Forms.TextBox
        Me.Label21 = New System.Windows.Forms.Label
        Me.ButtonBuild = New System.Windows.Forms.Button
        Me.GroupStyle = New System.Windows.Forms.GroupBox
        Me.LabelImageSize = New System.Windows.Forms.Label
        Me.ComboImageSize = New System.Windows.Forms.ComboBox
        Me.RadioRowStyleCols = New System.Windows.Forms.RadioButton
        Me.LabelCols = New System.Windows.Forms.Label
        Me.NumericCols = New System.Windows.Forms.NumericUpDown
        Me.RadioRowStyleEmbed = New System.Windows.Forms.RadioButton
        Me.RadioColumnStyle = New System.Windows.Forms.RadioButton
        Me.CheckExcludeDescriptions = New System.Windows.Forms.CheckBox
        Me.GroupLog = New System.Windows.Forms.GroupBox
        Me.NumericLogEachCols = New System.Windows.Forms.NumericUpDown
        Me.LabelLogEachCols = New System.Windows.Forms.Label
        Me.NumericLogCols = New System.Windows.Forms.NumericUpDown
        Me.LabelLogCols = New System.Windows.Forms.Label
        Me.RadioLogNone = New System.Windows.Forms.RadioButton
        Me.RadioLogOne = New System.Windows.Forms.RadioButton
        Me.NumericLogEachRows = New System.Windows.Forms.NumericUpDown
        Me.LabelLogEachRows = New System.Windows.Forms.Label
        Me.RadioLogEach = New System.Windows.Forms.RadioButton
        Me.GroupStyle.SuspendLayout()
        CType(Me.NumericCols, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupLog.SuspendLayout()
        CType(Me.NumericLogEachCols, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericLogCols, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericLogEachRows, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TextName
        '
        resources.ApplyResources(Me.TextName, "TextName")
        Me.TextName.Name = "TextName"
        '
        'Label21
        '
        resources.ApplyResources(Me.Label21, "Label21")
        Me.Label21.Name = "Label21"
        '
        'ButtonBuild
        '
        resources.ApplyResources(Me.ButtonBuild, "ButtonBuild")
        Me.ButtonBuild.Name = "ButtonBuild"
        '
        'GroupStyle
        '
        Me.GroupStyle.Controls.Add(Me.CheckExcludeDescriptions)
        Me.GroupStyle.Controls.Add(Me.LabelImageSize)
        Me.GroupStyle.Controls.Add(Me.ComboImageSize)
        Me.GroupStyle.Controls.Add(Me.RadioRowStyleCols)
        Me.GroupStyle.Controls.Add(Me.LabelCols)
        Me.GroupStyle.Controls.Add(Me.NumericCols)
        Me.GroupStyle.Controls.Add(Me.RadioRowStyleEmbed)
        Me.GroupStyle.Controls.Add(Me.RadioColumnStyle)
        resources.ApplyResources(Me.GroupStyle, "GroupStyle")
        Me.GroupStyle.Name = "GroupStyle"
        Me.GroupStyle.TabStop = False
        '
        'LabelImageSize
        '
        resources.ApplyResources(Me.LabelImageSize, "LabelImageSize")
        Me.LabelImageSize.Name = "LabelImageSize"
        '
        'ComboImageSize
        '
        Me.ComboImageSize.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboImageSize.FormattingEnabled = True
        Me.ComboImageSize.Items.AddRange(New Object() {resources.GetString("ComboImageSize.Items"), resources.GetString("ComboImageSize.Items1"), resources.GetString("ComboImageSize.Items2")})
        resources.ApplyResources(Me.ComboImageSize, "ComboImageSize")
        Me.ComboImageSize.Name = "ComboImageSize"
        '
        'RadioRowStyleCols
        '
        resources.ApplyResources(Me.RadioRowStyleCols, "RadioRowStyleCols")
        Me.RadioRowStyleCols.Name = "RadioRowStyleCols"
        Me.RadioRowStyleCols.Tag = ""
        Me.RadioRowStyleCols.UseVisualStyleBackColor = True
        '
        'LabelCols
        '
        resources.ApplyResources(Me.LabelCols, "LabelCols")
        Me.LabelCols.Name = "LabelCols"
        '
        'NumericCols
        '
        resources.ApplyResources(Me.NumericCols, "NumericCols")
        Me.NumericCols.Maximum = New Decimal(New Integer() {7, 0, 0, 0})
        Me.NumericCols.Minimum = New Decimal(New Integer() {2, 0, 0, 0})
        Me.NumericCols.Name = "NumericCols"
        Me.NumericCols.Value = New Decimal(New Integer() {6, 0, 0, 0})
        '
        'RadioRowStyleEmbed
        '
        Me.RadioRowStyleEmbed.Checked = True
        resources.ApplyResources(Me.RadioRowStyleEmbed, "RadioRowStyleEmbed")
        Me.RadioRowStyleEmbed.Name = "RadioRowStyleEmbed"
        Me.RadioRowStyleEmbed.TabStop = True
        Me.RadioRowStyleEmbed.Tag = ""
        Me.RadioRowStyleEmbed.UseVisualStyleBackColor = True
        '
        'RadioColumnStyle
        '
        resources.ApplyResources(Me.RadioColumnStyle, "RadioColumnStyle")
        Me.RadioColumnStyle.Name = "RadioColumnStyle"
        Me.RadioColumnStyle.Tag = ""
        Me.RadioColumnStyle.UseVisualStyleBackColor = True
        '
        'CheckExcludeDescriptions
        '
        resources.ApplyResources(Me.CheckExcludeDescriptions, "CheckExcludeDescriptions")
        Me.CheckExcludeDescriptions.Name = "CheckExcludeDescriptions"
        Me.CheckExcludeDescriptions.UseVisualStyleBackColor = True
        '
        'GroupLog
        '
        Me.GroupLog.Controls.Add(Me.NumericLogEachCols)
        Me.GroupLog.Controls.Add(Me.LabelLogEachCols)
        Me.GroupLog.Controls.Add(Me.NumericLogCols)
        Me.GroupLog.Controls.Add(Me.LabelLogCols)
        Me.GroupLog.Controls.Add(Me.RadioLogNone)
        Me.GroupLog.Controls.Add(Me.RadioLogOne)
        Me.GroupLog.Controls.Add(Me.NumericLogEachRows)
        Me.GroupLog.Controls.Add(Me.LabelLogEachRows)
        Me.GroupLog.Controls.Add(Me.RadioLogEach)
        resources.ApplyResources(Me.GroupLog, "GroupLog")
        Me.GroupLog.Name = "GroupLog"
        Me.GroupLog.TabStop = False
        '
        'NumericLogEachCols
        '
        resources.ApplyResources(Me.NumericLogEachCols, "NumericLogEachCols")
        Me.NumericLogEachCols.Maximum = New Decimal(New Integer() {9, 0, 0, 0})
        Me.NumericLogEachCols.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NumericLogEachCols.Name = "NumericLogEachCols"
        Me.NumericLogEachCols.Value = New Decimal(New Integer() {7, 0, 0, 0})
        '
        'LabelLogEachCols
        '
        resources.ApplyResources(Me.LabelLogEachCols, "LabelLogEachCols")
        Me.LabelLogEachCols.Name = "LabelLogEachCols"
        '
        'NumericLogCols
        '
        resources.ApplyResources(Me.NumericLogCols, "NumericLogCols")
        Me.NumericLogCols.Maximum = New Decimal(New Integer() {9, 0, 0, 0})
        Me.NumericLogCols.Minimum = New Decimal(New Integer() {2, 0, 0, 0})
        Me.NumericLogCols.Name = "NumericLogCols"
        Me.NumericLogCols.Value = New Decimal(New Integer() {7, 0, 0, 0})
        '
        'LabelLogCols
        '
        resources.ApplyResources(Me.LabelLogCols, "LabelLogCols")
        Me.LabelLogCols.Name = "LabelLogCols"
        '
        'RadioLogNone
        '
        Me.RadioLogNone.Checked = True
        resources.ApplyResources(Me.RadioLogNone, "RadioLogNone")
        Me.RadioLogNone.Name = "RadioLogNone"
        Me.RadioLogNone.TabStop = True
        Me.RadioLogNone.Tag = ""
        Me.RadioLogNone.UseVisualStyleBackColor = True
        '
        'RadioLogOne
        '
        resources.ApplyResources(Me.RadioLogOne, "RadioLogOne")
        Me.RadioLogOne.Name = "RadioLogOne"
        Me.RadioLogOne.Tag = ""
        Me.RadioLogOne.UseVisualStyleBackColor = True
        '
        'NumericLogEachRows
        '
        resources.ApplyResources(Me.NumericLogEachRows, "NumericLogEachRows")
        Me.NumericLogEachRows.Maximum = New Decimal(New Integer() {9, 0, 0, 0})
        Me.NumericLogEachRows.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NumericLogEachRows.Name = "NumericLogEachRows"
        Me.NumericLogEachRows.Value = New Decimal(New Integer() {5, 0, 0, 0})
        '
        'LabelLogEachRows
        '
        resources.ApplyResources(Me.LabelLogEachRows, "LabelLogEachRows")
        Me.LabelLogEachRows.Name = "LabelLogEachRows"
        '
        'RadioLogEach
        '
        resources.ApplyResources(Me.RadioLogEach, "RadioLogEach")
        Me.RadioLogEach.Name = "RadioLogEach"
        Me.RadioLogEach.Tag = ""
        Me.RadioLogEach.UseVisualStyleBackColor = True
        '
        'Worksheet
        '
        Me.AcceptButton = Me.ButtonBuild
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.GroupLog)
        Me.Controls.Add(Me.GroupStyle)
        Me.Controls.Add(Me.TextName)
        Me.Controls.Add(Me.Label21)
        Me.Controls.Add(Me.ButtonBuild)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Worksheet"
        Me.ShowInTaskbar = False
        Me.GroupStyle.ResumeLayout(False)
        CType(Me.NumericCols, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupLog.ResumeLayout(False)
        CType(Me.NumericLogEachCols, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericLogCols, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericLogEachRows, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TextName As System.Windows.Forms.TextBox
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents ButtonBuild As System.Windows.Forms.Button
    Friend WithEvents GroupStyle As System.Windows.Forms.GroupBox
    Friend WithEvents GroupLog As System.Windows.Forms.GroupBox
    Friend WithEvents RadioRowStyleEmbed As System.Windows.Forms.RadioButton
    Friend WithEvents RadioColumnStyle As System.Windows.Forms.RadioButton
    Friend WithEvents RadioLogEach As System.Windows.Forms.RadioButton
    Friend WithEvents RadioLogNone As System.Windows.Forms.RadioButton
    Friend WithEvents RadioLogOne As System.Windows.Forms.RadioButton
    Friend WithEvents LabelLogEachRows As System.Windows.Forms.Label
    Friend WithEvents LabelCols As System.Windows.Forms.Label
    Friend WithEvents NumericCols As System.Windows.Forms.NumericUpDown
    Friend WithEvents LabelLogCols As System.Windows.Forms.Label
    Friend WithEvents RadioRowStyleCols As System.Windows.Forms.RadioButton
    Friend WithEvents CheckExcludeDescriptions As System.Windows.Forms.CheckBox
    Friend WithEvents NumericLogEachRows As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumericLogCols As System.Windows.Forms.NumericUpDown
    Friend WithEvents LabelImageSize As System.Windows.Forms.Label
    Friend WithEvents ComboImageSize As System.Windows.Forms.ComboBox
    Friend WithEvents NumericLogEachCols As System.Windows.Forms.NumericUpDown
    Friend WithEvents LabelLogEachCols As System.Windows.Forms.Label
End Class
