' Stand-in for the VB6 compatibility library (Microsoft.VisualBasic.Compatibility.VB6), which is not
' to be had here. Only Format is called; it hands the work on to the VB runtime's own Format.
Namespace Global.Microsoft.VisualBasic.Compatibility
    Public NotInheritable Class VB6
        Public Shared Function Format(ByVal Expression As Object, Optional ByVal Style As String = "") As String
            Return Strings.Format(Expression, Style)
        End Function
    End Class
End Namespace
