Imports VB = Microsoft.VisualBasic
Partial Public Class Calculator
	Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "
#End Region

End Class
