Partial Public Class archiveview

    ''' <summary>
    ''' A double-click picks the line and closes the dialog. CallArchive_Click reads the pick from
    ''' ListBox1.Text, so the form is only hidden, not disposed.
    ''' </summary>
    Private Sub ListBox1_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListBox1.DoubleClick
        Me.Close()
    End Sub

    Private Sub Command1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Command1.Click
        Me.Close()
    End Sub
End Class
