' A form closed by its single button, sharing the same lazily rebuilt default-instance pattern as
' the help form.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Friend Class Instruct
	Inherits System.Windows.Forms.Form
    Dim instructObject As New Object
	Private Shared m_vb6FormDefInstance As Instruct
	Private Shared m_InitializingDefInstance As Boolean

	Public Sub New()
		MyBase.New()
		' The first instance becomes default only during DefInstance construction or when this
		' type declares the entry point.
		If m_vb6FormDefInstance Is Nothing Then
			If m_InitializingDefInstance Then
				m_vb6FormDefInstance = Me
			Else
				' Errors reading the entry point are ignored.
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

	Public Shared Property DefInstance() As Instruct
		Get
			' A missing or disposed default is replaced with a new form.
			If m_vb6FormDefInstance Is Nothing OrElse m_vb6FormDefInstance.IsDisposed Then
				m_InitializingDefInstance = True
				m_vb6FormDefInstance = New Instruct()
				m_InitializingDefInstance = False
			End If
			' Assigning the property name sets the getter's return value.
			DefInstance = m_vb6FormDefInstance
		End Get
		Set(ByVal Value As Instruct)
			m_vb6FormDefInstance = Value
		End Set
	End Property

    ''' <summary>
    ''' Closing disposes this form.
    ''' </summary>
    Private Sub Command1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command1.Click
        Me.Close()
    End Sub
End Class
