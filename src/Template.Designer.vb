Partial Class Template
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Template))
        Me.Prog = New System.Windows.Forms.ProgressBar
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label48 = New System.Windows.Forms.Label
        Me.LabelRatingCol1 = New System.Windows.Forms.Label
        Me.Label40 = New System.Windows.Forms.Label
        Me.Label42 = New System.Windows.Forms.Label
        Me.Label49 = New System.Windows.Forms.Label
        Me.Label46 = New System.Windows.Forms.Label
        Me.Label51 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label14 = New System.Windows.Forms.Label
        Me.Label30 = New System.Windows.Forms.Label
        Me.Label25 = New System.Windows.Forms.Label
        Me.Label28 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label21 = New System.Windows.Forms.Label
        Me.Label37 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label12 = New System.Windows.Forms.Label
        Me.Label15 = New System.Windows.Forms.Label
        Me.Label16 = New System.Windows.Forms.Label
        Me.Label20 = New System.Windows.Forms.Label
        Me.Label39 = New System.Windows.Forms.Label
        Me.Label60 = New System.Windows.Forms.Label
        Me.Label22 = New System.Windows.Forms.Label
        Me.Label41 = New System.Windows.Forms.Label
        Me.Label58 = New System.Windows.Forms.Label
        Me.Label44 = New System.Windows.Forms.Label
        Me.Label55 = New System.Windows.Forms.Label
        Me.Label62 = New System.Windows.Forms.Label
        Me.Label57 = New System.Windows.Forms.Label
        Me.Label56 = New System.Windows.Forms.Label
        Me.Label17 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.Label246 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label240 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.LabelRatingLab1 = New System.Windows.Forms.Label
        Me.Label63 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label82 = New System.Windows.Forms.Label
        Me.Label83 = New System.Windows.Forms.Label
        Me.Label65 = New System.Windows.Forms.Label
        Me.Label68 = New System.Windows.Forms.Label
        Me.Label71 = New System.Windows.Forms.Label
        Me.Label24 = New System.Windows.Forms.Label
        Me.Label23 = New System.Windows.Forms.Label
        Me.Label81 = New System.Windows.Forms.Label
        Me.LabelTemplateName = New System.Windows.Forms.Label
        Me.TextTemplateName = New System.Windows.Forms.TextBox
        Me.PanelTests = New System.Windows.Forms.Panel
        Me.TS = New System.Windows.Forms.Label
        Me.ButtonEdit = New System.Windows.Forms.Label
        Me.ButtonBuild = New System.Windows.Forms.Label
        Me.PanelMain = New System.Windows.Forms.Panel
        Me.Section9 = New System.Windows.Forms.Panel
        Me.Marker9 = New System.Windows.Forms.Label
        Me.Water9 = New System.Windows.Forms.Label
        Me.Text9 = New System.Windows.Forms.TextBox
        Me.Section8 = New System.Windows.Forms.Panel
        Me.Marker8 = New System.Windows.Forms.Label
        Me.Water8 = New System.Windows.Forms.Label
        Me.Text8 = New System.Windows.Forms.TextBox
        Me.Section7 = New System.Windows.Forms.Panel
        Me.Marker7 = New System.Windows.Forms.Label
        Me.Water7 = New System.Windows.Forms.Label
        Me.Text7 = New System.Windows.Forms.TextBox
        Me.Section6 = New System.Windows.Forms.Panel
        Me.Marker6 = New System.Windows.Forms.Label
        Me.Water6 = New System.Windows.Forms.Label
        Me.Text6 = New System.Windows.Forms.TextBox
        Me.Section5 = New System.Windows.Forms.Panel
        Me.Marker5 = New System.Windows.Forms.Label
        Me.Water5 = New System.Windows.Forms.Label
        Me.Text5 = New System.Windows.Forms.TextBox
        Me.Section4 = New System.Windows.Forms.Panel
        Me.Marker4 = New System.Windows.Forms.Label
        Me.Water4 = New System.Windows.Forms.Label
        Me.Text4 = New System.Windows.Forms.TextBox
        Me.Section3 = New System.Windows.Forms.Panel
        Me.Marker3 = New System.Windows.Forms.Label
        Me.Water3 = New System.Windows.Forms.Label
        Me.Text3 = New System.Windows.Forms.TextBox
        Me.Section2 = New System.Windows.Forms.Panel
        Me.Marker2 = New System.Windows.Forms.Label
        Me.Water2 = New System.Windows.Forms.Label
        Me.Text2 = New System.Windows.Forms.TextBox
        Me.Section1 = New System.Windows.Forms.Panel
        Me.Marker1 = New System.Windows.Forms.Label
        Me.Water1 = New System.Windows.Forms.Label
        Me.Text1 = New System.Windows.Forms.TextBox
        Me.Section0 = New System.Windows.Forms.Panel
        Me.Marker0 = New System.Windows.Forms.Label
        Me.Water0 = New System.Windows.Forms.Label
        Me.Text0 = New System.Windows.Forms.TextBox
        Me.TR = New System.Windows.Forms.Label
        Me.TC = New System.Windows.Forms.Label
        Me.TL = New System.Windows.Forms.Label
        Me.TP = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.LabelTableInfo = New System.Windows.Forms.Label
        Me.Label19 = New System.Windows.Forms.Label
        Me.Label26 = New System.Windows.Forms.Label
        Me.Label27 = New System.Windows.Forms.Label
        Me.Label31 = New System.Windows.Forms.Label
        Me.HR = New System.Windows.Forms.Label
        Me.Label29 = New System.Windows.Forms.Label
        Me.Label13 = New System.Windows.Forms.Label
        Me.Label18 = New System.Windows.Forms.Label
        Me.Label32 = New System.Windows.Forms.Label
        Me.Label33 = New System.Windows.Forms.Label
        Me.Label34 = New System.Windows.Forms.Label
        Me.Label35 = New System.Windows.Forms.Label
        Me.Label36 = New System.Windows.Forms.Label
        Me.AN = New System.Windows.Forms.Label
        Me.LabelDear = New System.Windows.Forms.Label
        Me.LabelYourAppraisal = New System.Windows.Forms.Label
        Me.Label43 = New System.Windows.Forms.Label
        Me.Label47 = New System.Windows.Forms.Label
        Me.Label52 = New System.Windows.Forms.Label
        Me.Label53 = New System.Windows.Forms.Label
        Me.Label54 = New System.Windows.Forms.Label
        Me.Label59 = New System.Windows.Forms.Label
        Me.Label61 = New System.Windows.Forms.Label
        Me.HW = New System.Windows.Forms.Label
        Me.Label64 = New System.Windows.Forms.Label
        Me.LabelUnassignedTests = New System.Windows.Forms.Label
        Me.Label38 = New System.Windows.Forms.Label
        Me.PanelMain.SuspendLayout()
        Me.Section9.SuspendLayout()
        Me.Section8.SuspendLayout()
        Me.Section7.SuspendLayout()
        Me.Section6.SuspendLayout()
        Me.Section5.SuspendLayout()
        Me.Section4.SuspendLayout()
        Me.Section3.SuspendLayout()
        Me.Section2.SuspendLayout()
        Me.Section1.SuspendLayout()
        Me.Section0.SuspendLayout()
        Me.SuspendLayout()
        '
        'Prog
        '
        resources.ApplyResources(Me.Prog, "Prog")
        Me.Prog.Name = "Prog"
        '
        'Label8
        '
        Me.Label8.BackColor = System.Drawing.Color.Red
        Me.Label8.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.Label8, "Label8")
        Me.Label8.Name = "Label8"
        '
        'Label48
        '
        resources.ApplyResources(Me.Label48, "Label48")
        Me.Label48.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Label48.Name = "Label48"
        '
        'LabelRatingCol1
        '
        resources.ApplyResources(Me.LabelRatingCol1, "LabelRatingCol1")
        Me.LabelRatingCol1.BackColor = System.Drawing.Color.WhiteSmoke
        Me.LabelRatingCol1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.LabelRatingCol1.Name = "LabelRatingCol1"
        '
        'Label40
        '
        resources.ApplyResources(Me.Label40, "Label40")
        Me.Label40.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Label40.Name = "Label40"
        '
        'Label42
        '
        resources.ApplyResources(Me.Label42, "Label42")
        Me.Label42.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Label42.Name = "Label42"
        '
        'Label49
        '
        Me.Label49.BackColor = System.Drawing.Color.WhiteSmoke
        resources.ApplyResources(Me.Label49, "Label49")
        Me.Label49.Name = "Label49"
        '
        'Label46
        '
        resources.ApplyResources(Me.Label46, "Label46")
        Me.Label46.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Label46.Name = "Label46"
        '
        'Label51
        '
        Me.Label51.BackColor = System.Drawing.Color.LightGray
        resources.ApplyResources(Me.Label51, "Label51")
        Me.Label51.Name = "Label51"
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Label1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.Name = "Label1"
        '
        'Label14
        '
        Me.Label14.BackColor = System.Drawing.Color.WhiteSmoke
        resources.ApplyResources(Me.Label14, "Label14")
        Me.Label14.Name = "Label14"
        '
        'Label30
        '
        resources.ApplyResources(Me.Label30, "Label30")
        Me.Label30.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Label30.Name = "Label30"
        '
        'Label25
        '
        resources.ApplyResources(Me.Label25, "Label25")
        Me.Label25.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Label25.Name = "Label25"
        '
        'Label28
        '
        resources.ApplyResources(Me.Label28, "Label28")
        Me.Label28.BackColor = System.Drawing.Color.Gainsboro
        Me.Label28.Name = "Label28"
        '
        'Label9
        '
        resources.ApplyResources(Me.Label9, "Label9")
        Me.Label9.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Label9.Name = "Label9"
        '
        'Label21
        '
        resources.ApplyResources(Me.Label21, "Label21")
        Me.Label21.BackColor = System.Drawing.Color.Gainsboro
        Me.Label21.Name = "Label21"
        '
        'Label37
        '
        resources.ApplyResources(Me.Label37, "Label37")
        Me.Label37.BackColor = System.Drawing.Color.Gainsboro
        Me.Label37.Name = "Label37"
        '
        'Label3
        '
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Label3.Name = "Label3"
        '
        'Label12
        '
        resources.ApplyResources(Me.Label12, "Label12")
        Me.Label12.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Label12.Name = "Label12"
        '
        'Label15
        '
        resources.ApplyResources(Me.Label15, "Label15")
        Me.Label15.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Label15.Name = "Label15"
        '
        'Label16
        '
        resources.ApplyResources(Me.Label16, "Label16")
        Me.Label16.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Label16.Name = "Label16"
        '
        'Label20
        '
        resources.ApplyResources(Me.Label20, "Label20")
        Me.Label20.BackColor = System.Drawing.Color.Gainsboro
        Me.Label20.Name = "Label20"
        '
        'Label39
        '
        resources.ApplyResources(Me.Label39, "Label39")
        Me.Label39.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Label39.Name = "Label39"
        '
        'Label60
        '
        resources.ApplyResources(Me.Label60, "Label60")
        Me.Label60.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Label60.Name = "Label60"
        '
        'Label22
        '
        resources.ApplyResources(Me.Label22, "Label22")
        Me.Label22.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Label22.Name = "Label22"
        '
        'Label41
        '
        resources.ApplyResources(Me.Label41, "Label41")
        Me.Label41.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label41.ForeColor = System.Drawing.Color.White
        Me.Label41.Name = "Label41"
        '
        'Label58
        '
        resources.ApplyResources(Me.Label58, "Label58")
        Me.Label58.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Label58.Name = "Label58"
        '
        'Label44
        '
        resources.ApplyResources(Me.Label44, "Label44")
        Me.Label44.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Label44.Name = "Label44"
        '
        'Label55
        '
        Me.Label55.BackColor = System.Drawing.Color.LightGray
        resources.ApplyResources(Me.Label55, "Label55")
        Me.Label55.Name = "Label55"
        '
        'Label62
        '
        resources.ApplyResources(Me.Label62, "Label62")
        Me.Label62.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Label62.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label62.Name = "Label62"
        '
        'Label57
        '
        resources.ApplyResources(Me.Label57, "Label57")
        Me.Label57.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Label57.Name = "Label57"
        '
        'Label56
        '
        resources.ApplyResources(Me.Label56, "Label56")
        Me.Label56.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Label56.Name = "Label56"
        '
        'Label17
        '
        Me.Label17.BackColor = System.Drawing.Color.WhiteSmoke
        resources.ApplyResources(Me.Label17, "Label17")
        Me.Label17.Name = "Label17"
        '
        'Label5
        '
        resources.ApplyResources(Me.Label5, "Label5")
        Me.Label5.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Label5.Name = "Label5"
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.LightGray
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.Name = "Label2"
        '
        'Label11
        '
        resources.ApplyResources(Me.Label11, "Label11")
        Me.Label11.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Label11.Name = "Label11"
        '
        'Label246
        '
        resources.ApplyResources(Me.Label246, "Label246")
        Me.Label246.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Label246.Name = "Label246"
        '
        'Label7
        '
        resources.ApplyResources(Me.Label7, "Label7")
        Me.Label7.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Label7.Name = "Label7"
        '
        'Label240
        '
        resources.ApplyResources(Me.Label240, "Label240")
        Me.Label240.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Label240.Name = "Label240"
        '
        'Label4
        '
        resources.ApplyResources(Me.Label4, "Label4")
        Me.Label4.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Label4.Name = "Label4"
        '
        'LabelRatingLab1
        '
        resources.ApplyResources(Me.LabelRatingLab1, "LabelRatingLab1")
        Me.LabelRatingLab1.BackColor = System.Drawing.Color.WhiteSmoke
        Me.LabelRatingLab1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.LabelRatingLab1.Name = "LabelRatingLab1"
        '
        'Label63
        '
        resources.ApplyResources(Me.Label63, "Label63")
        Me.Label63.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Label63.Name = "Label63"
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.Color.Blue
        resources.ApplyResources(Me.Label6, "Label6")
        Me.Label6.Name = "Label6"
        '
        'Label82
        '
        resources.ApplyResources(Me.Label82, "Label82")
        Me.Label82.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Label82.Name = "Label82"
        '
        'Label83
        '
        resources.ApplyResources(Me.Label83, "Label83")
        Me.Label83.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Label83.Name = "Label83"
        '
        'Label65
        '
        Me.Label65.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        resources.ApplyResources(Me.Label65, "Label65")
        Me.Label65.Name = "Label65"
        '
        'Label68
        '
        Me.Label68.BackColor = System.Drawing.Color.Red
        resources.ApplyResources(Me.Label68, "Label68")
        Me.Label68.Name = "Label68"
        '
        'Label71
        '
        resources.ApplyResources(Me.Label71, "Label71")
        Me.Label71.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Label71.Name = "Label71"
        '
        'Label24
        '
        resources.ApplyResources(Me.Label24, "Label24")
        Me.Label24.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Label24.Name = "Label24"
        '
        'Label23
        '
        Me.Label23.BackColor = System.Drawing.Color.Blue
        resources.ApplyResources(Me.Label23, "Label23")
        Me.Label23.Name = "Label23"
        '
        'Label81
        '
        resources.ApplyResources(Me.Label81, "Label81")
        Me.Label81.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Label81.Name = "Label81"
        '
        'LabelTemplateName
        '
        resources.ApplyResources(Me.LabelTemplateName, "LabelTemplateName")
        Me.LabelTemplateName.Name = "LabelTemplateName"
        '
        'TextTemplateName
        '
        resources.ApplyResources(Me.TextTemplateName, "TextTemplateName")
        Me.TextTemplateName.Name = "TextTemplateName"
        '
        'PanelTests
        '
        Me.PanelTests.AllowDrop = True
        resources.ApplyResources(Me.PanelTests, "PanelTests")
        Me.PanelTests.BackColor = System.Drawing.Color.FromArgb(CType(CType(244, Byte), Integer), CType(CType(247, Byte), Integer), CType(CType(253, Byte), Integer))
        Me.PanelTests.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PanelTests.Name = "PanelTests"
        '
        'TS
        '
        Me.TS.BackColor = System.Drawing.Color.WhiteSmoke
        Me.TS.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TS.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        resources.ApplyResources(Me.TS, "TS")
        Me.TS.Name = "TS"
        Me.TS.Tag = ""
        '
        'ButtonEdit
        '
        resources.ApplyResources(Me.ButtonEdit, "ButtonEdit")
        Me.ButtonEdit.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ButtonEdit.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ButtonEdit.Name = "ButtonEdit"
        Me.ButtonEdit.Tag = ""
        '
        'ButtonBuild
        '
        resources.ApplyResources(Me.ButtonBuild, "ButtonBuild")
        Me.ButtonBuild.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ButtonBuild.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ButtonBuild.Image = My.Resources.Resources.word
        Me.ButtonBuild.Name = "ButtonBuild"
        Me.ButtonBuild.Tag = ""
        '
        'PanelMain
        '
        resources.ApplyResources(Me.PanelMain, "PanelMain")
        Me.PanelMain.Controls.Add(Me.Section9)
        Me.PanelMain.Controls.Add(Me.Section8)
        Me.PanelMain.Controls.Add(Me.Section7)
        Me.PanelMain.Controls.Add(Me.Section6)
        Me.PanelMain.Controls.Add(Me.Section5)
        Me.PanelMain.Controls.Add(Me.Section4)
        Me.PanelMain.Controls.Add(Me.Section3)
        Me.PanelMain.Controls.Add(Me.Section2)
        Me.PanelMain.Controls.Add(Me.Section1)
        Me.PanelMain.Controls.Add(Me.Section0)
        Me.PanelMain.Name = "PanelMain"
        '
        'Section9
        '
        Me.Section9.AllowDrop = True
        resources.ApplyResources(Me.Section9, "Section9")
        Me.Section9.BackColor = System.Drawing.Color.White
        Me.Section9.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Section9.Controls.Add(Me.Marker9)
        Me.Section9.Controls.Add(Me.Water9)
        Me.Section9.Controls.Add(Me.Text9)
        Me.Section9.MinimumSize = New System.Drawing.Size(2, 50)
        Me.Section9.Name = "Section9"
        '
        'Marker9
        '
        Me.Marker9.AllowDrop = True
        Me.Marker9.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Marker9.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.Marker9, "Marker9")
        Me.Marker9.Name = "Marker9"
        '
        'Water9
        '
        resources.ApplyResources(Me.Water9, "Water9")
        Me.Water9.BackColor = System.Drawing.SystemColors.Window
        Me.Water9.ForeColor = System.Drawing.Color.DimGray
        Me.Water9.Name = "Water9"
        '
        'Text9
        '
        Me.Text9.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.Text9, "Text9")
        Me.Text9.Name = "Text9"
        '
        'Section8
        '
        Me.Section8.AllowDrop = True
        resources.ApplyResources(Me.Section8, "Section8")
        Me.Section8.BackColor = System.Drawing.Color.White
        Me.Section8.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Section8.Controls.Add(Me.Marker8)
        Me.Section8.Controls.Add(Me.Water8)
        Me.Section8.Controls.Add(Me.Text8)
        Me.Section8.MinimumSize = New System.Drawing.Size(2, 50)
        Me.Section8.Name = "Section8"
        '
        'Marker8
        '
        Me.Marker8.AllowDrop = True
        Me.Marker8.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Marker8.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.Marker8, "Marker8")
        Me.Marker8.Name = "Marker8"
        '
        'Water8
        '
        resources.ApplyResources(Me.Water8, "Water8")
        Me.Water8.BackColor = System.Drawing.SystemColors.Window
        Me.Water8.ForeColor = System.Drawing.Color.DimGray
        Me.Water8.Name = "Water8"
        '
        'Text8
        '
        Me.Text8.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.Text8, "Text8")
        Me.Text8.Name = "Text8"
        '
        'Section7
        '
        Me.Section7.AllowDrop = True
        resources.ApplyResources(Me.Section7, "Section7")
        Me.Section7.BackColor = System.Drawing.Color.White
        Me.Section7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Section7.Controls.Add(Me.Marker7)
        Me.Section7.Controls.Add(Me.Water7)
        Me.Section7.Controls.Add(Me.Text7)
        Me.Section7.MinimumSize = New System.Drawing.Size(2, 50)
        Me.Section7.Name = "Section7"
        '
        'Marker7
        '
        Me.Marker7.AllowDrop = True
        Me.Marker7.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Marker7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.Marker7, "Marker7")
        Me.Marker7.Name = "Marker7"
        '
        'Water7
        '
        resources.ApplyResources(Me.Water7, "Water7")
        Me.Water7.BackColor = System.Drawing.SystemColors.Window
        Me.Water7.ForeColor = System.Drawing.Color.DimGray
        Me.Water7.Name = "Water7"
        '
        'Text7
        '
        Me.Text7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.Text7, "Text7")
        Me.Text7.Name = "Text7"
        '
        'Section6
        '
        Me.Section6.AllowDrop = True
        resources.ApplyResources(Me.Section6, "Section6")
        Me.Section6.BackColor = System.Drawing.Color.White
        Me.Section6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Section6.Controls.Add(Me.Marker6)
        Me.Section6.Controls.Add(Me.Water6)
        Me.Section6.Controls.Add(Me.Text6)
        Me.Section6.MinimumSize = New System.Drawing.Size(2, 50)
        Me.Section6.Name = "Section6"
        '
        'Marker6
        '
        Me.Marker6.AllowDrop = True
        Me.Marker6.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Marker6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.Marker6, "Marker6")
        Me.Marker6.Name = "Marker6"
        '
        'Water6
        '
        resources.ApplyResources(Me.Water6, "Water6")
        Me.Water6.BackColor = System.Drawing.SystemColors.Window
        Me.Water6.ForeColor = System.Drawing.Color.DimGray
        Me.Water6.Name = "Water6"
        '
        'Text6
        '
        Me.Text6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.Text6, "Text6")
        Me.Text6.Name = "Text6"
        '
        'Section5
        '
        Me.Section5.AllowDrop = True
        resources.ApplyResources(Me.Section5, "Section5")
        Me.Section5.BackColor = System.Drawing.Color.White
        Me.Section5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Section5.Controls.Add(Me.Marker5)
        Me.Section5.Controls.Add(Me.Water5)
        Me.Section5.Controls.Add(Me.Text5)
        Me.Section5.MinimumSize = New System.Drawing.Size(2, 50)
        Me.Section5.Name = "Section5"
        '
        'Marker5
        '
        Me.Marker5.AllowDrop = True
        Me.Marker5.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Marker5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.Marker5, "Marker5")
        Me.Marker5.Name = "Marker5"
        '
        'Water5
        '
        resources.ApplyResources(Me.Water5, "Water5")
        Me.Water5.BackColor = System.Drawing.SystemColors.Window
        Me.Water5.ForeColor = System.Drawing.Color.DimGray
        Me.Water5.Name = "Water5"
        '
        'Text5
        '
        Me.Text5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.Text5, "Text5")
        Me.Text5.Name = "Text5"
        '
        'Section4
        '
        Me.Section4.AllowDrop = True
        resources.ApplyResources(Me.Section4, "Section4")
        Me.Section4.BackColor = System.Drawing.Color.White
        Me.Section4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Section4.Controls.Add(Me.Marker4)
        Me.Section4.Controls.Add(Me.Water4)
        Me.Section4.Controls.Add(Me.Text4)
        Me.Section4.MinimumSize = New System.Drawing.Size(2, 50)
        Me.Section4.Name = "Section4"
        '
        'Marker4
        '
        Me.Marker4.AllowDrop = True
        Me.Marker4.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Marker4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.Marker4, "Marker4")
        Me.Marker4.Name = "Marker4"
        '
        'Water4
        '
        resources.ApplyResources(Me.Water4, "Water4")
        Me.Water4.BackColor = System.Drawing.SystemColors.Window
        Me.Water4.ForeColor = System.Drawing.Color.DimGray
        Me.Water4.Name = "Water4"
        '
        'Text4
        '
        Me.Text4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.Text4, "Text4")
        Me.Text4.Name = "Text4"
        '
        'Section3
        '
        Me.Section3.AllowDrop = True
        resources.ApplyResources(Me.Section3, "Section3")
        Me.Section3.BackColor = System.Drawing.Color.White
        Me.Section3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Section3.Controls.Add(Me.Marker3)
        Me.Section3.Controls.Add(Me.Water3)
        Me.Section3.Controls.Add(Me.Text3)
        Me.Section3.MinimumSize = New System.Drawing.Size(2, 50)
        Me.Section3.Name = "Section3"
        '
        'Marker3
        '
        Me.Marker3.AllowDrop = True
        Me.Marker3.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Marker3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.Marker3, "Marker3")
        Me.Marker3.Name = "Marker3"
        '
        'Water3
        '
        resources.ApplyResources(Me.Water3, "Water3")
        Me.Water3.BackColor = System.Drawing.SystemColors.Window
        Me.Water3.ForeColor = System.Drawing.Color.DimGray
        Me.Water3.Name = "Water3"
        '
        'Text3
        '
        Me.Text3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.Text3, "Text3")
        Me.Text3.Name = "Text3"
        '
        'Section2
        '
        Me.Section2.AllowDrop = True
        resources.ApplyResources(Me.Section2, "Section2")
        Me.Section2.BackColor = System.Drawing.Color.White
        Me.Section2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Section2.Controls.Add(Me.Marker2)
        Me.Section2.Controls.Add(Me.Water2)
        Me.Section2.Controls.Add(Me.Text2)
        Me.Section2.MinimumSize = New System.Drawing.Size(2, 50)
        Me.Section2.Name = "Section2"
        '
        'Marker2
        '
        Me.Marker2.AllowDrop = True
        Me.Marker2.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Marker2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.Marker2, "Marker2")
        Me.Marker2.Name = "Marker2"
        '
        'Water2
        '
        resources.ApplyResources(Me.Water2, "Water2")
        Me.Water2.BackColor = System.Drawing.SystemColors.Window
        Me.Water2.ForeColor = System.Drawing.Color.DimGray
        Me.Water2.Name = "Water2"
        '
        'Text2
        '
        Me.Text2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.Text2, "Text2")
        Me.Text2.Name = "Text2"
        '
        'Section1
        '
        Me.Section1.AllowDrop = True
        resources.ApplyResources(Me.Section1, "Section1")
        Me.Section1.BackColor = System.Drawing.Color.White
        Me.Section1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Section1.Controls.Add(Me.Marker1)
        Me.Section1.Controls.Add(Me.Water1)
        Me.Section1.Controls.Add(Me.Text1)
        Me.Section1.MinimumSize = New System.Drawing.Size(2, 50)
        Me.Section1.Name = "Section1"
        '
        'Marker1
        '
        Me.Marker1.AllowDrop = True
        Me.Marker1.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Marker1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.Marker1, "Marker1")
        Me.Marker1.Name = "Marker1"
        '
        'Water1
        '
        resources.ApplyResources(Me.Water1, "Water1")
        Me.Water1.BackColor = System.Drawing.SystemColors.Window
        Me.Water1.ForeColor = System.Drawing.Color.DimGray
        Me.Water1.Name = "Water1"
        '
        'Text1
        '
        Me.Text1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.Text1, "Text1")
        Me.Text1.Name = "Text1"
        '
        'Section0
        '
        Me.Section0.AllowDrop = True
        resources.ApplyResources(Me.Section0, "Section0")
        Me.Section0.BackColor = System.Drawing.Color.White
        Me.Section0.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Section0.Controls.Add(Me.Marker0)
        Me.Section0.Controls.Add(Me.Water0)
        Me.Section0.Controls.Add(Me.Text0)
        Me.Section0.MinimumSize = New System.Drawing.Size(2, 50)
        Me.Section0.Name = "Section0"
        '
        'Marker0
        '
        Me.Marker0.AllowDrop = True
        Me.Marker0.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Marker0.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.Marker0, "Marker0")
        Me.Marker0.Name = "Marker0"
        '
        'Water0
        '
        resources.ApplyResources(Me.Water0, "Water0")
        Me.Water0.BackColor = System.Drawing.SystemColors.Window
        Me.Water0.ForeColor = System.Drawing.Color.DimGray
        Me.Water0.Name = "Water0"
        '
        'Text0
        '
        Me.Text0.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.Text0, "Text0")
        Me.Text0.Name = "Text0"
        '
        'TR
        '
        Me.TR.BackColor = System.Drawing.Color.WhiteSmoke
        Me.TR.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TR.ForeColor = System.Drawing.Color.LimeGreen
        resources.ApplyResources(Me.TR, "TR")
        Me.TR.Name = "TR"
        Me.TR.Tag = ""
        '
        'TC
        '
        Me.TC.BackColor = System.Drawing.Color.WhiteSmoke
        Me.TC.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TC.ForeColor = System.Drawing.Color.Teal
        resources.ApplyResources(Me.TC, "TC")
        Me.TC.Name = "TC"
        Me.TC.Tag = ""
        '
        'TL
        '
        Me.TL.BackColor = System.Drawing.Color.WhiteSmoke
        Me.TL.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TL.ForeColor = System.Drawing.Color.SteelBlue
        resources.ApplyResources(Me.TL, "TL")
        Me.TL.Name = "TL"
        Me.TL.Tag = ""
        '
        'TP
        '
        Me.TP.BackColor = System.Drawing.Color.WhiteSmoke
        Me.TP.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TP.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        resources.ApplyResources(Me.TP, "TP")
        Me.TP.Name = "TP"
        Me.TP.Tag = ""
        '
        'Label10
        '
        Me.Label10.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        resources.ApplyResources(Me.Label10, "Label10")
        Me.Label10.Name = "Label10"
        '
        'LabelTableInfo
        '
        resources.ApplyResources(Me.LabelTableInfo, "LabelTableInfo")
        Me.LabelTableInfo.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.LabelTableInfo.Name = "LabelTableInfo"
        '
        'Label19
        '
        Me.Label19.BackColor = System.Drawing.Color.LightGray
        resources.ApplyResources(Me.Label19, "Label19")
        Me.Label19.Name = "Label19"
        '
        'Label26
        '
        resources.ApplyResources(Me.Label26, "Label26")
        Me.Label26.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Label26.Name = "Label26"
        '
        'Label27
        '
        Me.Label27.BackColor = System.Drawing.Color.WhiteSmoke
        resources.ApplyResources(Me.Label27, "Label27")
        Me.Label27.Name = "Label27"
        '
        'Label31
        '
        Me.Label31.BackColor = System.Drawing.Color.WhiteSmoke
        resources.ApplyResources(Me.Label31, "Label31")
        Me.Label31.Name = "Label31"
        '
        'HR
        '
        Me.HR.BackColor = System.Drawing.Color.WhiteSmoke
        Me.HR.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.HR.ForeColor = System.Drawing.Color.Red
        resources.ApplyResources(Me.HR, "HR")
        Me.HR.Name = "HR"
        Me.HR.Tag = ""
        '
        'Label29
        '
        Me.Label29.BackColor = System.Drawing.Color.Silver
        resources.ApplyResources(Me.Label29, "Label29")
        Me.Label29.Name = "Label29"
        '
        'Label13
        '
        Me.Label13.BackColor = System.Drawing.Color.DimGray
        resources.ApplyResources(Me.Label13, "Label13")
        Me.Label13.ForeColor = System.Drawing.Color.White
        Me.Label13.Name = "Label13"
        '
        'Label18
        '
        Me.Label18.BackColor = System.Drawing.Color.Black
        resources.ApplyResources(Me.Label18, "Label18")
        Me.Label18.ForeColor = System.Drawing.Color.White
        Me.Label18.Name = "Label18"
        '
        'Label32
        '
        Me.Label32.BackColor = System.Drawing.Color.Red
        resources.ApplyResources(Me.Label32, "Label32")
        Me.Label32.ForeColor = System.Drawing.Color.White
        Me.Label32.Name = "Label32"
        '
        'Label33
        '
        Me.Label33.BackColor = System.Drawing.Color.Gainsboro
        resources.ApplyResources(Me.Label33, "Label33")
        Me.Label33.Name = "Label33"
        '
        'Label34
        '
        Me.Label34.BackColor = System.Drawing.Color.WhiteSmoke
        resources.ApplyResources(Me.Label34, "Label34")
        Me.Label34.Name = "Label34"
        '
        'Label35
        '
        Me.Label35.BackColor = System.Drawing.Color.WhiteSmoke
        resources.ApplyResources(Me.Label35, "Label35")
        Me.Label35.Name = "Label35"
        '
        'Label36
        '
        Me.Label36.BackColor = System.Drawing.Color.WhiteSmoke
        resources.ApplyResources(Me.Label36, "Label36")
        Me.Label36.Name = "Label36"
        '
        'AN
        '
        Me.AN.BackColor = System.Drawing.Color.WhiteSmoke
        Me.AN.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.AN.ForeColor = System.Drawing.Color.Orange
        resources.ApplyResources(Me.AN, "AN")
        Me.AN.Name = "AN"
        Me.AN.Tag = ""
        '
        'LabelDear
        '
        resources.ApplyResources(Me.LabelDear, "LabelDear")
        Me.LabelDear.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.LabelDear.Name = "LabelDear"
        '
        'LabelYourAppraisal
        '
        resources.ApplyResources(Me.LabelYourAppraisal, "LabelYourAppraisal")
        Me.LabelYourAppraisal.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.LabelYourAppraisal.Name = "LabelYourAppraisal"
        '
        'Label43
        '
        resources.ApplyResources(Me.Label43, "Label43")
        Me.Label43.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Label43.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label43.Name = "Label43"
        '
        'Label47
        '
        resources.ApplyResources(Me.Label47, "Label47")
        Me.Label47.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Label47.Name = "Label47"
        '
        'Label52
        '
        resources.ApplyResources(Me.Label52, "Label52")
        Me.Label52.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Label52.Name = "Label52"
        '
        'Label53
        '
        resources.ApplyResources(Me.Label53, "Label53")
        Me.Label53.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Label53.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label53.Name = "Label53"
        '
        'Label54
        '
        resources.ApplyResources(Me.Label54, "Label54")
        Me.Label54.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Label54.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label54.Name = "Label54"
        '
        'Label59
        '
        resources.ApplyResources(Me.Label59, "Label59")
        Me.Label59.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Label59.Name = "Label59"
        '
        'Label61
        '
        resources.ApplyResources(Me.Label61, "Label61")
        Me.Label61.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Label61.Name = "Label61"
        '
        'HW
        '
        Me.HW.BackColor = System.Drawing.Color.WhiteSmoke
        Me.HW.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.HW.ForeColor = System.Drawing.Color.Blue
        resources.ApplyResources(Me.HW, "HW")
        Me.HW.Name = "HW"
        Me.HW.Tag = ""
        '
        'Label64
        '
        Me.Label64.BackColor = System.Drawing.Color.LightGray
        resources.ApplyResources(Me.Label64, "Label64")
        Me.Label64.Name = "Label64"
        '
        'LabelUnassignedTests
        '
        Me.LabelUnassignedTests.BackColor = System.Drawing.Color.WhiteSmoke
        Me.LabelUnassignedTests.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.LabelUnassignedTests, "LabelUnassignedTests")
        Me.LabelUnassignedTests.Name = "LabelUnassignedTests"
        '
        'Label38
        '
        resources.ApplyResources(Me.Label38, "Label38")
        Me.Label38.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label38.Name = "Label38"
        '
        'Template
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.Prog)
        Me.Controls.Add(Me.Label16)
        Me.Controls.Add(Me.Label25)
        Me.Controls.Add(Me.Label38)
        Me.Controls.Add(Me.Label64)
        Me.Controls.Add(Me.Label43)
        Me.Controls.Add(Me.Label47)
        Me.Controls.Add(Me.Label52)
        Me.Controls.Add(Me.Label53)
        Me.Controls.Add(Me.Label54)
        Me.Controls.Add(Me.Label59)
        Me.Controls.Add(Me.Label61)
        Me.Controls.Add(Me.HW)
        Me.Controls.Add(Me.LabelYourAppraisal)
        Me.Controls.Add(Me.LabelDear)
        Me.Controls.Add(Me.AN)
        Me.Controls.Add(Me.Label36)
        Me.Controls.Add(Me.Label35)
        Me.Controls.Add(Me.Label34)
        Me.Controls.Add(Me.Label33)
        Me.Controls.Add(Me.Label32)
        Me.Controls.Add(Me.Label18)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.Label19)
        Me.Controls.Add(Me.Label26)
        Me.Controls.Add(Me.Label27)
        Me.Controls.Add(Me.Label29)
        Me.Controls.Add(Me.Label31)
        Me.Controls.Add(Me.HR)
        Me.Controls.Add(Me.LabelTableInfo)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.Label56)
        Me.Controls.Add(Me.Label21)
        Me.Controls.Add(Me.Label57)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label62)
        Me.Controls.Add(Me.Label37)
        Me.Controls.Add(Me.Label55)
        Me.Controls.Add(Me.Label240)
        Me.Controls.Add(Me.Label44)
        Me.Controls.Add(Me.Label58)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label41)
        Me.Controls.Add(Me.Label14)
        Me.Controls.Add(Me.Label22)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.Label60)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Label15)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Label246)
        Me.Controls.Add(Me.Label20)
        Me.Controls.Add(Me.Label23)
        Me.Controls.Add(Me.Label39)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.Label28)
        Me.Controls.Add(Me.Label51)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label30)
        Me.Controls.Add(Me.PanelMain)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label46)
        Me.Controls.Add(Me.Label17)
        Me.Controls.Add(Me.Label24)
        Me.Controls.Add(Me.Label49)
        Me.Controls.Add(Me.Label42)
        Me.Controls.Add(Me.Label71)
        Me.Controls.Add(Me.Label40)
        Me.Controls.Add(Me.TextTemplateName)
        Me.Controls.Add(Me.LabelRatingCol1)
        Me.Controls.Add(Me.Label68)
        Me.Controls.Add(Me.Label48)
        Me.Controls.Add(Me.LabelTemplateName)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.Label65)
        Me.Controls.Add(Me.Label83)
        Me.Controls.Add(Me.Label82)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label81)
        Me.Controls.Add(Me.Label63)
        Me.Controls.Add(Me.LabelRatingLab1)
        Me.Controls.Add(Me.ButtonEdit)
        Me.Controls.Add(Me.ButtonBuild)
        Me.Controls.Add(Me.TS)
        Me.Controls.Add(Me.TP)
        Me.Controls.Add(Me.TL)
        Me.Controls.Add(Me.TC)
        Me.Controls.Add(Me.TR)
        Me.Controls.Add(Me.LabelUnassignedTests)
        Me.Controls.Add(Me.PanelTests)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Template"
        Me.ShowInTaskbar = False
        Me.PanelMain.ResumeLayout(False)
        Me.PanelMain.PerformLayout()
        Me.Section9.ResumeLayout(False)
        Me.Section9.PerformLayout()
        Me.Section8.ResumeLayout(False)
        Me.Section8.PerformLayout()
        Me.Section7.ResumeLayout(False)
        Me.Section7.PerformLayout()
        Me.Section6.ResumeLayout(False)
        Me.Section6.PerformLayout()
        Me.Section5.ResumeLayout(False)
        Me.Section5.PerformLayout()
        Me.Section4.ResumeLayout(False)
        Me.Section4.PerformLayout()
        Me.Section3.ResumeLayout(False)
        Me.Section3.PerformLayout()
        Me.Section2.ResumeLayout(False)
        Me.Section2.PerformLayout()
        Me.Section1.ResumeLayout(False)
        Me.Section1.PerformLayout()
        Me.Section0.ResumeLayout(False)
        Me.Section0.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
