Partial Class Tests
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Tests))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Me.ButtonSave = New System.Windows.Forms.Button
        Me.ButtonCancel = New System.Windows.Forms.Button
        Me.LabelName = New System.Windows.Forms.Label
        Me.LabelMaximum = New System.Windows.Forms.Label
        Me.TextUnits = New System.Windows.Forms.TextBox
        Me.TextLow = New System.Windows.Forms.TextBox
        Me.TextHigh = New System.Windows.Forms.TextBox
        Me.TextName = New System.Windows.Forms.TextBox
        Me.ButtonResponseMinus = New System.Windows.Forms.Button
        Me.ButtonResponsePlus = New System.Windows.Forms.Button
        Me.GridQ = New System.Windows.Forms.DataGridView
        Me.GridQQnum = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.GridQLetter = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.GridQMale = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.GridQFemale = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.GridQGuidance = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.QBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.ButtonAgeMinus = New System.Windows.Forms.Button
        Me.ButtonAgePlus = New System.Windows.Forms.Button
        Me.R4Label = New System.Windows.Forms.Label
        Me.R3Label = New System.Windows.Forms.Label
        Me.R2Label = New System.Windows.Forms.Label
        Me.R1Label = New System.Windows.Forms.Label
        Me.R0Label = New System.Windows.Forms.Label
        Me.M3TextBox = New System.Windows.Forms.TextBox
        Me.M1TextBox = New System.Windows.Forms.TextBox
        Me.M2TextBox = New System.Windows.Forms.TextBox
        Me.M0TextBox = New System.Windows.Forms.TextBox
        Me.F0TextBox = New System.Windows.Forms.TextBox
        Me.F1TextBox = New System.Windows.Forms.TextBox
        Me.F2TextBox = New System.Windows.Forms.TextBox
        Me.F3TextBox = New System.Windows.Forms.TextBox
        Me.Formula1 = New System.Windows.Forms.TextBox
        Me.Formula0 = New System.Windows.Forms.TextBox
        Me.LabelMen = New System.Windows.Forms.Label
        Me.LabelWomen = New System.Windows.Forms.Label
        Me.ContextMenuStripFunctions = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.AverageRatings = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator11 = New System.Windows.Forms.ToolStripSeparator
        Me.Average = New System.Windows.Forms.ToolStripMenuItem
        Me.Sum = New System.Windows.Forms.ToolStripMenuItem
        Me.Maximum = New System.Windows.Forms.ToolStripMenuItem
        Me.Minimum = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator15 = New System.Windows.Forms.ToolStripSeparator
        Me.BodyComposition = New System.Windows.Forms.ToolStripMenuItem
        Me.BodyCompositionScore = New System.Windows.Forms.ToolStripMenuItem
        Me.MaximumOptimalWeight = New System.Windows.Forms.ToolStripMenuItem
        Me.MaximumHealthyWeight = New System.Windows.Forms.ToolStripMenuItem
        Me.PercentFat = New System.Windows.Forms.ToolStripMenuItem
        Me.JacksonPollock7 = New System.Windows.Forms.ToolStripMenuItem
        Me.JacksonPollock3a = New System.Windows.Forms.ToolStripMenuItem
        Me.JacksonPollock3b = New System.Windows.Forms.ToolStripMenuItem
        Me.DurninWomersley = New System.Windows.Forms.ToolStripMenuItem
        Me.SloanWeir = New System.Windows.Forms.ToolStripMenuItem
        Me.Yuhasz = New System.Windows.Forms.ToolStripMenuItem
        Me.AerobicCapacity = New System.Windows.Forms.ToolStripMenuItem
        Me.TreadmillToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.BruceTreadmill = New System.Windows.Forms.ToolStripMenuItem
        Me.BalkeTreadmill = New System.Windows.Forms.ToolStripMenuItem
        Me.BalkeAthleticTreadmill = New System.Windows.Forms.ToolStripMenuItem
        Me.ACSMMaxTreadmillRun = New System.Windows.Forms.ToolStripMenuItem
        Me.ACSMMaxTreadmillWalk = New System.Windows.Forms.ToolStripMenuItem
        Me.ACSMSubMaxTreadmillRun = New System.Windows.Forms.ToolStripMenuItem
        Me.ACSMSubMaxTreadmillWalk = New System.Windows.Forms.ToolStripMenuItem
        Me.EbbelingTreadmill = New System.Windows.Forms.ToolStripMenuItem
        Me.GerkinTreadmill = New System.Windows.Forms.ToolStripMenuItem
        Me.CycleToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.YMCACycle = New System.Windows.Forms.ToolStripMenuItem
        Me.AstrandCycle = New System.Windows.Forms.ToolStripMenuItem
        Me.ACSMMaxCycle = New System.Windows.Forms.ToolStripMenuItem
        Me.ACSMSubCycle = New System.Windows.Forms.ToolStripMenuItem
        Me.ACSMArmCycle = New System.Windows.Forms.ToolStripMenuItem
        Me.StepToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ACSMStep = New System.Windows.Forms.ToolStripMenuItem
        Me.CPAFLAStep = New System.Windows.Forms.ToolStripMenuItem
        Me.CanadianForcesStep = New System.Windows.Forms.ToolStripMenuItem
        Me.QueensCollegeStep = New System.Windows.Forms.ToolStripMenuItem
        Me.FieldToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.RockportWalk = New System.Windows.Forms.ToolStripMenuItem
        Me.GeorgeRun = New System.Windows.Forms.ToolStripMenuItem
        Me.CooperRun = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.LegerShuttle = New System.Windows.Forms.ToolStripMenuItem
        Me.CanadianForcesShuttle = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator
        Me.Concept2RowingHigh = New System.Windows.Forms.ToolStripMenuItem
        Me.Concept2RowingLow = New System.Windows.Forms.ToolStripMenuItem
        Me.BackHealthComposite = New System.Windows.Forms.ToolStripMenuItem
        Me.MusculoSkeletalComposite = New System.Windows.Forms.ToolStripMenuItem
        Me.HeartDiseaseRisk = New System.Windows.Forms.ToolStripMenuItem
        Me.SCOREHeartDiseaseRisk = New System.Windows.Forms.ToolStripMenuItem
        Me.SCORELowRiskHDL = New System.Windows.Forms.ToolStripMenuItem
        Me.SCORELowRisk = New System.Windows.Forms.ToolStripMenuItem
        Me.SCOREHighRiskHDL = New System.Windows.Forms.ToolStripMenuItem
        Me.SCOREHighRisk = New System.Windows.Forms.ToolStripMenuItem
        Me.MetabolicSyndrome = New System.Windows.Forms.ToolStripMenuItem
        Me.ContextMenuStripClients = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.Centimeters = New System.Windows.Forms.ToolStripMenuItem
        Me.Inches = New System.Windows.Forms.ToolStripMenuItem
        Me.Kilograms = New System.Windows.Forms.ToolStripMenuItem
        Me.Pounds = New System.Windows.Forms.ToolStripMenuItem
        Me.Age = New System.Windows.Forms.ToolStripMenuItem
        Me.ContextMenuStripRatings = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ToolStripMenuEditRatings = New System.Windows.Forms.ToolStripMenuItem
        Me.ClearRatingToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator
        Me.LabelUnits = New System.Windows.Forms.Label
        Me.ContextMenuStripTests = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.AgeTabs = New System.Windows.Forms.TabControl
        Me.TabPage0 = New System.Windows.Forms.TabPage
        Me.NumericUpDownDecimals = New System.Windows.Forms.NumericUpDown
        Me.LabelDecimals = New System.Windows.Forms.Label
        Me.ButtonFormulaMaleClient = New System.Windows.Forms.Button
        Me.ButtonFormulaMaleFunction = New System.Windows.Forms.Button
        Me.ButtonFormulaMaleTest = New System.Windows.Forms.Button
        Me.TextDescription = New System.Windows.Forms.TextBox
        Me.GroupBoxNorms = New System.Windows.Forms.GroupBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.LabelNormHigh = New System.Windows.Forms.Label
        Me.LabelNormLow = New System.Windows.Forms.Label
        Me.LabelNorm3 = New System.Windows.Forms.Label
        Me.LabelNorm2 = New System.Windows.Forms.Label
        Me.LabelNorm1 = New System.Windows.Forms.Label
        Me.LabelNorm0 = New System.Windows.Forms.Label
        Me.LabelFemale = New System.Windows.Forms.Label
        Me.LabelMale = New System.Windows.Forms.Label
        Me.Text4 = New System.Windows.Forms.TextBox
        Me.Text3 = New System.Windows.Forms.TextBox
        Me.Text2 = New System.Windows.Forms.TextBox
        Me.Text0 = New System.Windows.Forms.TextBox
        Me.Text1 = New System.Windows.Forms.TextBox
        Me.LabelRatingMessage = New System.Windows.Forms.Label
        Me.LabelRating = New System.Windows.Forms.Label
        Me.GroupBoxQ = New System.Windows.Forms.GroupBox
        Me.ComboQNum = New System.Windows.Forms.ComboBox
        Me.TextQTotal = New System.Windows.Forms.TextBox
        Me.LabelQuestion = New System.Windows.Forms.Label
        Me.LabelOutOf = New System.Windows.Forms.Label
        Me.GroupBoxFormula = New System.Windows.Forms.GroupBox
        Me.ButtonFormulaFemaleClient = New System.Windows.Forms.Button
        Me.ButtonFormulaFemaleFunction = New System.Windows.Forms.Button
        Me.ButtonFormulaFemaleTest = New System.Windows.Forms.Button
        Me.LabelRoundTo = New System.Windows.Forms.Label
        Me.LabelDescription = New System.Windows.Forms.Label
        CType(Me.GridQ, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.QBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ContextMenuStripFunctions.SuspendLayout()
        Me.ContextMenuStripClients.SuspendLayout()
        Me.ContextMenuStripRatings.SuspendLayout()
        Me.AgeTabs.SuspendLayout()
        CType(Me.NumericUpDownDecimals, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBoxNorms.SuspendLayout()
        Me.GroupBoxQ.SuspendLayout()
        Me.GroupBoxFormula.SuspendLayout()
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
        'LabelName
        '
        resources.ApplyResources(Me.LabelName, "LabelName")
        Me.LabelName.Name = "LabelName"
        '
        'LabelMaximum
        '
        resources.ApplyResources(Me.LabelMaximum, "LabelMaximum")
        Me.LabelMaximum.Name = "LabelMaximum"
        '
        'TextUnits
        '
        resources.ApplyResources(Me.TextUnits, "TextUnits")
        Me.TextUnits.Name = "TextUnits"
        Me.TextUnits.Tag = ""
        '
        'TextLow
        '
        resources.ApplyResources(Me.TextLow, "TextLow")
        Me.TextLow.Name = "TextLow"
        Me.TextLow.Tag = ""
        '
        'TextHigh
        '
        resources.ApplyResources(Me.TextHigh, "TextHigh")
        Me.TextHigh.Name = "TextHigh"
        Me.TextHigh.Tag = ""
        '
        'TextName
        '
        resources.ApplyResources(Me.TextName, "TextName")
        Me.TextName.Name = "TextName"
        Me.TextName.Tag = ""
        '
        'ButtonResponseMinus
        '
        Me.ButtonResponseMinus.FlatAppearance.BorderColor = System.Drawing.Color.LightGray
        resources.ApplyResources(Me.ButtonResponseMinus, "ButtonResponseMinus")
        Me.ButtonResponseMinus.Name = "ButtonResponseMinus"
        Me.ButtonResponseMinus.TabStop = False
        Me.ButtonResponseMinus.UseVisualStyleBackColor = False
        '
        'ButtonResponsePlus
        '
        Me.ButtonResponsePlus.FlatAppearance.BorderColor = System.Drawing.Color.LightGray
        resources.ApplyResources(Me.ButtonResponsePlus, "ButtonResponsePlus")
        Me.ButtonResponsePlus.Name = "ButtonResponsePlus"
        Me.ButtonResponsePlus.UseVisualStyleBackColor = False
        '
        'GridQ
        '
        Me.GridQ.AllowUserToAddRows = False
        Me.GridQ.AllowUserToDeleteRows = False
        Me.GridQ.AllowUserToResizeColumns = False
        Me.GridQ.AllowUserToResizeRows = False
        Me.GridQ.AutoGenerateColumns = False
        Me.GridQ.BackgroundColor = System.Drawing.SystemColors.Control
        Me.GridQ.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.GridQ.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.Single
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.WhiteSmoke
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.GridQ.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        resources.ApplyResources(Me.GridQ, "GridQ")
        Me.GridQ.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.GridQ.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.GridQQnum, Me.GridQLetter, Me.GridQMale, Me.GridQFemale, Me.GridQGuidance})
        Me.GridQ.DataSource = Me.QBindingSource
        Me.GridQ.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnEnter
        Me.GridQ.EnableHeadersVisualStyles = False
        Me.GridQ.GridColor = System.Drawing.Color.Gainsboro
        Me.GridQ.Name = "GridQ"
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        Me.GridQ.RowHeadersDefaultCellStyle = DataGridViewCellStyle2
        Me.GridQ.RowHeadersVisible = False
        Me.GridQ.RowTemplate.DefaultCellStyle.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.GridQ.RowTemplate.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.GridQ.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        '
        'GridQQnum
        '
        Me.GridQQnum.DataPropertyName = "Qnum"
        resources.ApplyResources(Me.GridQQnum, "GridQQnum")
        Me.GridQQnum.Name = "GridQQnum"
        '
        'GridQLetter
        '
        Me.GridQLetter.DataPropertyName = "Letter"
        resources.ApplyResources(Me.GridQLetter, "GridQLetter")
        Me.GridQLetter.Name = "GridQLetter"
        Me.GridQLetter.ReadOnly = True
        Me.GridQLetter.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'GridQMale
        '
        Me.GridQMale.DataPropertyName = "Male"
        resources.ApplyResources(Me.GridQMale, "GridQMale")
        Me.GridQMale.Name = "GridQMale"
        Me.GridQMale.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'GridQFemale
        '
        Me.GridQFemale.DataPropertyName = "Female"
        resources.ApplyResources(Me.GridQFemale, "GridQFemale")
        Me.GridQFemale.Name = "GridQFemale"
        Me.GridQFemale.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'GridQGuidance
        '
        Me.GridQGuidance.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.GridQGuidance.DefaultCellStyle = DataGridViewCellStyle3
        resources.ApplyResources(Me.GridQGuidance, "GridQGuidance")
        Me.GridQGuidance.Name = "GridQGuidance"
        Me.GridQGuidance.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'ButtonAgeMinus
        '
        Me.ButtonAgeMinus.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.ButtonAgeMinus, "ButtonAgeMinus")
        Me.ButtonAgeMinus.FlatAppearance.BorderColor = System.Drawing.Color.LightGray
        Me.ButtonAgeMinus.Name = "ButtonAgeMinus"
        Me.ButtonAgeMinus.TabStop = False
        Me.ButtonAgeMinus.UseVisualStyleBackColor = False
        '
        'ButtonAgePlus
        '
        Me.ButtonAgePlus.BackColor = System.Drawing.Color.Transparent
        Me.ButtonAgePlus.FlatAppearance.BorderColor = System.Drawing.Color.LightGray
        resources.ApplyResources(Me.ButtonAgePlus, "ButtonAgePlus")
        Me.ButtonAgePlus.Name = "ButtonAgePlus"
        Me.ButtonAgePlus.TabStop = False
        Me.ButtonAgePlus.UseVisualStyleBackColor = False
        '
        'R4Label
        '
        Me.R4Label.BackColor = System.Drawing.Color.White
        Me.R4Label.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        resources.ApplyResources(Me.R4Label, "R4Label")
        Me.R4Label.Name = "R4Label"
        '
        'R3Label
        '
        Me.R3Label.BackColor = System.Drawing.Color.White
        Me.R3Label.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        resources.ApplyResources(Me.R3Label, "R3Label")
        Me.R3Label.Name = "R3Label"
        '
        'R2Label
        '
        Me.R2Label.BackColor = System.Drawing.Color.White
        Me.R2Label.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        resources.ApplyResources(Me.R2Label, "R2Label")
        Me.R2Label.Name = "R2Label"
        '
        'R1Label
        '
        Me.R1Label.BackColor = System.Drawing.Color.White
        Me.R1Label.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        resources.ApplyResources(Me.R1Label, "R1Label")
        Me.R1Label.Name = "R1Label"
        '
        'R0Label
        '
        Me.R0Label.BackColor = System.Drawing.Color.White
        Me.R0Label.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        resources.ApplyResources(Me.R0Label, "R0Label")
        Me.R0Label.Name = "R0Label"
        '
        'M3TextBox
        '
        resources.ApplyResources(Me.M3TextBox, "M3TextBox")
        Me.M3TextBox.Name = "M3TextBox"
        '
        'M1TextBox
        '
        resources.ApplyResources(Me.M1TextBox, "M1TextBox")
        Me.M1TextBox.Name = "M1TextBox"
        '
        'M2TextBox
        '
        resources.ApplyResources(Me.M2TextBox, "M2TextBox")
        Me.M2TextBox.Name = "M2TextBox"
        '
        'M0TextBox
        '
        resources.ApplyResources(Me.M0TextBox, "M0TextBox")
        Me.M0TextBox.Name = "M0TextBox"
        '
        'F0TextBox
        '
        resources.ApplyResources(Me.F0TextBox, "F0TextBox")
        Me.F0TextBox.Name = "F0TextBox"
        '
        'F1TextBox
        '
        resources.ApplyResources(Me.F1TextBox, "F1TextBox")
        Me.F1TextBox.Name = "F1TextBox"
        '
        'F2TextBox
        '
        resources.ApplyResources(Me.F2TextBox, "F2TextBox")
        Me.F2TextBox.Name = "F2TextBox"
        '
        'F3TextBox
        '
        resources.ApplyResources(Me.F3TextBox, "F3TextBox")
        Me.F3TextBox.Name = "F3TextBox"
        '
        'Formula1
        '
        resources.ApplyResources(Me.Formula1, "Formula1")
        Me.Formula1.Name = "Formula1"
        Me.Formula1.Tag = ""
        '
        'Formula0
        '
        resources.ApplyResources(Me.Formula0, "Formula0")
        Me.Formula0.Name = "Formula0"
        Me.Formula0.Tag = ""
        '
        'LabelMen
        '
        resources.ApplyResources(Me.LabelMen, "LabelMen")
        Me.LabelMen.Name = "LabelMen"
        '
        'LabelWomen
        '
        resources.ApplyResources(Me.LabelWomen, "LabelWomen")
        Me.LabelWomen.Name = "LabelWomen"
        '
        'ContextMenuStripFunctions
        '
        Me.ContextMenuStripFunctions.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AverageRatings, Me.ToolStripSeparator11, Me.Average, Me.Sum, Me.Maximum, Me.Minimum, Me.ToolStripSeparator15, Me.BodyComposition, Me.PercentFat, Me.AerobicCapacity, Me.BackHealthComposite, Me.MusculoSkeletalComposite, Me.HeartDiseaseRisk, Me.SCOREHeartDiseaseRisk, Me.MetabolicSyndrome})
        Me.ContextMenuStripFunctions.Name = "ContextMenuStripFunctions"
        Me.ContextMenuStripFunctions.ShowImageMargin = False
        Me.ContextMenuStripFunctions.ShowItemToolTips = False
        resources.ApplyResources(Me.ContextMenuStripFunctions, "ContextMenuStripFunctions")
        '
        'AverageRatings
        '
        Me.AverageRatings.Name = "AverageRatings"
        resources.ApplyResources(Me.AverageRatings, "AverageRatings")
        '
        'ToolStripSeparator11
        '
        Me.ToolStripSeparator11.Name = "ToolStripSeparator11"
        resources.ApplyResources(Me.ToolStripSeparator11, "ToolStripSeparator11")
        '
        'Average
        '
        Me.Average.Name = "Average"
        resources.ApplyResources(Me.Average, "Average")
        '
        'Sum
        '
        Me.Sum.Name = "Sum"
        resources.ApplyResources(Me.Sum, "Sum")
        '
        'Maximum
        '
        Me.Maximum.Name = "Maximum"
        resources.ApplyResources(Me.Maximum, "Maximum")
        '
        'Minimum
        '
        Me.Minimum.Name = "Minimum"
        resources.ApplyResources(Me.Minimum, "Minimum")
        '
        'ToolStripSeparator15
        '
        Me.ToolStripSeparator15.Name = "ToolStripSeparator15"
        resources.ApplyResources(Me.ToolStripSeparator15, "ToolStripSeparator15")
        '
        'BodyComposition
        '
        Me.BodyComposition.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.BodyCompositionScore, Me.MaximumOptimalWeight, Me.MaximumHealthyWeight})
        Me.BodyComposition.Name = "BodyComposition"
        resources.ApplyResources(Me.BodyComposition, "BodyComposition")
        '
        'BodyCompositionScore
        '
        Me.BodyCompositionScore.Name = "BodyCompositionScore"
        resources.ApplyResources(Me.BodyCompositionScore, "BodyCompositionScore")
        '
        'MaximumOptimalWeight
        '
        Me.MaximumOptimalWeight.Name = "MaximumOptimalWeight"
        resources.ApplyResources(Me.MaximumOptimalWeight, "MaximumOptimalWeight")
        '
        'MaximumHealthyWeight
        '
        Me.MaximumHealthyWeight.Name = "MaximumHealthyWeight"
        resources.ApplyResources(Me.MaximumHealthyWeight, "MaximumHealthyWeight")
        '
        'PercentFat
        '
        Me.PercentFat.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.JacksonPollock7, Me.JacksonPollock3a, Me.JacksonPollock3b, Me.DurninWomersley, Me.SloanWeir, Me.Yuhasz})
        Me.PercentFat.Name = "PercentFat"
        resources.ApplyResources(Me.PercentFat, "PercentFat")
        '
        'JacksonPollock7
        '
        Me.JacksonPollock7.Name = "JacksonPollock7"
        resources.ApplyResources(Me.JacksonPollock7, "JacksonPollock7")
        '
        'JacksonPollock3a
        '
        Me.JacksonPollock3a.Name = "JacksonPollock3a"
        resources.ApplyResources(Me.JacksonPollock3a, "JacksonPollock3a")
        '
        'JacksonPollock3b
        '
        Me.JacksonPollock3b.Name = "JacksonPollock3b"
        resources.ApplyResources(Me.JacksonPollock3b, "JacksonPollock3b")
        '
        'DurninWomersley
        '
        Me.DurninWomersley.Name = "DurninWomersley"
        resources.ApplyResources(Me.DurninWomersley, "DurninWomersley")
        '
        'SloanWeir
        '
        Me.SloanWeir.Name = "SloanWeir"
        resources.ApplyResources(Me.SloanWeir, "SloanWeir")
        '
        'Yuhasz
        '
        Me.Yuhasz.Name = "Yuhasz"
        resources.ApplyResources(Me.Yuhasz, "Yuhasz")
        '
        'AerobicCapacity
        '
        Me.AerobicCapacity.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TreadmillToolStripMenuItem, Me.CycleToolStripMenuItem, Me.StepToolStripMenuItem, Me.FieldToolStripMenuItem})
        Me.AerobicCapacity.Name = "AerobicCapacity"
        resources.ApplyResources(Me.AerobicCapacity, "AerobicCapacity")
        '
        'TreadmillToolStripMenuItem
        '
        Me.TreadmillToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.BruceTreadmill, Me.BalkeTreadmill, Me.BalkeAthleticTreadmill, Me.ACSMMaxTreadmillRun, Me.ACSMMaxTreadmillWalk, Me.ACSMSubMaxTreadmillRun, Me.ACSMSubMaxTreadmillWalk, Me.EbbelingTreadmill, Me.GerkinTreadmill})
        Me.TreadmillToolStripMenuItem.Name = "TreadmillToolStripMenuItem"
        resources.ApplyResources(Me.TreadmillToolStripMenuItem, "TreadmillToolStripMenuItem")
        '
        'BruceTreadmill
        '
        Me.BruceTreadmill.Name = "BruceTreadmill"
        resources.ApplyResources(Me.BruceTreadmill, "BruceTreadmill")
        '
        'BalkeTreadmill
        '
        Me.BalkeTreadmill.Name = "BalkeTreadmill"
        resources.ApplyResources(Me.BalkeTreadmill, "BalkeTreadmill")
        '
        'BalkeAthleticTreadmill
        '
        Me.BalkeAthleticTreadmill.Name = "BalkeAthleticTreadmill"
        resources.ApplyResources(Me.BalkeAthleticTreadmill, "BalkeAthleticTreadmill")
        '
        'ACSMMaxTreadmillRun
        '
        Me.ACSMMaxTreadmillRun.Name = "ACSMMaxTreadmillRun"
        resources.ApplyResources(Me.ACSMMaxTreadmillRun, "ACSMMaxTreadmillRun")
        '
        'ACSMMaxTreadmillWalk
        '
        Me.ACSMMaxTreadmillWalk.Name = "ACSMMaxTreadmillWalk"
        resources.ApplyResources(Me.ACSMMaxTreadmillWalk, "ACSMMaxTreadmillWalk")
        '
        'ACSMSubMaxTreadmillRun
        '
        Me.ACSMSubMaxTreadmillRun.Name = "ACSMSubMaxTreadmillRun"
        resources.ApplyResources(Me.ACSMSubMaxTreadmillRun, "ACSMSubMaxTreadmillRun")
        '
        'ACSMSubMaxTreadmillWalk
        '
        Me.ACSMSubMaxTreadmillWalk.Name = "ACSMSubMaxTreadmillWalk"
        resources.ApplyResources(Me.ACSMSubMaxTreadmillWalk, "ACSMSubMaxTreadmillWalk")
        '
        'EbbelingTreadmill
        '
        Me.EbbelingTreadmill.Name = "EbbelingTreadmill"
        resources.ApplyResources(Me.EbbelingTreadmill, "EbbelingTreadmill")
        '
        'GerkinTreadmill
        '
        Me.GerkinTreadmill.Name = "GerkinTreadmill"
        resources.ApplyResources(Me.GerkinTreadmill, "GerkinTreadmill")
        '
        'CycleToolStripMenuItem
        '
        Me.CycleToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.YMCACycle, Me.AstrandCycle, Me.ACSMMaxCycle, Me.ACSMSubCycle, Me.ACSMArmCycle})
        Me.CycleToolStripMenuItem.Name = "CycleToolStripMenuItem"
        resources.ApplyResources(Me.CycleToolStripMenuItem, "CycleToolStripMenuItem")
        '
        'YMCACycle
        '
        Me.YMCACycle.Name = "YMCACycle"
        resources.ApplyResources(Me.YMCACycle, "YMCACycle")
        '
        'AstrandCycle
        '
        Me.AstrandCycle.Name = "AstrandCycle"
        resources.ApplyResources(Me.AstrandCycle, "AstrandCycle")
        '
        'ACSMMaxCycle
        '
        Me.ACSMMaxCycle.Name = "ACSMMaxCycle"
        resources.ApplyResources(Me.ACSMMaxCycle, "ACSMMaxCycle")
        '
        'ACSMSubCycle
        '
        Me.ACSMSubCycle.Name = "ACSMSubCycle"
        resources.ApplyResources(Me.ACSMSubCycle, "ACSMSubCycle")
        '
        'ACSMArmCycle
        '
        Me.ACSMArmCycle.Name = "ACSMArmCycle"
        resources.ApplyResources(Me.ACSMArmCycle, "ACSMArmCycle")
        '
        'StepToolStripMenuItem
        '
        Me.StepToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ACSMStep, Me.CPAFLAStep, Me.CanadianForcesStep, Me.QueensCollegeStep})
        Me.StepToolStripMenuItem.Name = "StepToolStripMenuItem"
        resources.ApplyResources(Me.StepToolStripMenuItem, "StepToolStripMenuItem")
        '
        'ACSMStep
        '
        Me.ACSMStep.Name = "ACSMStep"
        resources.ApplyResources(Me.ACSMStep, "ACSMStep")
        '
        'CPAFLAStep
        '
        Me.CPAFLAStep.Name = "CPAFLAStep"
        resources.ApplyResources(Me.CPAFLAStep, "CPAFLAStep")
        '
        'CanadianForcesStep
        '
        Me.CanadianForcesStep.Name = "CanadianForcesStep"
        resources.ApplyResources(Me.CanadianForcesStep, "CanadianForcesStep")
        '
        'QueensCollegeStep
        '
        Me.QueensCollegeStep.Name = "QueensCollegeStep"
        resources.ApplyResources(Me.QueensCollegeStep, "QueensCollegeStep")
        '
        'FieldToolStripMenuItem
        '
        Me.FieldToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.RockportWalk, Me.GeorgeRun, Me.CooperRun, Me.ToolStripSeparator1, Me.LegerShuttle, Me.CanadianForcesShuttle, Me.ToolStripSeparator2, Me.Concept2RowingHigh, Me.Concept2RowingLow})
        Me.FieldToolStripMenuItem.Name = "FieldToolStripMenuItem"
        resources.ApplyResources(Me.FieldToolStripMenuItem, "FieldToolStripMenuItem")
        '
        'RockportWalk
        '
        Me.RockportWalk.Name = "RockportWalk"
        resources.ApplyResources(Me.RockportWalk, "RockportWalk")
        '
        'GeorgeRun
        '
        Me.GeorgeRun.Name = "GeorgeRun"
        resources.ApplyResources(Me.GeorgeRun, "GeorgeRun")
        '
        'CooperRun
        '
        Me.CooperRun.Name = "CooperRun"
        resources.ApplyResources(Me.CooperRun, "CooperRun")
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        resources.ApplyResources(Me.ToolStripSeparator1, "ToolStripSeparator1")
        '
        'LegerShuttle
        '
        Me.LegerShuttle.Name = "LegerShuttle"
        resources.ApplyResources(Me.LegerShuttle, "LegerShuttle")
        '
        'CanadianForcesShuttle
        '
        Me.CanadianForcesShuttle.Name = "CanadianForcesShuttle"
        resources.ApplyResources(Me.CanadianForcesShuttle, "CanadianForcesShuttle")
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        resources.ApplyResources(Me.ToolStripSeparator2, "ToolStripSeparator2")
        '
        'Concept2RowingHigh
        '
        Me.Concept2RowingHigh.Name = "Concept2RowingHigh"
        resources.ApplyResources(Me.Concept2RowingHigh, "Concept2RowingHigh")
        '
        'Concept2RowingLow
        '
        Me.Concept2RowingLow.Name = "Concept2RowingLow"
        resources.ApplyResources(Me.Concept2RowingLow, "Concept2RowingLow")
        '
        'BackHealthComposite
        '
        Me.BackHealthComposite.Name = "BackHealthComposite"
        resources.ApplyResources(Me.BackHealthComposite, "BackHealthComposite")
        '
        'MusculoSkeletalComposite
        '
        Me.MusculoSkeletalComposite.Name = "MusculoSkeletalComposite"
        resources.ApplyResources(Me.MusculoSkeletalComposite, "MusculoSkeletalComposite")
        '
        'HeartDiseaseRisk
        '
        Me.HeartDiseaseRisk.Name = "HeartDiseaseRisk"
        resources.ApplyResources(Me.HeartDiseaseRisk, "HeartDiseaseRisk")
        '
        'SCOREHeartDiseaseRisk
        '
        Me.SCOREHeartDiseaseRisk.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SCORELowRiskHDL, Me.SCORELowRisk, Me.SCOREHighRiskHDL, Me.SCOREHighRisk})
        Me.SCOREHeartDiseaseRisk.Name = "SCOREHeartDiseaseRisk"
        resources.ApplyResources(Me.SCOREHeartDiseaseRisk, "SCOREHeartDiseaseRisk")
        '
        'SCORELowRiskHDL
        '
        Me.SCORELowRiskHDL.Name = "SCORELowRiskHDL"
        resources.ApplyResources(Me.SCORELowRiskHDL, "SCORELowRiskHDL")
        '
        'SCORELowRisk
        '
        Me.SCORELowRisk.Name = "SCORELowRisk"
        resources.ApplyResources(Me.SCORELowRisk, "SCORELowRisk")
        '
        'SCOREHighRiskHDL
        '
        Me.SCOREHighRiskHDL.Name = "SCOREHighRiskHDL"
        resources.ApplyResources(Me.SCOREHighRiskHDL, "SCOREHighRiskHDL")
        '
        'SCOREHighRisk
        '
        Me.SCOREHighRisk.Name = "SCOREHighRisk"
        resources.ApplyResources(Me.SCOREHighRisk, "SCOREHighRisk")
        '
        'MetabolicSyndrome
        '
        Me.MetabolicSyndrome.Name = "MetabolicSyndrome"
        resources.ApplyResources(Me.MetabolicSyndrome, "MetabolicSyndrome")
        '
        'ContextMenuStripClients
        '
        Me.ContextMenuStripClients.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Centimeters, Me.Inches, Me.Kilograms, Me.Pounds, Me.Age})
        Me.ContextMenuStripClients.Name = "ContextMenuStripFormula"
        Me.ContextMenuStripClients.ShowImageMargin = False
        Me.ContextMenuStripClients.ShowItemToolTips = False
        resources.ApplyResources(Me.ContextMenuStripClients, "ContextMenuStripClients")
        '
        'Centimeters
        '
        Me.Centimeters.Name = "Centimeters"
        resources.ApplyResources(Me.Centimeters, "Centimeters")
        Me.Centimeters.Tag = ""
        '
        'Inches
        '
        Me.Inches.Name = "Inches"
        resources.ApplyResources(Me.Inches, "Inches")
        Me.Inches.Tag = ""
        '
        'Kilograms
        '
        Me.Kilograms.Name = "Kilograms"
        resources.ApplyResources(Me.Kilograms, "Kilograms")
        Me.Kilograms.Tag = ""
        '
        'Pounds
        '
        Me.Pounds.Name = "Pounds"
        resources.ApplyResources(Me.Pounds, "Pounds")
        Me.Pounds.Tag = ""
        '
        'Age
        '
        Me.Age.Name = "Age"
        resources.ApplyResources(Me.Age, "Age")
        Me.Age.Tag = ""
        '
        'ContextMenuStripRatings
        '
        Me.ContextMenuStripRatings.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuEditRatings, Me.ClearRatingToolStripMenuItem, Me.ToolStripSeparator3})
        Me.ContextMenuStripRatings.Name = "ContextMenuStrip1"
        Me.ContextMenuStripRatings.ShowImageMargin = False
        Me.ContextMenuStripRatings.ShowItemToolTips = False
        resources.ApplyResources(Me.ContextMenuStripRatings, "ContextMenuStripRatings")
        '
        'ToolStripMenuEditRatings
        '
        Me.ToolStripMenuEditRatings.Name = "ToolStripMenuEditRatings"
        resources.ApplyResources(Me.ToolStripMenuEditRatings, "ToolStripMenuEditRatings")
        '
        'ClearRatingToolStripMenuItem
        '
        Me.ClearRatingToolStripMenuItem.Name = "ClearRatingToolStripMenuItem"
        resources.ApplyResources(Me.ClearRatingToolStripMenuItem, "ClearRatingToolStripMenuItem")
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        resources.ApplyResources(Me.ToolStripSeparator3, "ToolStripSeparator3")
        '
        'LabelUnits
        '
        resources.ApplyResources(Me.LabelUnits, "LabelUnits")
        Me.LabelUnits.Name = "LabelUnits"
        '
        'ContextMenuStripTests
        '
        Me.ContextMenuStripTests.Name = "ContextMenuStripTests"
        Me.ContextMenuStripTests.ShowImageMargin = False
        Me.ContextMenuStripTests.ShowItemToolTips = False
        resources.ApplyResources(Me.ContextMenuStripTests, "ContextMenuStripTests")
        '
        'AgeTabs
        '
        Me.AgeTabs.Controls.Add(Me.TabPage0)
        resources.ApplyResources(Me.AgeTabs, "AgeTabs")
        Me.AgeTabs.Name = "AgeTabs"
        Me.AgeTabs.SelectedIndex = 0
        '
        'TabPage0
        '
        resources.ApplyResources(Me.TabPage0, "TabPage0")
        Me.TabPage0.Name = "TabPage0"
        Me.TabPage0.Tag = ""
        Me.TabPage0.UseVisualStyleBackColor = True
        '
        'NumericUpDownDecimals
        '
        resources.ApplyResources(Me.NumericUpDownDecimals, "NumericUpDownDecimals")
        Me.NumericUpDownDecimals.Maximum = New Decimal(New Integer() {2, 0, 0, 0})
        Me.NumericUpDownDecimals.Name = "NumericUpDownDecimals"
        '
        'LabelDecimals
        '
        resources.ApplyResources(Me.LabelDecimals, "LabelDecimals")
        Me.LabelDecimals.Name = "LabelDecimals"
        '
        'ButtonFormulaMaleClient
        '
        Me.ButtonFormulaMaleClient.FlatAppearance.BorderColor = System.Drawing.Color.LightGray
        resources.ApplyResources(Me.ButtonFormulaMaleClient, "ButtonFormulaMaleClient")
        Me.ButtonFormulaMaleClient.Name = "ButtonFormulaMaleClient"
        Me.ButtonFormulaMaleClient.TabStop = False
        Me.ButtonFormulaMaleClient.UseVisualStyleBackColor = False
        '
        'ButtonFormulaMaleFunction
        '
        Me.ButtonFormulaMaleFunction.FlatAppearance.BorderColor = System.Drawing.Color.LightGray
        resources.ApplyResources(Me.ButtonFormulaMaleFunction, "ButtonFormulaMaleFunction")
        Me.ButtonFormulaMaleFunction.Name = "ButtonFormulaMaleFunction"
        Me.ButtonFormulaMaleFunction.TabStop = False
        Me.ButtonFormulaMaleFunction.UseVisualStyleBackColor = False
        '
        'ButtonFormulaMaleTest
        '
        Me.ButtonFormulaMaleTest.FlatAppearance.BorderColor = System.Drawing.Color.LightGray
        resources.ApplyResources(Me.ButtonFormulaMaleTest, "ButtonFormulaMaleTest")
        Me.ButtonFormulaMaleTest.Name = "ButtonFormulaMaleTest"
        Me.ButtonFormulaMaleTest.TabStop = False
        Me.ButtonFormulaMaleTest.UseVisualStyleBackColor = False
        '
        'TextDescription
        '
        resources.ApplyResources(Me.TextDescription, "TextDescription")
        Me.TextDescription.Name = "TextDescription"
        Me.TextDescription.Tag = ""
        '
        'GroupBoxNorms
        '
        Me.GroupBoxNorms.Controls.Add(Me.Label1)
        Me.GroupBoxNorms.Controls.Add(Me.LabelNormHigh)
        Me.GroupBoxNorms.Controls.Add(Me.TextHigh)
        Me.GroupBoxNorms.Controls.Add(Me.LabelMaximum)
        Me.GroupBoxNorms.Controls.Add(Me.LabelNormLow)
        Me.GroupBoxNorms.Controls.Add(Me.LabelNorm3)
        Me.GroupBoxNorms.Controls.Add(Me.LabelNorm2)
        Me.GroupBoxNorms.Controls.Add(Me.LabelNorm1)
        Me.GroupBoxNorms.Controls.Add(Me.LabelNorm0)
        Me.GroupBoxNorms.Controls.Add(Me.F3TextBox)
        Me.GroupBoxNorms.Controls.Add(Me.F2TextBox)
        Me.GroupBoxNorms.Controls.Add(Me.M0TextBox)
        Me.GroupBoxNorms.Controls.Add(Me.F0TextBox)
        Me.GroupBoxNorms.Controls.Add(Me.M2TextBox)
        Me.GroupBoxNorms.Controls.Add(Me.F1TextBox)
        Me.GroupBoxNorms.Controls.Add(Me.M1TextBox)
        Me.GroupBoxNorms.Controls.Add(Me.M3TextBox)
        Me.GroupBoxNorms.Controls.Add(Me.LabelFemale)
        Me.GroupBoxNorms.Controls.Add(Me.LabelMale)
        Me.GroupBoxNorms.Controls.Add(Me.R4Label)
        Me.GroupBoxNorms.Controls.Add(Me.R3Label)
        Me.GroupBoxNorms.Controls.Add(Me.R0Label)
        Me.GroupBoxNorms.Controls.Add(Me.R2Label)
        Me.GroupBoxNorms.Controls.Add(Me.R1Label)
        Me.GroupBoxNorms.Controls.Add(Me.Text4)
        Me.GroupBoxNorms.Controls.Add(Me.Text3)
        Me.GroupBoxNorms.Controls.Add(Me.Text2)
        Me.GroupBoxNorms.Controls.Add(Me.Text0)
        Me.GroupBoxNorms.Controls.Add(Me.Text1)
        Me.GroupBoxNorms.Controls.Add(Me.LabelRatingMessage)
        Me.GroupBoxNorms.Controls.Add(Me.AgeTabs)
        Me.GroupBoxNorms.Controls.Add(Me.ButtonAgeMinus)
        Me.GroupBoxNorms.Controls.Add(Me.ButtonAgePlus)
        Me.GroupBoxNorms.Controls.Add(Me.TextLow)
        Me.GroupBoxNorms.Controls.Add(Me.LabelRating)
        resources.ApplyResources(Me.GroupBoxNorms, "GroupBoxNorms")
        Me.GroupBoxNorms.Name = "GroupBoxNorms"
        Me.GroupBoxNorms.TabStop = False
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.Name = "Label1"
        '
        'LabelNormHigh
        '
        resources.ApplyResources(Me.LabelNormHigh, "LabelNormHigh")
        Me.LabelNormHigh.Name = "LabelNormHigh"
        '
        'LabelNormLow
        '
        resources.ApplyResources(Me.LabelNormLow, "LabelNormLow")
        Me.LabelNormLow.Name = "LabelNormLow"
        '
        'LabelNorm3
        '
        resources.ApplyResources(Me.LabelNorm3, "LabelNorm3")
        Me.LabelNorm3.Name = "LabelNorm3"
        '
        'LabelNorm2
        '
        resources.ApplyResources(Me.LabelNorm2, "LabelNorm2")
        Me.LabelNorm2.Name = "LabelNorm2"
        '
        'LabelNorm1
        '
        resources.ApplyResources(Me.LabelNorm1, "LabelNorm1")
        Me.LabelNorm1.Name = "LabelNorm1"
        '
        'LabelNorm0
        '
        resources.ApplyResources(Me.LabelNorm0, "LabelNorm0")
        Me.LabelNorm0.Name = "LabelNorm0"
        '
        'LabelFemale
        '
        resources.ApplyResources(Me.LabelFemale, "LabelFemale")
        Me.LabelFemale.Name = "LabelFemale"
        '
        'LabelMale
        '
        resources.ApplyResources(Me.LabelMale, "LabelMale")
        Me.LabelMale.Name = "LabelMale"
        '
        'Text4
        '
        resources.ApplyResources(Me.Text4, "Text4")
        Me.Text4.Name = "Text4"
        Me.Text4.Tag = ""
        '
        'Text3
        '
        resources.ApplyResources(Me.Text3, "Text3")
        Me.Text3.Name = "Text3"
        Me.Text3.Tag = ""
        '
        'Text2
        '
        resources.ApplyResources(Me.Text2, "Text2")
        Me.Text2.Name = "Text2"
        Me.Text2.Tag = ""
        '
        'Text0
        '
        resources.ApplyResources(Me.Text0, "Text0")
        Me.Text0.Name = "Text0"
        Me.Text0.Tag = ""
        '
        'Text1
        '
        resources.ApplyResources(Me.Text1, "Text1")
        Me.Text1.Name = "Text1"
        Me.Text1.Tag = ""
        '
        'LabelRatingMessage
        '
        resources.ApplyResources(Me.LabelRatingMessage, "LabelRatingMessage")
        Me.LabelRatingMessage.Name = "LabelRatingMessage"
        '
        'LabelRating
        '
        resources.ApplyResources(Me.LabelRating, "LabelRating")
        Me.LabelRating.Name = "LabelRating"
        '
        'GroupBoxQ
        '
        Me.GroupBoxQ.Controls.Add(Me.ComboQNum)
        Me.GroupBoxQ.Controls.Add(Me.TextQTotal)
        Me.GroupBoxQ.Controls.Add(Me.ButtonResponseMinus)
        Me.GroupBoxQ.Controls.Add(Me.ButtonResponsePlus)
        Me.GroupBoxQ.Controls.Add(Me.LabelQuestion)
        Me.GroupBoxQ.Controls.Add(Me.LabelOutOf)
        Me.GroupBoxQ.Controls.Add(Me.GridQ)
        resources.ApplyResources(Me.GroupBoxQ, "GroupBoxQ")
        Me.GroupBoxQ.Name = "GroupBoxQ"
        Me.GroupBoxQ.TabStop = False
        '
        'ComboQNum
        '
        Me.ComboQNum.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboQNum.FormattingEnabled = True
        resources.ApplyResources(Me.ComboQNum, "ComboQNum")
        Me.ComboQNum.Name = "ComboQNum"
        '
        'TextQTotal
        '
        resources.ApplyResources(Me.TextQTotal, "TextQTotal")
        Me.TextQTotal.Name = "TextQTotal"
        '
        'LabelQuestion
        '
        resources.ApplyResources(Me.LabelQuestion, "LabelQuestion")
        Me.LabelQuestion.Name = "LabelQuestion"
        '
        'LabelOutOf
        '
        resources.ApplyResources(Me.LabelOutOf, "LabelOutOf")
        Me.LabelOutOf.Name = "LabelOutOf"
        '
        'GroupBoxFormula
        '
        Me.GroupBoxFormula.Controls.Add(Me.LabelMen)
        Me.GroupBoxFormula.Controls.Add(Me.Formula1)
        Me.GroupBoxFormula.Controls.Add(Me.LabelWomen)
        Me.GroupBoxFormula.Controls.Add(Me.Formula0)
        Me.GroupBoxFormula.Controls.Add(Me.ButtonFormulaFemaleClient)
        Me.GroupBoxFormula.Controls.Add(Me.ButtonFormulaMaleClient)
        Me.GroupBoxFormula.Controls.Add(Me.ButtonFormulaFemaleFunction)
        Me.GroupBoxFormula.Controls.Add(Me.ButtonFormulaMaleFunction)
        Me.GroupBoxFormula.Controls.Add(Me.ButtonFormulaFemaleTest)
        Me.GroupBoxFormula.Controls.Add(Me.ButtonFormulaMaleTest)
        resources.ApplyResources(Me.GroupBoxFormula, "GroupBoxFormula")
        Me.GroupBoxFormula.Name = "GroupBoxFormula"
        Me.GroupBoxFormula.TabStop = False
        '
        'ButtonFormulaFemaleClient
        '
        Me.ButtonFormulaFemaleClient.FlatAppearance.BorderColor = System.Drawing.Color.LightGray
        resources.ApplyResources(Me.ButtonFormulaFemaleClient, "ButtonFormulaFemaleClient")
        Me.ButtonFormulaFemaleClient.Name = "ButtonFormulaFemaleClient"
        Me.ButtonFormulaFemaleClient.TabStop = False
        Me.ButtonFormulaFemaleClient.UseVisualStyleBackColor = False
        '
        'ButtonFormulaFemaleFunction
        '
        Me.ButtonFormulaFemaleFunction.FlatAppearance.BorderColor = System.Drawing.Color.LightGray
        resources.ApplyResources(Me.ButtonFormulaFemaleFunction, "ButtonFormulaFemaleFunction")
        Me.ButtonFormulaFemaleFunction.Name = "ButtonFormulaFemaleFunction"
        Me.ButtonFormulaFemaleFunction.TabStop = False
        Me.ButtonFormulaFemaleFunction.UseVisualStyleBackColor = False
        '
        'ButtonFormulaFemaleTest
        '
        Me.ButtonFormulaFemaleTest.FlatAppearance.BorderColor = System.Drawing.Color.LightGray
        resources.ApplyResources(Me.ButtonFormulaFemaleTest, "ButtonFormulaFemaleTest")
        Me.ButtonFormulaFemaleTest.Name = "ButtonFormulaFemaleTest"
        Me.ButtonFormulaFemaleTest.TabStop = False
        Me.ButtonFormulaFemaleTest.UseVisualStyleBackColor = False
        '
        'LabelRoundTo
        '
        resources.ApplyResources(Me.LabelRoundTo, "LabelRoundTo")
        Me.LabelRoundTo.Name = "LabelRoundTo"
        '
        'LabelDescription
        '
        resources.ApplyResources(Me.LabelDescription, "LabelDescription")
        Me.LabelDescription.Name = "LabelDescription"
        '
        'Tests
        '
        Me.AcceptButton = Me.ButtonSave
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.ButtonCancel
        Me.Controls.Add(Me.GroupBoxNorms)
        Me.Controls.Add(Me.TextName)
        Me.Controls.Add(Me.TextDescription)
        Me.Controls.Add(Me.LabelDescription)
        Me.Controls.Add(Me.LabelName)
        Me.Controls.Add(Me.ButtonCancel)
        Me.Controls.Add(Me.LabelUnits)
        Me.Controls.Add(Me.ButtonSave)
        Me.Controls.Add(Me.NumericUpDownDecimals)
        Me.Controls.Add(Me.TextUnits)
        Me.Controls.Add(Me.LabelRoundTo)
        Me.Controls.Add(Me.LabelDecimals)
        Me.Controls.Add(Me.GroupBoxQ)
        Me.Controls.Add(Me.GroupBoxFormula)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Tests"
        Me.ShowInTaskbar = False
        CType(Me.GridQ, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.QBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ContextMenuStripFunctions.ResumeLayout(False)
        Me.ContextMenuStripClients.ResumeLayout(False)
        Me.ContextMenuStripRatings.ResumeLayout(False)
        Me.AgeTabs.ResumeLayout(False)
        CType(Me.NumericUpDownDecimals, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBoxNorms.ResumeLayout(False)
        Me.GroupBoxNorms.PerformLayout()
        Me.GroupBoxQ.ResumeLayout(False)
        Me.GroupBoxQ.PerformLayout()
        Me.GroupBoxFormula.ResumeLayout(False)
        Me.GroupBoxFormula.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
