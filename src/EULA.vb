' Handles the license dialog: accepting writes an acceptance line to Acceptance.txt and closes the
' form, declining ends the application, and the two boxes uncheck each other.
Partial Public Class EULA

    Private Sub EULAButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EULAbutton1.Click
        Dim Acceptance As String
        Acceptance = ""

        If EULAaccept.Checked = True Then
            ' A missing or unreadable file jumps to the label, which creates the file.
            On Error GoTo Acceptance_Form
            FileOpen(1, "Acceptance.txt", OpenMode.Input, OpenAccess.Read, OpenShare.LockReadWrite)

            Input(1, Acceptance)
            FileClose()
            If Acceptance = "I accept the conditions." Then
                Me.Close()
            End If
            On Error GoTo 0
        Else
            End
        End If

' Reached both on error and by falling through after the check, so the file is rewritten in either
' case.
Acceptance_Form:
        FileClose()
        FileOpen(1, "Acceptance.txt", OpenMode.Output, OpenAccess.Write, OpenShare.LockReadWrite)
        PrintLine(1, "I accept the conditions.")
        FileClose()
        Me.Close()
    End Sub

    Private Sub EULAaccept_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EULAaccept.CheckedChanged
        EULAdecline.Checked = False
    End Sub
    Private Sub EULAdecline_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EULAdecline.CheckedChanged
        EULAaccept.Checked = False
    End Sub
End Class
