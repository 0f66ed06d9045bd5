' Defines a Windows Forms window whose fields are mostly designer-declared controls: labels, a
' progress bar, a name text box, two panels, and ten numbered sections each made of a Panel,
' TextBox, Marker label and Water label. Next to the controls it keeps untyped Object fields for a
' current document, range, table, row and cell, plus fields for a dragged control and its
' mouse-down rectangle. It also records the language and culture in effect when the form is
' created. Construction runs the field initializers and then InitializeComponent, and Dispose
' releases the component container before the base form.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Template
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Friend WithEvents lets any code in the assembly reach these controls and lets methods
    ''' declared with a Handles clause bind to their events. Assigning a different control to one of
    ''' these fields moves that binding to the new instance.
    ''' </summary>
    Friend WithEvents Prog As System.Windows.Forms.ProgressBar
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label48 As System.Windows.Forms.Label
    Friend WithEvents LabelRatingCol1 As System.Windows.Forms.Label
    Friend WithEvents Label40 As System.Windows.Forms.Label
    Friend WithEvents Label42 As System.Windows.Forms.Label
    Friend WithEvents Label49 As System.Windows.Forms.Label
    Friend WithEvents Label46 As System.Windows.Forms.Label
    Friend WithEvents Label51 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label60 As System.Windows.Forms.Label
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents Label41 As System.Windows.Forms.Label
    Friend WithEvents Label58 As System.Windows.Forms.Label
    Friend WithEvents Label44 As System.Windows.Forms.Label
    Friend WithEvents Label55 As System.Windows.Forms.Label
    Friend WithEvents Label62 As System.Windows.Forms.Label
    Friend WithEvents Label57 As System.Windows.Forms.Label
    Friend WithEvents Label56 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label246 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label240 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents LabelRatingLab1 As System.Windows.Forms.Label
    Friend WithEvents Label63 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label82 As System.Windows.Forms.Label
    Friend WithEvents Label83 As System.Windows.Forms.Label
    Friend WithEvents Label65 As System.Windows.Forms.Label
    Friend WithEvents Label68 As System.Windows.Forms.Label
    Friend WithEvents Label71 As System.Windows.Forms.Label
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents LabelTemplateName As System.Windows.Forms.Label
    Friend WithEvents TextTemplateName As System.Windows.Forms.TextBox
    Friend WithEvents PanelTests As System.Windows.Forms.Panel
    Friend WithEvents TS As System.Windows.Forms.Label
    Friend WithEvents ButtonEdit As System.Windows.Forms.Label
    Friend WithEvents ButtonBuild As System.Windows.Forms.Label
    Friend WithEvents PanelMain As System.Windows.Forms.Panel
    ''' <summary>
    ''' Each numbered section is a Panel with a TextBox, a Marker label and a Water label that share
    ''' its digit, from 0 to 9. Keeping the digit the same across all four names keeps each set
    ''' recognisable as one group when a section is added or renamed.
    ''' </summary>
    Friend WithEvents Section0 As System.Windows.Forms.Panel
    Friend WithEvents Text0 As System.Windows.Forms.TextBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Label39 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label81 As System.Windows.Forms.Label
    Friend WithEvents Marker0 As System.Windows.Forms.Label
    Friend WithEvents TR As System.Windows.Forms.Label
    Friend WithEvents TC As System.Windows.Forms.Label
    Friend WithEvents TL As System.Windows.Forms.Label
    Friend WithEvents TP As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents Label37 As System.Windows.Forms.Label
    Friend WithEvents Water0 As System.Windows.Forms.Label
    Friend WithEvents Section1 As System.Windows.Forms.Panel
    Friend WithEvents Water1 As System.Windows.Forms.Label
    Friend WithEvents Marker1 As System.Windows.Forms.Label
    Friend WithEvents Text1 As System.Windows.Forms.TextBox
    Friend WithEvents Section9 As System.Windows.Forms.Panel
    Friend WithEvents Water9 As System.Windows.Forms.Label
    Friend WithEvents Marker9 As System.Windows.Forms.Label
    Friend WithEvents Text9 As System.Windows.Forms.TextBox
    Friend WithEvents Section8 As System.Windows.Forms.Panel
    Friend WithEvents Water8 As System.Windows.Forms.Label
    Friend WithEvents Marker8 As System.Windows.Forms.Label
    Friend WithEvents Text8 As System.Windows.Forms.TextBox
    Friend WithEvents Section7 As System.Windows.Forms.Panel
    Friend WithEvents Water7 As System.Windows.Forms.Label
    Friend WithEvents Marker7 As System.Windows.Forms.Label
    Friend WithEvents Text7 As System.Windows.Forms.TextBox
    Friend WithEvents Section6 As System.Windows.Forms.Panel
    Friend WithEvents Water6 As System.Windows.Forms.Label
    Friend WithEvents Marker6 As System.Windows.Forms.Label
    Friend WithEvents Text6 As System.Windows.Forms.TextBox
    Friend WithEvents Section5 As System.Windows.Forms.Panel
    Friend WithEvents Water5 As System.Windows.Forms.Label
    Friend WithEvents Marker5 As System.Windows.Forms.Label
    Friend WithEvents Text5 As System.Windows.Forms.TextBox
    Friend WithEvents Section4 As System.Windows.Forms.Panel
    Friend WithEvents Water4 As System.Windows.Forms.Label
    Friend WithEvents Marker4 As System.Windows.Forms.Label
    Friend WithEvents Text4 As System.Windows.Forms.TextBox
    Friend WithEvents Section3 As System.Windows.Forms.Panel
    Friend WithEvents Water3 As System.Windows.Forms.Label
    Friend WithEvents Marker3 As System.Windows.Forms.Label
    Friend WithEvents Text3 As System.Windows.Forms.TextBox
    Friend WithEvents Section2 As System.Windows.Forms.Panel
    Friend WithEvents Water2 As System.Windows.Forms.Label
    Friend WithEvents Marker2 As System.Windows.Forms.Label
    Friend WithEvents Text2 As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents LabelTableInfo As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents HR As System.Windows.Forms.Label
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents Label33 As System.Windows.Forms.Label
    Friend WithEvents Label34 As System.Windows.Forms.Label
    Friend WithEvents Label35 As System.Windows.Forms.Label
    Friend WithEvents Label36 As System.Windows.Forms.Label
    Friend WithEvents AN As System.Windows.Forms.Label
    Friend WithEvents LabelDear As System.Windows.Forms.Label
    Friend WithEvents LabelYourAppraisal As System.Windows.Forms.Label
    Friend WithEvents Label43 As System.Windows.Forms.Label
    Friend WithEvents Label47 As System.Windows.Forms.Label
    Friend WithEvents Label52 As System.Windows.Forms.Label
    Friend WithEvents Label53 As System.Windows.Forms.Label
    Friend WithEvents Label54 As System.Windows.Forms.Label
    Friend WithEvents Label59 As System.Windows.Forms.Label
    Friend WithEvents Label61 As System.Windows.Forms.Label
    Friend WithEvents HW As System.Windows.Forms.Label
    Friend WithEvents Label64 As System.Windows.Forms.Label
    Friend WithEvents LabelUnassignedTests As System.Windows.Forms.Label
    Friend WithEvents Label38 As System.Windows.Forms.Label

    ''' <summary>
    ''' These fields are typed As Object, so member calls on them are resolved at run time, not
    ''' checked when compiling. A wrong member name therefore fails only when that line runs. All of
    ''' them start as Nothing until something assigns them.
    ''' </summary>
    Dim w As Object
    Dim mainDoc As Object
    Dim curRange As Object
    Dim curTable As Object
    Dim curRow As Object
    Dim curCell As Object

    ''' <summary>
    ''' dragControl starts as Nothing, so any code that reads it must allow for no control having
    ''' been assigned.
    ''' </summary>
    Dim dragControl As Control = Nothing
    ''' <summary>
    ''' Rectangle is a structure, so this field is never Nothing. Until it is set, it holds an empty
    ''' rectangle with zero position and size.
    ''' </summary>
    Dim dragBoxFromMouseDown As Rectangle
    ''' <summary>
    ''' curControl has no initializer and so starts as Nothing, like dragControl.
    ''' </summary>
    Dim curControl As Control

    ''' <summary>
    ''' This initializer runs once for each new Template, before the constructor body. The form
    ''' keeps the language MainForm held at that moment, and later changes to MainForm.curLanguage
    ''' do not reach an existing form.
    ''' </summary>
    Dim curLanguage As String = MainForm.curLanguage 'Current Langauge Name i.e. English


    ''' <summary>
    ''' CultureInfo.ToString returns the culture name, for example "en-US" for United States
    ''' English. Like curLanguage, it is captured once when the form is created, so a culture change
    ''' made afterwards is not seen by this form.
    ''' </summary>
    Dim curCulture As String = System.Globalization.CultureInfo.CurrentCulture.ToString 'Current Culture Code i.e. en-US

#Region " Windows Form Designer generated code "

    ''' <summary>
    ''' Visual Basic runs field initializers such as curLanguage and curCulture before this body, so
    ''' both are already set when InitializeComponent is called.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block makes sure MyBase.Dispose still runs if disposing the component
        ' container throws, so the form's own handle and controls are released either way.
        Try
            ' The components container is released only when disposing is True, which means a
            ' Dispose call rather than finalization. It is also skipped when the field is Nothing,
            ' which avoids a null reference on forms that never created the container.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

#End Region

End Class
