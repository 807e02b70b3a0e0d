' A form closed by its exit button, with a link label that opens a web page. A shared default
' instance is kept, rebuilt on demand after disposal, so code can reach the form without holding
' its own reference.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Friend Class Helpbox
	Inherits System.Windows.Forms.Form
	Dim helpboxObject As New Object
	Private Shared m_vb6FormDefInstance As Helpbox
	Private Shared m_InitializingDefInstance As Boolean

	Public Sub New()
		MyBase.New()
		' Only an empty default slot is filled, either while DefInstance is constructing or when
		' this form's type holds the program entry point.
		If m_vb6FormDefInstance Is Nothing Then
			If m_InitializingDefInstance Then
				m_vb6FormDefInstance = Me
			Else
				' EntryPoint can be Nothing or throw, so any failure just leaves no default.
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

	Public Shared Property DefInstance() As Helpbox
		Get
			' Close disposes the form, so the next access builds a fresh one.
			If m_vb6FormDefInstance Is Nothing OrElse m_vb6FormDefInstance.IsDisposed Then
				' The flag makes the constructor adopt this instance as the default.
				m_InitializingDefInstance = True
				m_vb6FormDefInstance = New Helpbox()
				m_InitializingDefInstance = False
			End If
			DefInstance = m_vb6FormDefInstance
		End Get
		Set(ByVal Value As Helpbox)
			m_vb6FormDefInstance = Value
		End Set
	End Property

	Private Sub exit_Renamed_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles exit_Renamed.Click
		Me.Close()
	End Sub


    Private Sub LinkLabel1_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked

        ' Marked visited before launching, so the link shows as followed.
        LinkLabel1.LinkVisited = True
        System.Diagnostics.Process.Start("http://www.xlibris.com/galenslectures.html")


    End Sub
End Class
