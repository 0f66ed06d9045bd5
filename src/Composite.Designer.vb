Imports System.ComponentModel

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Composite
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <DebuggerNonUserCode()> _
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
    Private components As IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Composite))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.ButtonCompositeSave = New System.Windows.Forms.Button()
        Me.ButtonCompositeCancel = New System.Windows.Forms.Button()
        Me.GridT = New System.Windows.Forms.DataGridView()
        Me.TestCheck = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.TestName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.MaleWeight = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.FemaleWeight = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.LabelMaleWeight = New System.Windows.Forms.Label()
        Me.LabelFemaleWeight = New System.Windows.Forms.Label()
        Me.LabelInfo = New System.Windows.Forms.Label()
        CType(Me.GridT, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ButtonCompositeSave
        '
        resources.ApplyResources(Me.ButtonCompositeSave, "ButtonCompositeSave")
        Me.ButtonCompositeSave.Name = "ButtonCompositeSave"
        '
        'ButtonCompositeCancel
        '
        resources.ApplyResources(Me.ButtonCompositeCancel, "ButtonCompositeCancel")
        Me.ButtonCompositeCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.ButtonCompositeCancel.Name = "ButtonCompositeCancel"
        '
        'GridT
        '
        Me.GridT.AllowUserToAddRows = False
        Me.GridT.AllowUserToDeleteRows = False
        Me.GridT.AllowUserToResizeColumns = False
        Me.GridT.AllowUserToResizeRows = False
        resources.ApplyResources(Me.GridT, "GridT")
        Me.GridT.BackgroundColor = System.Drawing.SystemColors.Control
        Me.GridT.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        Me.GridT.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.GridT.ColumnHeadersVisible = False
        Me.GridT.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.TestCheck, Me.TestName, Me.MaleWeight, Me.FemaleWeight})
        Me.GridT.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnEnter
        Me.GridT.GridColor = System.Drawing.Color.LightGray
        Me.GridT.Name = "GridT"
        Me.GridT.RowHeadersVisible = False
        Me.GridT.ShowCellToolTips = False
        '
        'TestCheck
        '
        resources.ApplyResources(Me.TestCheck, "TestCheck")
        Me.TestCheck.Name = "TestCheck"
        Me.TestCheck.ReadOnly = True
        '
        'TestName
        '
        Me.TestName.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        resources.ApplyResources(Me.TestName, "TestName")
        Me.TestName.Name = "TestName"
        Me.TestName.ReadOnly = True
        Me.TestName.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'MaleWeight
        '
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.MaleWeight.DefaultCellStyle = DataGridViewCellStyle2
        resources.ApplyResources(Me.MaleWeight, "MaleWeight")
        Me.MaleWeight.Name = "MaleWeight"
        Me.MaleWeight.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'FemaleWeight
        '
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.FemaleWeight.DefaultCellStyle = DataGridViewCellStyle3
        resources.ApplyResources(Me.FemaleWeight, "FemaleWeight")
        Me.FemaleWeight.Name = "FemaleWeight"
        Me.FemaleWeight.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'LabelMaleWeight
        '
        resources.ApplyResources(Me.LabelMaleWeight, "LabelMaleWeight")
        Me.LabelMaleWeight.Name = "LabelMaleWeight"
        '
        'LabelFemaleWeight
        '
        resources.ApplyResources(Me.LabelFemaleWeight, "LabelFemaleWeight")
        Me.LabelFemaleWeight.Name = "LabelFemaleWeight"
        '
        'LabelInfo
        '
        resources.ApplyResources(Me.LabelInfo, "LabelInfo")
        Me.LabelInfo.Name = "LabelInfo"
        '
        'Composite
        '
        Me.AcceptButton = Me.ButtonCompositeSave
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.ButtonCompositeCancel
        Me.Controls.Add(Me.ButtonCompositeCancel)
        Me.Controls.Add(Me.ButtonCompositeSave)
        Me.Controls.Add(Me.LabelFemaleWeight)
        Me.Controls.Add(Me.LabelMaleWeight)
        Me.Controls.Add(Me.LabelInfo)
        Me.Controls.Add(Me.GridT)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.SizableToolWindow
        Me.Name = "Composite"
        Me.ShowInTaskbar = False
        CType(Me.GridT, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents ButtonCompositeSave As System.Windows.Forms.Button
    Friend WithEvents ButtonCompositeCancel As System.Windows.Forms.Button
    Friend WithEvents GridT As System.Windows.Forms.DataGridView
    Friend WithEvents LabelMaleWeight As System.Windows.Forms.Label
    Friend WithEvents LabelFemaleWeight As System.Windows.Forms.Label
    Friend WithEvents LabelInfo As System.Windows.Forms.Label
    Friend WithEvents TestCheck As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents TestName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents MaleWeight As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents FemaleWeight As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
