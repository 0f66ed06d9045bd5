<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MainForm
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

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(MainForm))
        Me.MenuMain = New System.Windows.Forms.MenuStrip
        Me.MenuTests = New System.Windows.Forms.ToolStripMenuItem
        Me.MenuNewTest = New System.Windows.Forms.ToolStripMenuItem
        Me.MenuNewQuestionnaire = New System.Windows.Forms.ToolStripMenuItem
        Me.MenuTemplates = New System.Windows.Forms.ToolStripMenuItem
        Me.MenuNewTemplate = New System.Windows.Forms.ToolStripMenuItem
        Me.MenuExercises = New System.Windows.Forms.ToolStripMenuItem
        Me.MenuNewExercise = New System.Windows.Forms.ToolStripMenuItem
        Me.MenuWorksheet = New System.Windows.Forms.ToolStripMenuItem
        Me.MenuOptions = New System.Windows.Forms.ToolStripMenuItem
        Me.ContextMenuTest = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.MenuNewTestAfter = New System.Windows.Forms.ToolStripMenuItem
        Me.PanelTests = New System.Windows.Forms.FlowLayoutPanel
        Me.PanelClient = New System.Windows.Forms.Panel
        Me.LabelClient = New System.Windows.Forms.Label
        Me.NumericClient = New System.Windows.Forms.NumericUpDown
        Me.LabelDate = New System.Windows.Forms.Label
        Me.DateAppraisal = New System.Windows.Forms.DateTimePicker
        Me.GridTest = New ZENROVIA.GridTest
        Me.ColumnTest = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.ColumnResult = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.ColumnUnits = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.ColumnNote = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.PanelQ = New System.Windows.Forms.Panel
        Me.LabelQ = New System.Windows.Forms.Label
        Me.Text0 = New System.Windows.Forms.TextBox
        Me.MenuMain.SuspendLayout()
        Me.ContextMenuTest.SuspendLayout()
        Me.PanelClient.SuspendLayout()
        CType(Me.NumericClient, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridTest, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelQ.SuspendLayout()
        Me.SuspendLayout()
        '
        'MenuMain
        '
        Me.MenuMain.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MenuTests, Me.MenuTemplates, Me.MenuExercises, Me.MenuWorksheet, Me.MenuOptions})
        resources.ApplyResources(Me.MenuMain, "MenuMain")
        Me.MenuMain.Name = "MenuMain"
        '
        'MenuTests
        '
        Me.MenuTests.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MenuNewTest, Me.MenuNewQuestionnaire})
        resources.ApplyResources(Me.MenuTests, "MenuTests")
        Me.MenuTests.Name = "MenuTests"
        resources.ApplyResources(Me.MenuNewTest, "MenuNewTest")
        Me.MenuNewTest.Name = "MenuNewTest"
        resources.ApplyResources(Me.MenuNewQuestionnaire, "MenuNewQuestionnaire")
        Me.MenuNewQuestionnaire.Name = "MenuNewQuestionnaire"
        '
        'MenuTemplates
        '
        Me.MenuTemplates.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MenuNewTemplate})
        resources.ApplyResources(Me.MenuTemplates, "MenuTemplates")
        Me.MenuTemplates.Name = "MenuTemplates"
        resources.ApplyResources(Me.MenuNewTemplate, "MenuNewTemplate")
        Me.MenuNewTemplate.Name = "MenuNewTemplate"
        '
        'MenuExercises
        '
        Me.MenuExercises.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MenuNewExercise})
        resources.ApplyResources(Me.MenuExercises, "MenuExercises")
        Me.MenuExercises.Name = "MenuExercises"
        resources.ApplyResources(Me.MenuNewExercise, "MenuNewExercise")
        Me.MenuNewExercise.Name = "MenuNewExercise"
        '
        'MenuWorksheet, MenuOptions
        '
        resources.ApplyResources(Me.MenuWorksheet, "MenuWorksheet")
        Me.MenuWorksheet.Name = "MenuWorksheet"
        resources.ApplyResources(Me.MenuOptions, "MenuOptions")
        Me.MenuOptions.Name = "MenuOptions"
        '
        'ContextMenuTest
        '
        Me.ContextMenuTest.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MenuNewTestAfter})
        Me.ContextMenuTest.Name = "ContextMenuTest"
        resources.ApplyResources(Me.MenuNewTestAfter, "MenuNewTestAfter")
        Me.MenuNewTestAfter.Name = "MenuNewTestAfter"
        '
        'PanelTests
        '
        resources.ApplyResources(Me.PanelTests, "PanelTests")
        Me.PanelTests.FlowDirection = System.Windows.Forms.FlowDirection.TopDown
        Me.PanelTests.WrapContents = False
        Me.PanelTests.AutoScroll = True
        Me.PanelTests.BackColor = System.Drawing.SystemColors.Window
        Me.PanelTests.Name = "PanelTests"
        '
        'PanelClient
        '
        Me.PanelClient.Controls.Add(Me.LabelClient)
        Me.PanelClient.Controls.Add(Me.NumericClient)
        Me.PanelClient.Controls.Add(Me.LabelDate)
        Me.PanelClient.Controls.Add(Me.DateAppraisal)
        resources.ApplyResources(Me.PanelClient, "PanelClient")
        Me.PanelClient.Name = "PanelClient"
        resources.ApplyResources(Me.LabelClient, "LabelClient")
        Me.LabelClient.Name = "LabelClient"
        resources.ApplyResources(Me.NumericClient, "NumericClient")
        Me.NumericClient.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NumericClient.Maximum = New Decimal(New Integer() {32767, 0, 0, 0})
        Me.NumericClient.Name = "NumericClient"
        resources.ApplyResources(Me.LabelDate, "LabelDate")
        Me.LabelDate.Name = "LabelDate"
        resources.ApplyResources(Me.DateAppraisal, "DateAppraisal")
        Me.DateAppraisal.Format = System.Windows.Forms.DateTimePickerFormat.Short
        Me.DateAppraisal.Name = "DateAppraisal"
        '
        'GridTest
        '
        Me.GridTest.AllowUserToAddRows = False
        Me.GridTest.AllowUserToDeleteRows = False
        Me.GridTest.AllowUserToResizeRows = False
        Me.GridTest.RowHeadersWidth = 24
        Me.GridTest.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.GridTest.MultiSelect = False
        Me.GridTest.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnEnter
        Me.GridTest.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ColumnTest, Me.ColumnResult, Me.ColumnUnits, Me.ColumnNote})
        resources.ApplyResources(Me.GridTest, "GridTest")
        Me.GridTest.Name = "GridTest"
        resources.ApplyResources(Me.ColumnTest, "ColumnTest")
        Me.ColumnTest.ReadOnly = True
        Me.ColumnTest.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.ColumnTest.Name = "ColumnTest"
        resources.ApplyResources(Me.ColumnResult, "ColumnResult")
        Me.ColumnResult.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.ColumnResult.Name = "ColumnResult"
        resources.ApplyResources(Me.ColumnUnits, "ColumnUnits")
        Me.ColumnUnits.ReadOnly = True
        Me.ColumnUnits.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.ColumnUnits.Name = "ColumnUnits"
        resources.ApplyResources(Me.ColumnNote, "ColumnNote")
        Me.ColumnNote.ReadOnly = True
        Me.ColumnNote.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.ColumnNote.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.ColumnNote.Name = "ColumnNote"
        '
        'PanelQ
        '
        Me.PanelQ.Controls.Add(Me.LabelQ)
        Me.PanelQ.Controls.Add(Me.Text0)
        resources.ApplyResources(Me.PanelQ, "PanelQ")
        Me.PanelQ.Name = "PanelQ"
        resources.ApplyResources(Me.LabelQ, "LabelQ")
        Me.LabelQ.Name = "LabelQ"
        resources.ApplyResources(Me.Text0, "Text0")
        Me.Text0.CharacterCasing = System.Windows.Forms.CharacterCasing.Lower
        Me.Text0.Name = "Text0"
        '
        'MainForm
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.GridTest)
        Me.Controls.Add(Me.PanelQ)
        Me.Controls.Add(Me.PanelClient)
        Me.Controls.Add(Me.PanelTests)
        Me.Controls.Add(Me.MenuMain)
        Me.MainMenuStrip = Me.MenuMain
        Me.Name = "MainForm"
        Me.MenuMain.ResumeLayout(False)
        Me.MenuMain.PerformLayout()
        Me.ContextMenuTest.ResumeLayout(False)
        Me.PanelClient.ResumeLayout(False)
        Me.PanelClient.PerformLayout()
        CType(Me.NumericClient, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridTest, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelQ.ResumeLayout(False)
        Me.PanelQ.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents MenuMain As System.Windows.Forms.MenuStrip
    Friend WithEvents MenuTests As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuNewTest As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuNewQuestionnaire As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuTemplates As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuNewTemplate As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuExercises As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuNewExercise As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuWorksheet As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuOptions As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ContextMenuTest As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents MenuNewTestAfter As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PanelTests As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents PanelClient As System.Windows.Forms.Panel
    Friend WithEvents LabelClient As System.Windows.Forms.Label
    Friend WithEvents NumericClient As System.Windows.Forms.NumericUpDown
    Friend WithEvents LabelDate As System.Windows.Forms.Label
    Friend WithEvents DateAppraisal As System.Windows.Forms.DateTimePicker
    Friend WithEvents GridTest As ZENROVIA.GridTest
    Friend WithEvents ColumnTest As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColumnResult As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColumnUnits As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColumnNote As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents PanelQ As System.Windows.Forms.Panel
    Friend WithEvents LabelQ As System.Windows.Forms.Label
    Friend WithEvents Text0 As System.Windows.Forms.TextBox
End Class
