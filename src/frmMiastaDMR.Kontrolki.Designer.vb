Partial Class frmMiastaDMR
    Inherits System.Windows.Forms.Form

    Public WithEvents cboTown As System.Windows.Forms.ComboBox
    Public WithEvents txtPanstwo As System.Windows.Forms.TextBox
    Public WithEvents txtMiasto As System.Windows.Forms.TextBox
    Public WithEvents fraMiasto As System.Windows.Forms.GroupBox
    Public WithEvents optZagraniczne As System.Windows.Forms.RadioButton
    Public WithEvents optPolskie As System.Windows.Forms.RadioButton
    Public WithEvents cmdOK As System.Windows.Forms.Button
    Public WithEvents cmdExit As System.Windows.Forms.Button
    Public WithEvents cboMiasta As System.Windows.Forms.ComboBox
    Public WithEvents lblMiasto As System.Windows.Forms.Label
    Public WithEvents lblPanstwo As System.Windows.Forms.Label
    Public WithEvents cmdNoweMiasto As System.Windows.Forms.Button
    Public WithEvents lblData As System.Windows.Forms.Label
    Friend WithEvents DzienTygodnia As System.Windows.Forms.DateTimePicker
    Friend WithEvents Czas As System.Windows.Forms.DateTimePicker
    Public WithEvents cmdCzasZegarowy As System.Windows.Forms.Button
    Public WithEvents lblStrefa As System.Windows.Forms.Label
    Public WithEvents txtCzasStrefowy As System.Windows.Forms.Label
    Public WithEvents txtStrefa As System.Windows.Forms.TextBox
    Public WithEvents chkGMT As System.Windows.Forms.CheckBox
    Public WithEvents chkDomy As System.Windows.Forms.CheckBox
    Friend WithEvents Data As System.Windows.Forms.DateTimePicker
    Friend WithEvents panMiasto As System.Windows.Forms.Panel
    Friend WithEvents txtSzerMinuty As System.Windows.Forms.NumericUpDown
    Friend WithEvents txtSzerStopien As System.Windows.Forms.NumericUpDown
    Public WithEvents txtNS As System.Windows.Forms.TextBox
    Public WithEvents cboTowns As System.Windows.Forms.ComboBox
    Friend WithEvents panData As System.Windows.Forms.Panel
    Friend WithEvents lstStrefy As System.Windows.Forms.ListBox
    Friend WithEvents txtDlugMinuty As System.Windows.Forms.NumericUpDown
    Friend WithEvents txtDlugStopien As System.Windows.Forms.NumericUpDown
    Public WithEvents txtWE As System.Windows.Forms.TextBox
    Public WithEvents lblSepDlugMinuty As System.Windows.Forms.TextBox
    Public WithEvents lblSepDlugStopien As System.Windows.Forms.TextBox
    Public WithEvents lblSzerGeogr As System.Windows.Forms.Label
    Public WithEvents lblSepSzerStopien As System.Windows.Forms.TextBox
    Public WithEvents lblSepSzerMinuty As System.Windows.Forms.TextBox
    Public WithEvents TextBox3 As System.Windows.Forms.TextBox
    Public WithEvents lblDzienTyg As System.Windows.Forms.Label
    Public WithEvents lblDługGeogr As System.Windows.Forms.Label
    Public WithEvents lblCzas As System.Windows.Forms.Label
    Friend WithEvents lblEfemerydalny As System.Windows.Forms.Label
    Friend WithEvents Kalendarz As System.Windows.Forms.MonthCalendar
    Friend WithEvents chkKalendarz As System.Windows.Forms.CheckBox
End Class
