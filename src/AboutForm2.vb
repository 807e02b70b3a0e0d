Partial Public Class AboutForm2

    ''' <summary>
    ''' OK only hides the dialog, so About_Click can fill and show the same form again.
    ''' </summary>
    Private Sub OKButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OKButton.Click
        Me.Close()
    End Sub
End Class
