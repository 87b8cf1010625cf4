<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmSymbolFigury
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' InitializeComponent creates every control on the form. Any constructor code that touches a
    ''' picture box, label, tooltip or the exit button must come after this call, or it will meet
    ''' Nothing.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' Managed components are released only when disposing is True. When it is False the
            ' call comes from finalization, and other objects may already be gone. The Nothing
            ' check covers a container that was never created.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' This sits in Finally so the base form still releases its window handle and controls
            ' even if disposing the component container throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' At class level Dim makes these fields Private. This one starts True, while the two below
    ''' start False. Anything that reads them before they are reassigned sees those starting values.
    ''' </summary>
    Dim blokuj As Boolean = True
    Dim skalaFormy As Boolean
    Dim wejscie As Boolean = False

    ' deklaracja tablic kart
    Dim kartaL(93), kartaW(93), kartaT(93), kartaH(93) As Integer
    ''' <summary>
    ''' VB array bounds are upper indices, so each of these five card arrays holds 94 slots, indexed
    ''' 0 to 93. Keep all five bounds equal so that one index refers to the same card in every
    ''' array. This array is Single because its values may be fractional, unlike the four Integer
    ''' arrays.
    ''' </summary>
    Dim kartaF(93) As Single

End Class
