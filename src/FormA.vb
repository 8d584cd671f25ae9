' Defines the main window: state fields for a rotated 3-D view, the control and menu declarations,
' a shared default instance, and the program entry point. Main creates the first FormA and runs
' it. The constructor registers that first instance as the default. Later, DefInstance returns
' that form, or builds a new one once it is missing or disposed.
Option Strict Off
Option Explicit On
Friend Partial Class FormA
	Inherits System.Windows.Forms.Form
	
	Private dist As Double
	Private sup As Short
	''' <summary>
	''' The upper bound is 9000, so the array holds 9001 Int64 values, indexed 0 through 9000.
	''' </summary>
	Private inputdata(9000) As Int64
	Private filesize As Int64
	Private direction As Double
	''' <summary>
	''' The value differs from Math.PI only past the fourteenth decimal place.
	''' </summary>
	Private Const pi As Double = 3.14159265358979
	Private bank As Double
	Private slope As Double
	Private description As String
	Private type1 As Integer
	Private gridsize As Integer
	Private res As Double
	Private x As Double
	Private y As Double
	Private z As Double
	Private midx As Integer 'width of picture1/2
	Private midy As Integer 'height of picture1/2
	Private scaler As Integer 'the size of the track
	Private y2 As Double 'rotated positions
	Private x2 As Double 'rotated positions
	Private z2 As Double 'rotated positions

#Region "Windows Form Designer generated code"
	''' <summary>
	''' A new form becomes the shared default only when none exists yet. That happens in two cases:
	''' DefInstance is building it with the flag set, or FormA declares the entry point. Because
	''' Main is in this class, the form Main starts becomes the default.
	''' </summary>
	Public Sub New()
		MyBase.New()
		If m_vb6FormDefInstance Is Nothing Then
			If m_InitializingDefInstance Then
				m_vb6FormDefInstance = Me
			Else
				' Any exception from the entry-point lookup is swallowed, and no default instance
				' is set.
				Try
					'For the start-up form, the first instance created is the default instance.
					If System.Reflection.Assembly.GetExecutingAssembly.EntryPoint.DeclaringType Is Me.GetType Then
						m_vb6FormDefInstance = Me
					End If
				Catch
				End Try
			End If
		End If
		InitializeComponent()
	End Sub
	''' <summary>
	''' The component container is released only on an explicit Dispose (Disposing True). The base
	''' class is always called.
	''' </summary>
	Protected Overrides Sub Dispose(ByVal Disposing As Boolean)
		If Disposing Then
			If Not components Is Nothing Then
				components.Dispose()
			End If
		End If
		MyBase.Dispose(Disposing)
	End Sub
	Public WithEvents mnuOptions As System.Windows.Forms.MenuItem
	Public WithEvents mnute As System.Windows.Forms.MenuItem
	Public WithEvents spacer1 As System.Windows.Forms.MenuItem
	Public WithEvents render As System.Windows.Forms.MenuItem
	Public WithEvents mnuRD As System.Windows.Forms.MenuItem
	Public WithEvents mnuFile As System.Windows.Forms.MenuItem
	Public WithEvents mnuExit As System.Windows.Forms.MenuItem
	Public WithEvents _sep_0 As System.Windows.Forms.MenuItem
	Public WithEvents mnuopen As System.Windows.Forms.MenuItem
	Public WithEvents sep As Microsoft.VisualBasic.Compatibility.VB6.MenuItemArray
	Public WithEvents Check1 As System.Windows.Forms.CheckBox
	Public WithEvents HScroll4 As System.Windows.Forms.HScrollBar
	Public WithEvents Label1 As System.Windows.Forms.Label
	Public WithEvents HScroll3 As System.Windows.Forms.HScrollBar
	Public WithEvents HScroll2 As System.Windows.Forms.HScrollBar
	Public WithEvents Label5 As System.Windows.Forms.Label
	Public WithEvents VScroll2 As System.Windows.Forms.VScrollBar
	Public WithEvents Label6 As System.Windows.Forms.Label
	Public WithEvents chkLift As System.Windows.Forms.CheckBox
	Public WithEvents chkInv As System.Windows.Forms.CheckBox
	Public WithEvents Label7 As System.Windows.Forms.Label
	Public WithEvents chkcolor1 As System.Windows.Forms.CheckBox
	Public WithEvents chkcol2 As System.Windows.Forms.CheckBox
	Public WithEvents Zoom As System.Windows.Forms.Label
	Public WithEvents txtboost As System.Windows.Forms.TextBox
	Public WithEvents CommonDialog1 As AxMSComDlg.AxCommonDialog
	Public WithEvents UpDown1 As System.Windows.Forms.Label
	Public WithEvents Label2 As System.Windows.Forms.Label
	Public WithEvents Label3 As System.Windows.Forms.Label
	Public WithEvents List1 As System.Windows.Forms.ListBox
	Public WithEvents lblType As System.Windows.Forms.Label
	Public WithEvents Label4 As System.Windows.Forms.Label
	Public WithEvents Picture3 As System.Windows.Forms.Panel
	Public WithEvents lblind As System.Windows.Forms.Label
	Public WithEvents Frame1 As System.Windows.Forms.GroupBox
	Public WithEvents Picture2 As System.Windows.Forms.Panel
	Public WithEvents Command1 As System.Windows.Forms.Button
	Public WithEvents HScroll1 As System.Windows.Forms.HScrollBar
	Public WithEvents VScroll1 As System.Windows.Forms.VScrollBar
	Public WithEvents Picture1 As System.Windows.Forms.PictureBox
	Public WithEvents Command3 As System.Windows.Forms.Button
	Public WithEvents List2 As System.Windows.Forms.ListBox
	Public WithEvents Command5 As System.Windows.Forms.Button
	Public WithEvents Command2 As System.Windows.Forms.Button
	Public WithEvents Command4 As System.Windows.Forms.Button
	Public WithEvents Option2 As System.Windows.Forms.RadioButton
	Public WithEvents Option1 As System.Windows.Forms.RadioButton
	Public ToolTip1 As System.Windows.Forms.ToolTip
	Public MainMenu1 As System.Windows.Forms.MainMenu
	Dim components As System.ComponentModel.IContainer
#End Region 
	
	''' <summary>
	''' The instance and the flag are shared, so every caller of DefInstance sees the same form.
	''' </summary>
	Private Shared m_vb6FormDefInstance As FormA
	Private Shared m_InitializingDefInstance As Boolean
	''' <summary>
	''' Windows Forms needs a single-threaded apartment for its COM-based parts, such as the ActiveX
	''' CommonDialog1.
	''' </summary>
	<System.STAThread()> _
	Public Shared Sub Main()
		System.Windows.Forms.Application.Run(New FormA())
	End Sub
	Public Shared Property DefInstance() As FormA
		Get
			' Example: the user closes the form, which disposes it. The next read then builds a
			' fresh FormA, so its field values start over.
			If m_vb6FormDefInstance Is Nothing OrElse m_vb6FormDefInstance.IsDisposed Then
				' The flag tells the constructor to register itself. The getter then stores the
				' new form again anyway.
				m_InitializingDefInstance = True
				m_vb6FormDefInstance = New FormA()
				m_InitializingDefInstance = False
			End If
			DefInstance = m_vb6FormDefInstance
		End Get
		Set(ByVal Value As FormA)
			' The previous form is replaced but not disposed. Setting Nothing makes the next Get
			' create a new form.
			m_vb6FormDefInstance = Value
		End Set
	End Property
End Class
