' Builds the form through InitializeComponent, releases the designer container on dispose, and
' holds flags and five same-sized arrays for the class's other parts.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmMiastaDMR
    Inherits System.Windows.Forms.Form
#Region " Windows Form Designer generated code "

    Public Sub New()
        InitializeComponent()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Finally makes the base form dispose even if releasing the container throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

#End Region

    'ZMIENNE PRZECHOWUJACE WYMIARY FORMY

    Dim blokujdate As Boolean = True
    Dim blokuj As Boolean = True
    Dim wejscie As Boolean = False

    ''' <summary>
    ''' Bounds are upper indices, so each array spans 0 to 41, giving 42 elements.
    ''' </summary>
    Private kartaL(41) As Integer
    Private kartaW(41) As Integer
    Private kartaT(41) As Integer
    Private kartaH(41) As Integer
    Private kartaF(41) As Single
End Class
