<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Ratings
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Ratings))
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Me.ButtonSave = New System.Windows.Forms.Button
        Me.ButtonCancel = New System.Windows.Forms.Button
        Me.GridT = New System.Windows.Forms.DataGridView
        Me.RatingID = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Rating = New System.Windows.Forms.DataGridViewComboBoxColumn
        Me.English = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.ButtonNewRating = New System.Windows.Forms.Button
        Me.ButtonDeleteRating = New System.Windows.Forms.Button
        CType(Me.GridT, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ButtonSave
        '
        resources.ApplyResources(Me.ButtonSave, "ButtonSave")
        Me.ButtonSave.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.ButtonSave.Name = "ButtonSave"
        '
        'ButtonCancel
        '
        resources.ApplyResources(Me.ButtonCancel, "ButtonCancel")
        Me.ButtonCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.ButtonCancel.Name = "ButtonCancel"
        '
        'GridT
        '
        Me.GridT.AllowUserToAddRows = False
        Me.GridT.AllowUserToDeleteRows = False
        Me.GridT.AllowUserToResizeColumns = False
        Me.GridT.AllowUserToResizeRows = False
        resources.ApplyResources(Me.GridT, "GridT")
        Me.GridT.BackgroundColor = System.Drawing.SystemColors.Control
        Me.GridT.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.GridT.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle6.BackColor = System.Drawing.Color.WhiteSmoke
        DataGridViewCellStyle6.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle6.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle6.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle6.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle6.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.GridT.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle6
        Me.GridT.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.RatingID, Me.Rating, Me.English})
        Me.GridT.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnEnter
        Me.GridT.EnableHeadersVisualStyles = False
        Me.GridT.GridColor = System.Drawing.Color.LightGray
        Me.GridT.MinimumSize = New System.Drawing.Size(349, 0)
        Me.GridT.Name = "GridT"
        Me.GridT.RowHeadersVisible = False
        Me.GridT.ShowCellToolTips = False
        '
        'RatingID
        '
        resources.ApplyResources(Me.RatingID, "RatingID")
        Me.RatingID.Name = "RatingID"
        '
        'Rating
        '
        resources.ApplyResources(Me.Rating, "Rating")
        Me.Rating.Items.AddRange(New Object() {"0", "1", "2", "3", "4"})
        Me.Rating.MaxDropDownItems = 5
        Me.Rating.Name = "Rating"
        Me.Rating.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Rating.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        '
        'English
        '
        Me.English.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        resources.ApplyResources(Me.English, "English")
        Me.English.MaxInputLength = 60
        Me.English.Name = "English"
        '
        'ButtonNewRating
        '
        resources.ApplyResources(Me.ButtonNewRating, "ButtonNewRating")
        Me.ButtonNewRating.Name = "ButtonNewRating"
        '
        'ButtonDeleteRating
        '
        resources.ApplyResources(Me.ButtonDeleteRating, "ButtonDeleteRating")
        Me.ButtonDeleteRating.Name = "ButtonDeleteRating"
        '
        'Ratings
        '
        Me.AcceptButton = Me.ButtonSave
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.ButtonCancel
        Me.Controls.Add(Me.ButtonCancel)
        Me.Controls.Add(Me.ButtonSave)
        Me.Controls.Add(Me.ButtonDeleteRating)
        Me.Controls.Add(Me.ButtonNewRating)
        Me.Controls.Add(Me.GridT)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.SizableToolWindow
        Me.MinimizeBox = False
        Me.Name = "Ratings"
        Me.ShowInTaskbar = False
        CType(Me.GridT, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents ButtonSave As System.Windows.Forms.Button
    Friend WithEvents ButtonCancel As System.Windows.Forms.Button
    Friend WithEvents GridT As System.Windows.Forms.DataGridView
    Friend WithEvents ButtonNewRating As System.Windows.Forms.Button
    Friend WithEvents ButtonDeleteRating As System.Windows.Forms.Button
    Friend WithEvents RatingID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Rating As System.Windows.Forms.DataGridViewComboBoxColumn
    Friend WithEvents English As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
