' Partial form class that holds an array of 153 NumericUpDown controls, a byte table, two flags
' and five 239-entry arrays, and that builds and disposes the form's designer components.
Partial Public Class frmZakres
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer

    Private lbl As NumericUpDown() = New NumericUpDown() {lbl0, lbl1, lbl2, lbl3, lbl4, lbl5, lbl6, lbl7, lbl8, lbl9, _
        lbl10, lbl11, lbl12, lbl13, lbl14, lbl15, lbl16, lbl17, lbl18, lbl19, _
        lbl20, lbl21, lbl22, lbl23, lbl24, lbl25, lbl26, lbl27, lbl28, lbl29, _
        lbl30, lbl31, lbl32, lbl33, lbl34, lbl35, lbl36, lbl37, lbl38, lbl39, _
        lbl40, lbl41, lbl42, lbl43, lbl44, lbl45, lbl46, lbl47, lbl48, lbl49, _
        lbl50, lbl51, lbl52, lbl53, lbl54, lbl55, lbl56, lbl57, lbl58, lbl59, _
        lbl60, lbl61, lbl62, lbl63, lbl64, lbl65, lbl66, lbl67, lbl68, lbl69, _
        lbl70, lbl71, lbl72, lbl73, lbl74, lbl75, lbl76, lbl77, lbl78, lbl79, _
        lbl80, lbl81, lbl82, lbl83, lbl84, lbl85, lbl86, lbl87, lbl88, lbl89, _
        lbl90, lbl91, lbl92, lbl93, lbl94, lbl95, lbl96, lbl97, lbl98, lbl99, _
        lbl100, lbl101, lbl102, lbl103, lbl104, lbl105, lbl106, lbl107, lbl108, lbl109, _
        lbl110, lbl111, lbl112, lbl113, lbl114, lbl115, lbl116, lbl117, lbl118, lbl119, _
        lbl120, lbl121, lbl122, lbl123, lbl124, lbl125, lbl126, lbl127, lbl128, lbl129, _
        lbl130, lbl131, lbl132, lbl133, lbl134, lbl135, lbl136, lbl137, lbl138, lbl139, _
        lbl140, lbl141, lbl142, lbl143, lbl144, lbl145, lbl146, lbl147, lbl148, lbl149, _
        lbl150, lbl151, lbl152}
    ''' <summary>
    ''' VB upper bounds are inclusive, so this is 5×19×28×28 = 74,480 bytes, all starting at zero.
    ''' </summary>
    Private zaspt(4, 18, 27, 27) As Byte
    Private blokuj As Boolean = True
    Private wejscie As Boolean = False
    ''' <summary>
    ''' Each array has 239 slots, indices 0 through 238, and all four are Integer because As Integer
    ''' applies to every name in the list.
    ''' </summary>
    Private kartaL(238), kartaW(238), kartaT(238), kartaH(238) As Integer
    ''' <summary>
    ''' Same 239-slot size as the Integer arrays above, so one index reaches all five.
    ''' </summary>
    Private kartaF(238) As Single

    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Finally makes the base Form cleanup run even if disposing the component container
        ' throws.
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub
End Class
