' Designer half of the frmZakres form class: it declares the form's controls as Friend WithEvents
' fields, plus two private state fields. The controls are labels, a run of NumericUpDown inputs,
' buttons, radio buttons, combo boxes, a check box, a group box, a tooltip and a save dialog.
' Because each field is WithEvents, any method in the partial class that names it in a Handles
' clause is wired to it automatically. Assigning a new control to such a field moves that wiring
' to the new instance. Every field stays Nothing until a control is created and assigned to it, so
' no code may use one before that.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmZakres
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents lblPlanety17 As System.Windows.Forms.Label
    ''' <summary>
    ''' Though named like labels, lbl136 through lbl150 are fifteen NumericUpDown controls; each
    ''' holds a Decimal Value that the control keeps between its Minimum and Maximum, so code
    ''' reading them gets a Decimal rather than text.
    ''' </summary>
    Friend WithEvents lbl136 As System.Windows.Forms.NumericUpDown
    Friend WithEvents lbl137 As System.Windows.Forms.NumericUpDown
    Friend WithEvents lbl138 As System.Windows.Forms.NumericUpDown
    Friend WithEvents lbl139 As System.Windows.Forms.NumericUpDown
    Friend WithEvents lbl140 As System.Windows.Forms.NumericUpDown
    Friend WithEvents lbl141 As System.Windows.Forms.NumericUpDown
    Friend WithEvents lbl142 As System.Windows.Forms.NumericUpDown
    Friend WithEvents lbl143 As System.Windows.Forms.NumericUpDown
    Friend WithEvents lbl144 As System.Windows.Forms.NumericUpDown
    Friend WithEvents lbl145 As System.Windows.Forms.NumericUpDown
    Friend WithEvents lbl146 As System.Windows.Forms.NumericUpDown
    Friend WithEvents lbl147 As System.Windows.Forms.NumericUpDown
    Friend WithEvents lbl148 As System.Windows.Forms.NumericUpDown
    Friend WithEvents lbl149 As System.Windows.Forms.NumericUpDown
    Friend WithEvents lbl150 As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblPlanety5 As System.Windows.Forms.Label
    Friend WithEvents lblPlanety4 As System.Windows.Forms.Label
    Friend WithEvents lblPlanety3 As System.Windows.Forms.Label
    Friend WithEvents lblPlanety16 As System.Windows.Forms.Label
    Friend WithEvents lblPlanety15 As System.Windows.Forms.Label
    Friend WithEvents lblPlanety8 As System.Windows.Forms.Label
    Friend WithEvents lblPlanety12 As System.Windows.Forms.Label
    Friend WithEvents lblPlanety11 As System.Windows.Forms.Label
    Friend WithEvents lblPlanety10 As System.Windows.Forms.Label
    Friend WithEvents lblPlanety9 As System.Windows.Forms.Label
    Friend WithEvents lblPlanety7 As System.Windows.Forms.Label
    Friend WithEvents lblPlanety6 As System.Windows.Forms.Label
    Friend WithEvents lblPlanety13 As System.Windows.Forms.Label
    Friend WithEvents lblPlanety14 As System.Windows.Forms.Label
    ''' <summary>
    ''' lblDom is a NumericUpDown, not a Label, so its number is read from Value.
    ''' </summary>
    Friend WithEvents lblDom As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblProcent1 As System.Windows.Forms.Label
    Friend WithEvents lblProcent2 As System.Windows.Forms.Label
    ''' <summary>
    ''' One ToolTip component can carry hint text for many controls, one string per control set
    ''' through SetToolTip.
    ''' </summary>
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents fraZbiorczy As System.Windows.Forms.GroupBox
    Friend WithEvents chkZbiorczy As System.Windows.Forms.CheckBox
    Friend WithEvents cmdWpisz As System.Windows.Forms.Button
    ''' <summary>
    ''' optWiersz and optKolumna are RadioButtons; when both sit in the same parent container,
    ''' checking one unchecks the other automatically, so code needs to test only one of them.
    ''' </summary>
    Friend WithEvents optWiersz As System.Windows.Forms.RadioButton
    ''' <summary>
    ''' lblWpisz is likewise a NumericUpDown despite its prefix, read through Value.
    ''' </summary>
    Friend WithEvents lblWpisz As System.Windows.Forms.NumericUpDown
    Friend WithEvents optKolumna As System.Windows.Forms.RadioButton
    Friend WithEvents cboKolWie As System.Windows.Forms.ComboBox
    Friend WithEvents cmdNiewpisz As System.Windows.Forms.Button
    Friend WithEvents cboZakres As System.Windows.Forms.ComboBox
    ''' <summary>
    ''' SaveFileDialog only picks a path; ShowDialog returns DialogResult.OK when the user confirms,
    ''' and the caller must then write the file itself using FileName.
    ''' </summary>
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
    Friend WithEvents cmdDodaj As System.Windows.Forms.Button
    Friend WithEvents cmdZmien As System.Windows.Forms.Button
    Friend WithEvents cmdUsun As System.Windows.Forms.Button
    Friend WithEvents lblZakres As System.Windows.Forms.Label
    Friend WithEvents lblOrb As System.Windows.Forms.Label
    Friend WithEvents lblPlaneta18 As System.Windows.Forms.Label
    Friend WithEvents lblDom12 As System.Windows.Forms.Label
    Friend WithEvents lblDom11 As System.Windows.Forms.Label
    Friend WithEvents lblDom3 As System.Windows.Forms.Label
    Friend WithEvents lblPlaneta0 As System.Windows.Forms.Label
    Friend WithEvents lblPlaneta19 As System.Windows.Forms.Label
    Friend WithEvents lblDom2 As System.Windows.Forms.Label
    Friend WithEvents lblPlaneta24 As System.Windows.Forms.Label
    Friend WithEvents lblDomy As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents lblPlaneta26 As System.Windows.Forms.Label
    Friend WithEvents lblPlaneta25 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label

    ' zmienne globalne
    ''' <summary>
    ''' Limited to 0 to 255. Storing 256 or -1 back into it, as zaknum = zaknum + 1 at 255 or zaknum
    ''' = zaknum - 1 at 0 would, raises OverflowException instead of wrapping, unless overflow
    ''' checks are turned off for the project.
    ''' </summary>
    Private zaknum As Byte
    ''' <summary>
    ''' As a Boolean field it starts as False until code in the class assigns it.
    ''' </summary>
    Private skalaFormy As Boolean

End Class
