Partial Class frmZakres
	Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container()
		Me.lbl0 = New System.Windows.Forms.NumericUpDown
		Me.lbl1 = New System.Windows.Forms.NumericUpDown
		Me.lbl3 = New System.Windows.Forms.NumericUpDown
		Me.lbl6 = New System.Windows.Forms.NumericUpDown
		Me.lbl10 = New System.Windows.Forms.NumericUpDown
		Me.lbl15 = New System.Windows.Forms.NumericUpDown
		Me.lbl21 = New System.Windows.Forms.NumericUpDown
		Me.lbl28 = New System.Windows.Forms.NumericUpDown
		Me.lbl45 = New System.Windows.Forms.NumericUpDown
		Me.lbl55 = New System.Windows.Forms.NumericUpDown
		Me.lbl36 = New System.Windows.Forms.NumericUpDown
		Me.lbl66 = New System.Windows.Forms.NumericUpDown
		Me.lbl78 = New System.Windows.Forms.NumericUpDown
		Me.lbl91 = New System.Windows.Forms.NumericUpDown
		Me.lbl105 = New System.Windows.Forms.NumericUpDown
		Me.lbl120 = New System.Windows.Forms.NumericUpDown
		Me.lbl121 = New System.Windows.Forms.NumericUpDown
		Me.lbl122 = New System.Windows.Forms.NumericUpDown
		Me.lbl123 = New System.Windows.Forms.NumericUpDown
		Me.lbl124 = New System.Windows.Forms.NumericUpDown
		Me.lbl127 = New System.Windows.Forms.NumericUpDown
		Me.lbl125 = New System.Windows.Forms.NumericUpDown
		Me.lbl126 = New System.Windows.Forms.NumericUpDown
		Me.NumericUpDown24 = New System.Windows.Forms.NumericUpDown
		Me.lbl128 = New System.Windows.Forms.NumericUpDown
		Me.lbl129 = New System.Windows.Forms.NumericUpDown
		Me.lbl130 = New System.Windows.Forms.NumericUpDown
		Me.lbl131 = New System.Windows.Forms.NumericUpDown
		Me.lbl132 = New System.Windows.Forms.NumericUpDown
		Me.lbl133 = New System.Windows.Forms.NumericUpDown
		Me.fraPlanety = New System.Windows.Forms.GroupBox
		Me.lblPlaneta13 = New System.Windows.Forms.Label
		Me.lbl152 = New System.Windows.Forms.NumericUpDown
		Me.lblPlaneta17 = New System.Windows.Forms.Label
		Me.lblPlaneta26 = New System.Windows.Forms.Label
		Me.lblPlaneta0 = New System.Windows.Forms.Label
		Me.lblPlaneta19 = New System.Windows.Forms.Label
		Me.lblPlaneta24 = New System.Windows.Forms.Label
		Me.lblPlaneta25 = New System.Windows.Forms.Label
		Me.lblDom12 = New System.Windows.Forms.Label
		Me.lblDom3 = New System.Windows.Forms.Label
		Me.lblDom11 = New System.Windows.Forms.Label
		Me.lblPlaneta18 = New System.Windows.Forms.Label
		Me.lbl151 = New System.Windows.Forms.NumericUpDown
		Me.lbl150 = New System.Windows.Forms.NumericUpDown
		Me.lbl149 = New System.Windows.Forms.NumericUpDown
		Me.lblDom2 = New System.Windows.Forms.Label
		Me.lblPlanety16 = New System.Windows.Forms.Label
		Me.lblPlanety15 = New System.Windows.Forms.Label
		Me.lblPlanety8 = New System.Windows.Forms.Label
		Me.lblPlanety12 = New System.Windows.Forms.Label
		Me.lblPlanety11 = New System.Windows.Forms.Label
		Me.lblPlanety10 = New System.Windows.Forms.Label
		Me.lblPlanety9 = New System.Windows.Forms.Label
		Me.lblPlanety7 = New System.Windows.Forms.Label
		Me.lblPlanety6 = New System.Windows.Forms.Label
		Me.lblPlanety5 = New System.Windows.Forms.Label
		Me.lblPlanety4 = New System.Windows.Forms.Label
		Me.lblPlanety3 = New System.Windows.Forms.Label
		Me.lbl136 = New System.Windows.Forms.NumericUpDown
		Me.lblPlanety17 = New System.Windows.Forms.Label
		Me.lbl137 = New System.Windows.Forms.NumericUpDown
		Me.lblPlanety2 = New System.Windows.Forms.Label
		Me.lblPlaneta14 = New System.Windows.Forms.Label
		Me.lbl138 = New System.Windows.Forms.NumericUpDown
		Me.lbl139 = New System.Windows.Forms.NumericUpDown
		Me.lblPlaneta16 = New System.Windows.Forms.Label
		Me.lbl140 = New System.Windows.Forms.NumericUpDown
		Me.lblPlaneta15 = New System.Windows.Forms.Label
		Me.lblPlaneta12 = New System.Windows.Forms.Label
		Me.lbl141 = New System.Windows.Forms.NumericUpDown
		Me.lblPlaneta11 = New System.Windows.Forms.Label
		Me.lbl148 = New System.Windows.Forms.NumericUpDown
		Me.lblPlaneta10 = New System.Windows.Forms.Label
		Me.lbl142 = New System.Windows.Forms.NumericUpDown
		Me.lblPlaneta9 = New System.Windows.Forms.Label
		Me.lbl147 = New System.Windows.Forms.NumericUpDown
		Me.lblPlaneta8 = New System.Windows.Forms.Label
		Me.lbl143 = New System.Windows.Forms.NumericUpDown
		Me.lblPlaneta7 = New System.Windows.Forms.Label
		Me.lbl146 = New System.Windows.Forms.NumericUpDown
		Me.lblPlaneta6 = New System.Windows.Forms.Label
		Me.lbl144 = New System.Windows.Forms.NumericUpDown
		Me.lblPlaneta5 = New System.Windows.Forms.Label
		Me.lbl145 = New System.Windows.Forms.NumericUpDown
		Me.lbl135 = New System.Windows.Forms.NumericUpDown
		Me.lbl119 = New System.Windows.Forms.NumericUpDown
		Me.lbl134 = New System.Windows.Forms.NumericUpDown
		Me.lbl118 = New System.Windows.Forms.NumericUpDown
		Me.lbl104 = New System.Windows.Forms.NumericUpDown
		Me.lbl117 = New System.Windows.Forms.NumericUpDown
		Me.lbl103 = New System.Windows.Forms.NumericUpDown
		Me.lbl90 = New System.Windows.Forms.NumericUpDown
		Me.lbl116 = New System.Windows.Forms.NumericUpDown
		Me.lbl102 = New System.Windows.Forms.NumericUpDown
		Me.lbl89 = New System.Windows.Forms.NumericUpDown
		Me.lbl77 = New System.Windows.Forms.NumericUpDown
		Me.lbl115 = New System.Windows.Forms.NumericUpDown
		Me.lbl101 = New System.Windows.Forms.NumericUpDown
		Me.lbl88 = New System.Windows.Forms.NumericUpDown
		Me.lbl76 = New System.Windows.Forms.NumericUpDown
		Me.lbl65 = New System.Windows.Forms.NumericUpDown
		Me.lbl114 = New System.Windows.Forms.NumericUpDown
		Me.lbl100 = New System.Windows.Forms.NumericUpDown
		Me.lbl87 = New System.Windows.Forms.NumericUpDown
		Me.lbl75 = New System.Windows.Forms.NumericUpDown
		Me.lbl64 = New System.Windows.Forms.NumericUpDown
		Me.lbl54 = New System.Windows.Forms.NumericUpDown
		Me.lbl113 = New System.Windows.Forms.NumericUpDown
		Me.lbl99 = New System.Windows.Forms.NumericUpDown
		Me.lbl86 = New System.Windows.Forms.NumericUpDown
		Me.lbl74 = New System.Windows.Forms.NumericUpDown
		Me.lbl63 = New System.Windows.Forms.NumericUpDown
		Me.lbl53 = New System.Windows.Forms.NumericUpDown
		Me.lbl44 = New System.Windows.Forms.NumericUpDown
		Me.lbl112 = New System.Windows.Forms.NumericUpDown
		Me.lbl98 = New System.Windows.Forms.NumericUpDown
		Me.lbl85 = New System.Windows.Forms.NumericUpDown
		Me.lbl73 = New System.Windows.Forms.NumericUpDown
		Me.lbl62 = New System.Windows.Forms.NumericUpDown
		Me.lbl52 = New System.Windows.Forms.NumericUpDown
		Me.lbl43 = New System.Windows.Forms.NumericUpDown
		Me.lbl35 = New System.Windows.Forms.NumericUpDown
		Me.lbl111 = New System.Windows.Forms.NumericUpDown
		Me.lbl97 = New System.Windows.Forms.NumericUpDown
		Me.lbl84 = New System.Windows.Forms.NumericUpDown
		Me.lbl72 = New System.Windows.Forms.NumericUpDown
		Me.lbl61 = New System.Windows.Forms.NumericUpDown
		Me.lbl51 = New System.Windows.Forms.NumericUpDown
		Me.lbl42 = New System.Windows.Forms.NumericUpDown
		Me.lbl34 = New System.Windows.Forms.NumericUpDown
		Me.lbl27 = New System.Windows.Forms.NumericUpDown
		Me.lbl110 = New System.Windows.Forms.NumericUpDown
		Me.lbl96 = New System.Windows.Forms.NumericUpDown
		Me.lbl83 = New System.Windows.Forms.NumericUpDown
		Me.lbl71 = New System.Windows.Forms.NumericUpDown
		Me.lbl60 = New System.Windows.Forms.NumericUpDown
		Me.lbl50 = New System.Windows.Forms.NumericUpDown
		Me.lbl41 = New System.Windows.Forms.NumericUpDown
		Me.lbl33 = New System.Windows.Forms.NumericUpDown
		Me.lbl26 = New System.Windows.Forms.NumericUpDown
		Me.lbl20 = New System.Windows.Forms.NumericUpDown
		Me.lbl109 = New System.Windows.Forms.NumericUpDown
		Me.lbl95 = New System.Windows.Forms.NumericUpDown
		Me.lbl82 = New System.Windows.Forms.NumericUpDown
		Me.lbl70 = New System.Windows.Forms.NumericUpDown
		Me.lbl59 = New System.Windows.Forms.NumericUpDown
		Me.lbl49 = New System.Windows.Forms.NumericUpDown
		Me.lbl40 = New System.Windows.Forms.NumericUpDown
		Me.lbl32 = New System.Windows.Forms.NumericUpDown
		Me.lbl25 = New System.Windows.Forms.NumericUpDown
		Me.lbl19 = New System.Windows.Forms.NumericUpDown
		Me.lbl14 = New System.Windows.Forms.NumericUpDown
		Me.lbl108 = New System.Windows.Forms.NumericUpDown
		Me.lbl94 = New System.Windows.Forms.NumericUpDown
		Me.lbl81 = New System.Windows.Forms.NumericUpDown
		Me.lbl69 = New System.Windows.Forms.NumericUpDown
		Me.lbl58 = New System.Windows.Forms.NumericUpDown
		Me.lbl48 = New System.Windows.Forms.NumericUpDown
		Me.lbl39 = New System.Windows.Forms.NumericUpDown
		Me.lbl31 = New System.Windows.Forms.NumericUpDown
		Me.lbl24 = New System.Windows.Forms.NumericUpDown
		Me.lbl18 = New System.Windows.Forms.NumericUpDown
		Me.lbl13 = New System.Windows.Forms.NumericUpDown
		Me.lbl9 = New System.Windows.Forms.NumericUpDown
		Me.lbl107 = New System.Windows.Forms.NumericUpDown
		Me.lbl93 = New System.Windows.Forms.NumericUpDown
		Me.lbl80 = New System.Windows.Forms.NumericUpDown
		Me.lbl68 = New System.Windows.Forms.NumericUpDown
		Me.lbl57 = New System.Windows.Forms.NumericUpDown
		Me.lbl47 = New System.Windows.Forms.NumericUpDown
		Me.lbl38 = New System.Windows.Forms.NumericUpDown
		Me.lbl30 = New System.Windows.Forms.NumericUpDown
		Me.lbl23 = New System.Windows.Forms.NumericUpDown
		Me.lbl17 = New System.Windows.Forms.NumericUpDown
		Me.lbl12 = New System.Windows.Forms.NumericUpDown
		Me.lbl8 = New System.Windows.Forms.NumericUpDown
		Me.lbl5 = New System.Windows.Forms.NumericUpDown
		Me.lbl106 = New System.Windows.Forms.NumericUpDown
		Me.lbl92 = New System.Windows.Forms.NumericUpDown
		Me.lbl79 = New System.Windows.Forms.NumericUpDown
		Me.lbl67 = New System.Windows.Forms.NumericUpDown
		Me.lbl56 = New System.Windows.Forms.NumericUpDown
		Me.lbl46 = New System.Windows.Forms.NumericUpDown
		Me.lbl37 = New System.Windows.Forms.NumericUpDown
		Me.lbl29 = New System.Windows.Forms.NumericUpDown
		Me.lbl22 = New System.Windows.Forms.NumericUpDown
		Me.lbl16 = New System.Windows.Forms.NumericUpDown
		Me.lbl11 = New System.Windows.Forms.NumericUpDown
		Me.lbl7 = New System.Windows.Forms.NumericUpDown
		Me.lbl4 = New System.Windows.Forms.NumericUpDown
		Me.lbl2 = New System.Windows.Forms.NumericUpDown
		Me.lblPlaneta3 = New System.Windows.Forms.Label
		Me.lblPlaneta2 = New System.Windows.Forms.Label
		Me.lblPlaneta1 = New System.Windows.Forms.Label
		Me.lblPlaneta4 = New System.Windows.Forms.Label
		Me.lblPlanety1 = New System.Windows.Forms.Label
		Me.lblPlanety13 = New System.Windows.Forms.Label
		Me.lblPlanety14 = New System.Windows.Forms.Label
		Me.cmdZmien = New System.Windows.Forms.Button
		Me.cmdUsun = New System.Windows.Forms.Button
		Me.cmdDodaj = New System.Windows.Forms.Button
		Me.lblZakres = New System.Windows.Forms.Label
		Me.cboZakres = New System.Windows.Forms.ComboBox
		Me.chkZbiorczy = New System.Windows.Forms.CheckBox
		Me.fraZbiorczy = New System.Windows.Forms.GroupBox
		Me.lblOrb = New System.Windows.Forms.Label
		Me.cmdNiewpisz = New System.Windows.Forms.Button
		Me.cboKolWie = New System.Windows.Forms.ComboBox
		Me.cmdWpisz = New System.Windows.Forms.Button
		Me.optWiersz = New System.Windows.Forms.RadioButton
		Me.lblWpisz = New System.Windows.Forms.NumericUpDown
		Me.optKolumna = New System.Windows.Forms.RadioButton
		Me.optH0 = New System.Windows.Forms.RadioButton
		Me.optH2 = New System.Windows.Forms.RadioButton
		Me.optH1 = New System.Windows.Forms.RadioButton
		Me.optH3 = New System.Windows.Forms.RadioButton
		Me.optH4 = New System.Windows.Forms.RadioButton
		Me.fraAspekty = New System.Windows.Forms.GroupBox
		Me.optA14 = New System.Windows.Forms.RadioButton
		Me.optA13 = New System.Windows.Forms.RadioButton
		Me.optA12 = New System.Windows.Forms.RadioButton
		Me.optA11 = New System.Windows.Forms.RadioButton
		Me.optA10 = New System.Windows.Forms.RadioButton
		Me.optA9 = New System.Windows.Forms.RadioButton
		Me.optA8 = New System.Windows.Forms.RadioButton
		Me.optA7 = New System.Windows.Forms.RadioButton
		Me.optA6 = New System.Windows.Forms.RadioButton
		Me.optA5 = New System.Windows.Forms.RadioButton
		Me.optA4 = New System.Windows.Forms.RadioButton
		Me.optA3 = New System.Windows.Forms.RadioButton
		Me.optA2 = New System.Windows.Forms.RadioButton
		Me.optA1 = New System.Windows.Forms.RadioButton
		Me.optA0 = New System.Windows.Forms.RadioButton
		Me.cmdOK = New System.Windows.Forms.Button
		Me.cmdAnuluj = New System.Windows.Forms.Button
		Me.cmdZapisz = New System.Windows.Forms.Button
		Me.lblDom = New System.Windows.Forms.NumericUpDown
		Me.lblProcent1 = New System.Windows.Forms.Label
		Me.lblProcent2 = New System.Windows.Forms.Label
		Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
		Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog
		Me.lblDomy = New System.Windows.Forms.Label
		CType(Me.lbl0, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.lbl1, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.lbl3, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.lbl6, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.lbl10, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.lbl15, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.lbl21, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.lbl28, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.lbl45, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.lbl55, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.lbl36, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.lbl66, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.lbl78, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.lbl91, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.lbl105, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.lbl120, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.lbl121, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.lbl122, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.lbl123, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.lbl124, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.lbl127, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.lbl125, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.lbl126, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.NumericUpDown24, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.lbl128, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.lbl129, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.lbl130, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.lbl131, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.lbl132, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.lbl133, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.fraPlanety.SuspendLayout()
		CType(Me.lbl152, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.lbl151, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.lbl150, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.lbl149, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.lbl136, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.lbl137, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.lbl138, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.lbl139, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.lbl140, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.lbl141, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.lbl148, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.lbl142, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.lbl147, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.lbl143, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.lbl146, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.lbl144, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.lbl145, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.lbl135, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.lbl119, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.lbl134, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.lbl118, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.lbl104, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.lbl117, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.lbl103, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.lbl90, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.lbl116, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.lbl102, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.lbl89, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.lbl77, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.lbl115, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.lbl101, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.lbl88, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.lbl76, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.lbl65, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.lbl114, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.lbl100, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.lbl87, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.lbl75, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.lbl64, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.lbl54, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.lbl113, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.lbl99, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.lbl86, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.lbl74, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.lbl63, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.lbl53, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.lbl44, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.lbl112, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.lbl98, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.lbl85, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.lbl73, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.lbl62, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.lbl52, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.lbl43, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.lbl35, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.lbl111, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.lbl97, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.lbl84, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.lbl72, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.lbl61, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.lbl51, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.lbl42, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.lbl34, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.lbl27, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.lbl110, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.lbl96, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.lbl83, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.lbl71, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.lbl60, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.lbl50, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.lbl41, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.lbl33, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.lbl26, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.lbl20, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.lbl109, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.lbl95, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.lbl82, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.lbl70, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.lbl59, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.lbl49, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.lbl40, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.lbl32, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.lbl25, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.lbl19, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.lbl14, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.lbl108, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.lbl94, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.lbl81, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.lbl69, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.lbl58, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.lbl48, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.lbl39, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.lbl31, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.lbl24, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.lbl18, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.lbl13, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.lbl9, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.lbl107, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.lbl93, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.lbl80, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.lbl68, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.lbl57, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.lbl47, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.lbl38, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.lbl30, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.lbl23, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.lbl17, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.lbl12, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.lbl8, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.lbl5, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.lbl106, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.lbl92, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.lbl79, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.lbl67, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.lbl56, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.lbl46, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.lbl37, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.lbl29, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.lbl22, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.lbl16, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.lbl11, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.lbl7, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.lbl4, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.lbl2, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.fraZbiorczy.SuspendLayout()
		CType(Me.lblWpisz, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.fraAspekty.SuspendLayout()
		CType(Me.lblDom, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.SuspendLayout()
		'
		'lbl0
		'
		Me.lbl0.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
		Me.lbl0.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lbl0.Location = New System.Drawing.Point(81, 66)
		Me.lbl0.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
		Me.lbl0.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
		Me.lbl0.Name = "lbl0"
		Me.lbl0.Size = New System.Drawing.Size(40, 25)
		Me.lbl0.TabIndex = 0
		Me.lbl0.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		'
		'lbl1
		'
		Me.lbl1.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
		Me.lbl1.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lbl1.Location = New System.Drawing.Point(81, 92)
		Me.lbl1.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
		Me.lbl1.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
		Me.lbl1.Name = "lbl1"
		Me.lbl1.Size = New System.Drawing.Size(40, 25)
		Me.lbl1.TabIndex = 1
		Me.lbl1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		'
		'lbl3
		'
		Me.lbl3.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
		Me.lbl3.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
		Me.lbl3.Location = New System.Drawing.Point(81, 118)
		Me.lbl3.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
		Me.lbl3.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
		Me.lbl3.Name = "lbl3"
		Me.lbl3.Size = New System.Drawing.Size(40, 25)
		Me.lbl3.TabIndex = 2
		Me.lbl3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		'
		'lbl6
		'
		Me.lbl6.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
		Me.lbl6.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lbl6.Location = New System.Drawing.Point(81, 144)
		Me.lbl6.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
		Me.lbl6.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
		Me.lbl6.Name = "lbl6"
		Me.lbl6.Size = New System.Drawing.Size(40, 25)
		Me.lbl6.TabIndex = 3
		Me.lbl6.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		'
		'lbl10
		'
		Me.lbl10.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
		Me.lbl10.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
		Me.lbl10.Location = New System.Drawing.Point(81, 170)
		Me.lbl10.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
		Me.lbl10.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
		Me.lbl10.Name = "lbl10"
		Me.lbl10.Size = New System.Drawing.Size(40, 25)
		Me.lbl10.TabIndex = 4
		Me.lbl10.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		'
		'lbl15
		'
		Me.lbl15.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
		Me.lbl15.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lbl15.Location = New System.Drawing.Point(81, 196)
		Me.lbl15.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
		Me.lbl15.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
		Me.lbl15.Name = "lbl15"
		Me.lbl15.Size = New System.Drawing.Size(40, 25)
		Me.lbl15.TabIndex = 5
		Me.lbl15.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		'
		'lbl21
		'
		Me.lbl21.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
		Me.lbl21.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
		Me.lbl21.Location = New System.Drawing.Point(81, 222)
		Me.lbl21.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
		Me.lbl21.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
		Me.lbl21.Name = "lbl21"
		Me.lbl21.Size = New System.Drawing.Size(40, 25)
		Me.lbl21.TabIndex = 6
		Me.lbl21.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		'
		'lbl28
		'
		Me.lbl28.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
		Me.lbl28.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
		Me.lbl28.Location = New System.Drawing.Point(81, 248)
		Me.lbl28.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
		Me.lbl28.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
		Me.lbl28.Name = "lbl28"
		Me.lbl28.Size = New System.Drawing.Size(40, 25)
		Me.lbl28.TabIndex = 7
		Me.lbl28.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		'
		'lbl45
		'
		Me.lbl45.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
		Me.lbl45.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
		Me.lbl45.Location = New System.Drawing.Point(81, 300)
		Me.lbl45.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
		Me.lbl45.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
		Me.lbl45.Name = "lbl45"
		Me.lbl45.Size = New System.Drawing.Size(40, 25)
		Me.lbl45.TabIndex = 8
		Me.lbl45.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		'
		'lbl55
		'
		Me.lbl55.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
		Me.lbl55.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lbl55.Location = New System.Drawing.Point(81, 326)
		Me.lbl55.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
		Me.lbl55.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
		Me.lbl55.Name = "lbl55"
		Me.lbl55.Size = New System.Drawing.Size(40, 25)
		Me.lbl55.TabIndex = 9
		Me.lbl55.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		'
		'lbl36
		'
		Me.lbl36.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
		Me.lbl36.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
		Me.lbl36.Location = New System.Drawing.Point(81, 274)
		Me.lbl36.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
		Me.lbl36.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
		Me.lbl36.Name = "lbl36"
		Me.lbl36.Size = New System.Drawing.Size(40, 25)
		Me.lbl36.TabIndex = 10
		Me.lbl36.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		'
		'lbl66
		'
		Me.lbl66.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
		Me.lbl66.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
		Me.lbl66.Location = New System.Drawing.Point(81, 352)
		Me.lbl66.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
		Me.lbl66.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
		Me.lbl66.Name = "lbl66"
		Me.lbl66.Size = New System.Drawing.Size(40, 25)
		Me.lbl66.TabIndex = 10
		Me.lbl66.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		'
		'lbl78
		'
		Me.lbl78.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
		Me.lbl78.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
		Me.lbl78.Location = New System.Drawing.Point(81, 378)
		Me.lbl78.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
		Me.lbl78.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
		Me.lbl78.Name = "lbl78"
		Me.lbl78.Size = New System.Drawing.Size(40, 25)
		Me.lbl78.TabIndex = 11
		Me.lbl78.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		'
		'lbl91
		'
		Me.lbl91.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
		Me.lbl91.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
		Me.lbl91.Location = New System.Drawing.Point(81, 404)
		Me.lbl91.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
		Me.lbl91.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
		Me.lbl91.Name = "lbl91"
		Me.lbl91.Size = New System.Drawing.Size(40, 25)
		Me.lbl91.TabIndex = 12
		Me.lbl91.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		'
		'lbl105
		'
		Me.lbl105.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
		Me.lbl105.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
		Me.lbl105.Location = New System.Drawing.Point(81, 430)
		Me.lbl105.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
		Me.lbl105.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
		Me.lbl105.Name = "lbl105"
		Me.lbl105.Size = New System.Drawing.Size(40, 25)
		Me.lbl105.TabIndex = 13
		Me.lbl105.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		'
		'lbl120
		'
		Me.lbl120.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
		Me.lbl120.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
		Me.lbl120.Location = New System.Drawing.Point(81, 456)
		Me.lbl120.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
		Me.lbl120.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
		Me.lbl120.Name = "lbl120"
		Me.lbl120.Size = New System.Drawing.Size(40, 25)
		Me.lbl120.TabIndex = 14
		Me.lbl120.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		'
		'lbl121
		'
		Me.lbl121.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
		Me.lbl121.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
		Me.lbl121.Location = New System.Drawing.Point(122, 456)
		Me.lbl121.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
		Me.lbl121.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
		Me.lbl121.Name = "lbl121"
		Me.lbl121.Size = New System.Drawing.Size(40, 25)
		Me.lbl121.TabIndex = 15
		Me.lbl121.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		'
		'lbl122
		'
		Me.lbl122.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
		Me.lbl122.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
		Me.lbl122.Location = New System.Drawing.Point(163, 456)
		Me.lbl122.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
		Me.lbl122.Name = "lbl122"
		Me.lbl122.Size = New System.Drawing.Size(40, 25)
		Me.lbl122.TabIndex = 16
		Me.lbl122.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		'
		'lbl123
		'
		Me.lbl123.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
		Me.lbl123.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
		Me.lbl123.Location = New System.Drawing.Point(204, 456)
		Me.lbl123.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
		Me.lbl123.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
		Me.lbl123.Name = "lbl123"
		Me.lbl123.Size = New System.Drawing.Size(40, 25)
		Me.lbl123.TabIndex = 17
		Me.lbl123.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		'
		'lbl124
		'
		Me.lbl124.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
		Me.lbl124.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
		Me.lbl124.Location = New System.Drawing.Point(245, 456)
		Me.lbl124.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
		Me.lbl124.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
		Me.lbl124.Name = "lbl124"
		Me.lbl124.Size = New System.Drawing.Size(40, 25)
		Me.lbl124.TabIndex = 18
		Me.lbl124.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		'
		'lbl127
		'
		Me.lbl127.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
		Me.lbl127.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
		Me.lbl127.Location = New System.Drawing.Point(368, 456)
		Me.lbl127.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
		Me.lbl127.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
		Me.lbl127.Name = "lbl127"
		Me.lbl127.Size = New System.Drawing.Size(40, 25)
		Me.lbl127.TabIndex = 19
		Me.lbl127.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		'
		'lbl125
		'
		Me.lbl125.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
		Me.lbl125.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
		Me.lbl125.Location = New System.Drawing.Point(286, 456)
		Me.lbl125.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
		Me.lbl125.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
		Me.lbl125.Name = "lbl125"
		Me.lbl125.Size = New System.Drawing.Size(40, 25)
		Me.lbl125.TabIndex = 19
		Me.lbl125.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		'
		'lbl126
		'
		Me.lbl126.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
		Me.lbl126.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
		Me.lbl126.Location = New System.Drawing.Point(327, 456)
		Me.lbl126.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
		Me.lbl126.Name = "lbl126"
		Me.lbl126.Size = New System.Drawing.Size(40, 25)
		Me.lbl126.TabIndex = 20
		Me.lbl126.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		'
		'NumericUpDown24
		'
		Me.NumericUpDown24.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
		Me.NumericUpDown24.Location = New System.Drawing.Point(3762, 404)
		Me.NumericUpDown24.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
		Me.NumericUpDown24.Name = "NumericUpDown24"
		Me.NumericUpDown24.Size = New System.Drawing.Size(31, 22)
		Me.NumericUpDown24.TabIndex = 21
		'
		'lbl128
		'
		Me.lbl128.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
		Me.lbl128.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
		Me.lbl128.Location = New System.Drawing.Point(409, 456)
		Me.lbl128.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
		Me.lbl128.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
		Me.lbl128.Name = "lbl128"
		Me.lbl128.Size = New System.Drawing.Size(40, 25)
		Me.lbl128.TabIndex = 22
		Me.lbl128.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		'
		'lbl129
		'
		Me.lbl129.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
		Me.lbl129.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
		Me.lbl129.Location = New System.Drawing.Point(450, 456)
		Me.lbl129.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
		Me.lbl129.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
		Me.lbl129.Name = "lbl129"
		Me.lbl129.Size = New System.Drawing.Size(40, 25)
		Me.lbl129.TabIndex = 23
		Me.lbl129.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		'
		'lbl130
		'
		Me.lbl130.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
		Me.lbl130.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
		Me.lbl130.Location = New System.Drawing.Point(491, 456)
		Me.lbl130.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
		Me.lbl130.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
		Me.lbl130.Name = "lbl130"
		Me.lbl130.Size = New System.Drawing.Size(40, 25)
		Me.lbl130.TabIndex = 24
		Me.lbl130.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		'
		'lbl131
		'
		Me.lbl131.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
		Me.lbl131.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
		Me.lbl131.Location = New System.Drawing.Point(532, 456)
		Me.lbl131.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
		Me.lbl131.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
		Me.lbl131.Name = "lbl131"
		Me.lbl131.Size = New System.Drawing.Size(40, 25)
		Me.lbl131.TabIndex = 25
		Me.lbl131.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		'
		'lbl132
		'
		Me.lbl132.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
		Me.lbl132.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
		Me.lbl132.Location = New System.Drawing.Point(573, 456)
		Me.lbl132.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
		Me.lbl132.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
		Me.lbl132.Name = "lbl132"
		Me.lbl132.Size = New System.Drawing.Size(40, 25)
		Me.lbl132.TabIndex = 26
		Me.lbl132.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		'
		'lbl133
		'
		Me.lbl133.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
		Me.lbl133.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
		Me.lbl133.Location = New System.Drawing.Point(614, 456)
		Me.lbl133.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
		Me.lbl133.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
		Me.lbl133.Name = "lbl133"
		Me.lbl133.Size = New System.Drawing.Size(40, 25)
		Me.lbl133.TabIndex = 27
		Me.lbl133.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		'
		'fraPlanety
		'
		Me.fraPlanety.BackColor = System.Drawing.Color.Transparent
		Me.fraPlanety.Controls.Add(Me.lblPlaneta13)
		Me.fraPlanety.Controls.Add(Me.lbl152)
		Me.fraPlanety.Controls.Add(Me.lblPlaneta17)
		Me.fraPlanety.Controls.Add(Me.lblPlaneta26)
		Me.fraPlanety.Controls.Add(Me.lblPlaneta0)
		Me.fraPlanety.Controls.Add(Me.lblPlaneta19)
		Me.fraPlanety.Controls.Add(Me.lblPlaneta24)
		Me.fraPlanety.Controls.Add(Me.lblPlaneta25)
		Me.fraPlanety.Controls.Add(Me.lblDom12)
		Me.fraPlanety.Controls.Add(Me.lblDom3)
		Me.fraPlanety.Controls.Add(Me.lblDom11)
		Me.fraPlanety.Controls.Add(Me.lblPlaneta18)
		Me.fraPlanety.Controls.Add(Me.lbl151)
		Me.fraPlanety.Controls.Add(Me.lbl150)
		Me.fraPlanety.Controls.Add(Me.lbl149)
		Me.fraPlanety.Controls.Add(Me.lblDom2)
		Me.fraPlanety.Controls.Add(Me.lblPlanety16)
		Me.fraPlanety.Controls.Add(Me.lblPlanety15)
		Me.fraPlanety.Controls.Add(Me.lblPlanety8)
		Me.fraPlanety.Controls.Add(Me.lblPlanety12)
		Me.fraPlanety.Controls.Add(Me.lblPlanety11)
		Me.fraPlanety.Controls.Add(Me.lblPlanety10)
		Me.fraPlanety.Controls.Add(Me.lblPlanety9)
		Me.fraPlanety.Controls.Add(Me.lblPlanety7)
		Me.fraPlanety.Controls.Add(Me.lblPlanety6)
		Me.fraPlanety.Controls.Add(Me.lblPlanety5)
		Me.fraPlanety.Controls.Add(Me.lblPlanety4)
		Me.fraPlanety.Controls.Add(Me.lblPlanety3)
		Me.fraPlanety.Controls.Add(Me.lbl136)
		Me.fraPlanety.Controls.Add(Me.lblPlanety17)
		Me.fraPlanety.Controls.Add(Me.lbl137)
		Me.fraPlanety.Controls.Add(Me.lblPlanety2)
		Me.fraPlanety.Controls.Add(Me.lblPlaneta14)
		Me.fraPlanety.Controls.Add(Me.lbl138)
		Me.fraPlanety.Controls.Add(Me.lbl139)
		Me.fraPlanety.Controls.Add(Me.lblPlaneta16)
		Me.fraPlanety.Controls.Add(Me.lbl140)
		Me.fraPlanety.Controls.Add(Me.lblPlaneta15)
		Me.fraPlanety.Controls.Add(Me.lblPlaneta12)
		Me.fraPlanety.Controls.Add(Me.lbl141)
		Me.fraPlanety.Controls.Add(Me.lblPlaneta11)
		Me.fraPlanety.Controls.Add(Me.lbl148)
		Me.fraPlanety.Controls.Add(Me.lblPlaneta10)
		Me.fraPlanety.Controls.Add(Me.lbl142)
		Me.fraPlanety.Controls.Add(Me.lblPlaneta9)
		Me.fraPlanety.Controls.Add(Me.lbl147)
		Me.fraPlanety.Controls.Add(Me.lblPlaneta8)
		Me.fraPlanety.Controls.Add(Me.lbl143)
		Me.fraPlanety.Controls.Add(Me.lblPlaneta7)
		Me.fraPlanety.Controls.Add(Me.lbl146)
		Me.fraPlanety.Controls.Add(Me.lblPlaneta6)
		Me.fraPlanety.Controls.Add(Me.lbl144)
		Me.fraPlanety.Controls.Add(Me.lblPlaneta5)
		Me.fraPlanety.Controls.Add(Me.lbl145)
		Me.fraPlanety.Controls.Add(Me.lbl135)
		Me.fraPlanety.Controls.Add(Me.lbl119)
		Me.fraPlanety.Controls.Add(Me.lbl134)
		Me.fraPlanety.Controls.Add(Me.lbl118)
		Me.fraPlanety.Controls.Add(Me.lbl104)
		Me.fraPlanety.Controls.Add(Me.lbl117)
		Me.fraPlanety.Controls.Add(Me.lbl103)
		Me.fraPlanety.Controls.Add(Me.lbl90)
		Me.fraPlanety.Controls.Add(Me.lbl116)
		Me.fraPlanety.Controls.Add(Me.lbl102)
		Me.fraPlanety.Controls.Add(Me.lbl89)
		Me.fraPlanety.Controls.Add(Me.lbl77)
		Me.fraPlanety.Controls.Add(Me.lbl115)
		Me.fraPlanety.Controls.Add(Me.lbl101)
		Me.fraPlanety.Controls.Add(Me.lbl88)
		Me.fraPlanety.Controls.Add(Me.lbl76)
		Me.fraPlanety.Controls.Add(Me.lbl65)
		Me.fraPlanety.Controls.Add(Me.lbl114)
		Me.fraPlanety.Controls.Add(Me.lbl100)
		Me.InitializeComponentPart2()
		Me.InitializeComponentPart3()
		Me.InitializeComponentPart4()
		Me.InitializeComponentPart5()
	End Sub
#End Region
End Class
