' Designer-managed half of the frmDane form, with no behaviour of its own beyond construction and
' disposal. The constructor builds the base Form and then calls InitializeComponent. Dispose frees
' the component container before the base Form. The class also declares two DateTimePicker
' controls, a check box, a tooltip and form-level state fields.
<Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Friend Class frmDane
	Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
	Public Sub New()
		MyBase.New()
		'This call is required by the Windows Form Designer.
		InitializeComponent()
	End Sub
	'Form overrides dispose to clean up the component list.
	<System.Diagnostics.DebuggerNonUserCode()> Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
		' Finally makes the base Form's Dispose run even if disposing the container throws.
		Try
			' The container is released only on explicit disposal, and only when it exists.
			If Disposing AndAlso components IsNot Nothing Then
				components.Dispose()
			End If
		Finally
			MyBase.Dispose(Disposing)
		End Try
	End Sub
	'Required by the Windows Form Designer
	Private components As System.ComponentModel.IContainer
	Friend WithEvents DzienTygodnia As System.Windows.Forms.DateTimePicker
	Friend WithEvents Data As System.Windows.Forms.DateTimePicker
	Friend WithEvents chkZostaw As System.Windows.Forms.CheckBox
	Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
#End Region 
	Dim dd3 As Byte
	Dim ff3 As Byte
	Dim gg3 As Byte
	Dim mm3 As Byte
	Dim strefazap As String
	Dim tetkazap As String
	Dim tetkamiast As String
	Dim gmtek As Boolean
	'Informacje o miastach, pamięciach oraz osobach
	Dim nom As Byte
	Dim keyascii As Integer
	Dim kontA, kontB, kontC, okinfo As Byte
	Dim sctab As String
  Dim blokwerdatjul As Boolean
  Dim blokMsgBox As Boolean
  Dim result As Integer
  Dim yp As Integer
  ''' <summary>
  ''' kal and blokuj start True; the other Boolean fields start False.
  ''' </summary>
  Dim kal As Boolean = True
  Dim blokDataJul As Boolean
  Dim blokuj As Boolean = True
  Dim wejscie As Boolean = False
  ''' <summary>
  ''' Each of these five arrays has bounds 0 to 81, giving 82 elements.
  ''' </summary>
  Dim kartaL(81) As Integer
  Dim kartaW(81) As Integer
  Dim kartaT(81) As Integer
  Dim kartaH(81) As Integer
  Dim kartaF(81) As Single
  Dim skalaFormy As Boolean
End Class
