<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMR
    Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
    <System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
        MyBase.New()
        'This call is required by the Windows Form Designer.
        InitializeComponent()
    End Sub
    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> Protected Overrides Sub Dispose(ByVal disposing As Boolean)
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
    Public WithEvents cmdExit As System.Windows.Forms.Button
    Public WithEvents cmdOK As System.Windows.Forms.Button
    Friend WithEvents Kalendarz As System.Windows.Forms.MonthCalendar
    Friend WithEvents Data As System.Windows.Forms.DateTimePicker
    Friend WithEvents chkKalendarz As System.Windows.Forms.CheckBox
    Public WithEvents cmdCzasZegarowy As System.Windows.Forms.Button
    Public WithEvents lblDataGreg As System.Windows.Forms.Label
    Public WithEvents lblData As System.Windows.Forms.Label
    Friend WithEvents lblEfemerydalny As System.Windows.Forms.Label
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.cmdExit = New System.Windows.Forms.Button()
        Me.cmdOK = New System.Windows.Forms.Button()
        Me.Kalendarz = New System.Windows.Forms.MonthCalendar()
        Me.Data = New System.Windows.Forms.DateTimePicker()
        Me.chkKalendarz = New System.Windows.Forms.CheckBox()
        Me.cmdCzasZegarowy = New System.Windows.Forms.Button()
        Me.lblDataGreg = New System.Windows.Forms.Label()
        Me.lblData = New System.Windows.Forms.Label()
        Me.lblEfemerydalny = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'cmdExit
        '
        Me.cmdExit.BackColor = System.Drawing.SystemColors.Control
        Me.cmdExit.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdExit.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdExit.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.cmdExit.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.cmdExit.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdExit.Location = New System.Drawing.Point(88, 610)
        Me.cmdExit.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.cmdExit.Name = "cmdExit"
        Me.cmdExit.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdExit.Size = New System.Drawing.Size(80, 31)
        Me.cmdExit.TabIndex = 143
        Me.cmdExit.Text = "Anuluj"
        Me.cmdExit.UseVisualStyleBackColor = False
        '
        'cmdOK
        '
        Me.cmdOK.BackColor = System.Drawing.SystemColors.Control
        Me.cmdOK.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdOK.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdOK.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.cmdOK.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.cmdOK.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdOK.Location = New System.Drawing.Point(822, 610)
        Me.cmdOK.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.cmdOK.Name = "cmdOK"
        Me.cmdOK.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdOK.Size = New System.Drawing.Size(80, 31)
        Me.cmdOK.TabIndex = 144
        Me.cmdOK.Text = "OK"
        Me.cmdOK.UseVisualStyleBackColor = False
        '
        'Kalendarz
        '
        Me.Kalendarz.BackColor = System.Drawing.SystemColors.Window
        Me.Kalendarz.CalendarDimensions = New System.Drawing.Size(3, 3)
        Me.Kalendarz.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Kalendarz.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Kalendarz.Location = New System.Drawing.Point(88, 120)
        Me.Kalendarz.Margin = New System.Windows.Forms.Padding(0)
        Me.Kalendarz.MaxSelectionCount = 1
        Me.Kalendarz.Name = "Kalendarz"
        Me.Kalendarz.TabIndex = 145
        '
        'Data
        '
        Me.Data.CalendarFont = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Data.CustomFormat = "  yyyy"
        Me.Data.Font = New System.Drawing.Font("Arial", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Data.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.Data.Location = New System.Drawing.Point(419, 67)
        Me.Data.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.Data.Name = "Data"
        Me.Data.ShowUpDown = True
        Me.Data.Size = New System.Drawing.Size(88, 32)
        Me.Data.TabIndex = 166
        '
        'chkKalendarz
        '
        Me.chkKalendarz.AutoSize = True
        Me.chkKalendarz.BackColor = System.Drawing.Color.Transparent
        Me.chkKalendarz.Checked = True
        Me.chkKalendarz.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkKalendarz.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.chkKalendarz.ForeColor = System.Drawing.Color.White
        Me.chkKalendarz.Location = New System.Drawing.Point(720, 77)
        Me.chkKalendarz.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.chkKalendarz.Name = "chkKalendarz"
        Me.chkKalendarz.Size = New System.Drawing.Size(183, 22)
        Me.chkKalendarz.TabIndex = 168
        Me.chkKalendarz.Text = "kalendarz 1753 - 9998"
        Me.chkKalendarz.UseVisualStyleBackColor = False
        '
        'cmdCzasZegarowy
        '
        Me.cmdCzasZegarowy.BackColor = System.Drawing.SystemColors.Control
        Me.cmdCzasZegarowy.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdCzasZegarowy.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdCzasZegarowy.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.cmdCzasZegarowy.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.cmdCzasZegarowy.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdCzasZegarowy.Location = New System.Drawing.Point(88, 47)
        Me.cmdCzasZegarowy.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.cmdCzasZegarowy.Name = "cmdCzasZegarowy"
        Me.cmdCzasZegarowy.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdCzasZegarowy.Size = New System.Drawing.Size(128, 31)
        Me.cmdCzasZegarowy.TabIndex = 171
        Me.cmdCzasZegarowy.Text = "czas bieżący"
        Me.cmdCzasZegarowy.UseVisualStyleBackColor = False
        '
        'lblDataGreg
        '
        Me.lblDataGreg.BackColor = System.Drawing.Color.Transparent
        Me.lblDataGreg.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblDataGreg.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblDataGreg.ForeColor = System.Drawing.Color.White
        Me.lblDataGreg.Location = New System.Drawing.Point(85, 81)
        Me.lblDataGreg.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblDataGreg.Name = "lblDataGreg"
        Me.lblDataGreg.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblDataGreg.Size = New System.Drawing.Size(142, 18)
        Me.lblDataGreg.TabIndex = 172
        Me.lblDataGreg.Text = "data gregoriańska"
        '
        'lblData
        '
        Me.lblData.BackColor = System.Drawing.Color.Transparent
        Me.lblData.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblData.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblData.ForeColor = System.Drawing.Color.White
        Me.lblData.Location = New System.Drawing.Point(376, 77)
        Me.lblData.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblData.Name = "lblData"
        Me.lblData.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblData.Size = New System.Drawing.Size(39, 18)
        Me.lblData.TabIndex = 174
        Me.lblData.Text = "rok"
        Me.lblData.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblEfemerydalny
        '
        Me.lblEfemerydalny.AutoSize = True
        Me.lblEfemerydalny.BackColor = System.Drawing.Color.Transparent
        Me.lblEfemerydalny.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblEfemerydalny.ForeColor = System.Drawing.Color.White
        Me.lblEfemerydalny.Location = New System.Drawing.Point(218, 614)
        Me.lblEfemerydalny.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblEfemerydalny.Name = "lblEfemerydalny"
        Me.lblEfemerydalny.Size = New System.Drawing.Size(549, 22)
        Me.lblEfemerydalny.TabIndex = 181
        Me.lblEfemerydalny.Text = "Uwaga!  w ustawieniach menu wybrany zosłał czas efemerydalny"
        Me.lblEfemerydalny.Visible = False
        '
        'frmMR
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.BackgroundImage = Global.WindowsApplication.My.Resources.Resources.niebo1
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ClientSize = New System.Drawing.Size(990, 667)
        Me.Controls.Add(Me.lblEfemerydalny)
        Me.Controls.Add(Me.lblDataGreg)
        Me.Controls.Add(Me.cmdCzasZegarowy)
        Me.Controls.Add(Me.chkKalendarz)
        Me.Controls.Add(Me.cmdOK)
        Me.Controls.Add(Me.cmdExit)
        Me.Controls.Add(Me.Data)
        Me.Controls.Add(Me.lblData)
        Me.Controls.Add(Me.Kalendarz)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.Name = "frmMR"
        Me.Text = "MR"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
#End Region 
End Class
