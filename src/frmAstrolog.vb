' Partial form class holding the form's designer disposal logic, its menu items and Win32 graphics
' interop declarations. GetWindowDC and BitBlt with SRCCOPY can together copy a window's pixels
' into another device context, while GetDeviceCaps reads the desktop resolution.
Imports Microsoft.VisualBasic
Imports System.Drawing.Printing

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmAstrolog
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Try/Finally makes the base class disposal run even if disposing the component container
        ' throws.
        Try
            ' Components are released only on an explicit Dispose call, not during finalization,
            ' and the container stays Nothing when the form holds no components.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets handler methods attach to these menu items through Handles clauses.
    ''' </summary>
    Friend WithEvents mnuKontakt As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuZegar As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuOpis As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuPoKrótszymŁuku As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuOdOsobyStarszej As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuOdOsobyMłodszej As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents imgLupa As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuZacma As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents imgPDF As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuSolariusz As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuKalendarz As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuTranOkres As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuPoprzedni As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuNastepny As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuDoradixu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Demo42ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AStrolog42ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem

    ''' <summary>
    ''' With index 117 or 118, GetDeviceCaps returns the physical desktop height or width in pixels,
    ''' which can differ from the DPI-scaled screen size.
    ''' </summary>
    Private Declare Function GetDeviceCaps Lib "gdi32.dll" (ByVal hdc As IntPtr, ByVal nIndex As Integer) As Integer
    Private Const DESKTOPVERTRES As Integer = 117
    Private Const DESKTOPHORZRES As Integer = 118

    Private resi As Boolean
    Private acti As Boolean
    Private Obraz As Bitmap

    ''' <summary>
    ''' SRCCOPY tells BitBlt to copy source pixels unchanged, without combining them with the
    ''' destination.
    ''' </summary>
    Public Const SRCCOPY As Integer = &HCC0020
    Declare Auto Function BitBlt Lib "gdi32.dll" (ByVal hdcDest As IntPtr, ByVal nXDest As Integer, ByVal nYDest As Integer, ByVal nWidth As Integer, ByVal nHeight As Integer, ByVal hdcSrc As IntPtr, ByVal nXSrc As Integer, ByVal nYSrc As Integer, ByVal dwRop As Integer) As Boolean
    ''' <summary>
    ''' GetWindowDC covers the whole window, title bar and borders included, and Win32 requires the
    ''' handle to be released with ReleaseDC.
    ''' </summary>
    Declare Auto Function GetWindowDC Lib "user32" (ByVal hwnd As IntPtr) As IntPtr

End Class
