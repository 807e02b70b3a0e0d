' Evaluates the normal probability density at x for the given mean and standard deviation, using
' late-bound Object arithmetic that Option Strict Off allows.
Option Strict Off
Option Explicit On
Imports Microsoft.VisualBasic.Compatibility
Partial Public Class Calculator
	Inherits System.Windows.Forms.Form
	
' ----------------------------------The normal curve value--------------------------------------------------
	Public Function normalcurvevalue(ByVal mean As Object, ByVal stddev As Object, ByVal x As Object) As Object
		If stddev <> 0 Then
			normalcurvevalue = (1 / (stddev * 2.5066282746310002)) * Math.Exp(-1 / (2 * stddev ^ 2) * (x - mean) ^ 2)
		Else
			' A zero standard deviation would divide by zero, so 1 is returned instead.
			normalcurvevalue = 1
		End If
	End Function
	
End Class
