''' <summary>
''' Opens each Help-menu dialog from the main form and answers it through Rig.OnDialog. The answer
''' must be registered before the click, because the click does not return until the modal dialog
''' closes; the rig's timer finds the dialog from inside that dialog's message loop, reads its
''' controls by reflection and presses its close button.
''' </summary>
Public Class DialogTests
    <Fact>
    Public Sub HelpShowsTheDocumentationAndReturnCloses()
        Using r As New Rig()
            Dim shown As String = Nothing
            r.OnDialog("Instruct", Sub(d)
                                       shown = Rig.Member(d, "RichTextBox1").Text
                                       Rig.Member(d, "Command1").PerformClick()
                                   End Sub)
            r.Click("help")
            Assert.True(r.Answered("Instruct"))
            Assert.Contains("Save Tape", shown)
            r.Keys("2+2=")
            Assert.Equal("4", r.Display.Trim())
        End Using
    End Sub

    <Fact>
    Public Sub HelpWithoutItsFileSaysSo()
        Using r As New Rig()
            ' Rig.Folder is shared by every rig in the process, so the help file is moved back in
            ' Finally even if the click throws.
            File.Move("Papertape Calculator Documentation.rtf", "help.rtf.away")
            Try
                r.Click("help")
            Finally
                File.Move("help.rtf.away", "Papertape Calculator Documentation.rtf")
            End Try
            Assert.Equal("No help file.", r.Display)
        End Using
    End Sub

    <Fact>
    Public Sub AboutShowsItsTextsAndOkClosesItTwice()
        Using r As New Rig()
            ' Runs twice to show the About form opens again after OK closes it; a fresh handler is
            ' registered each time because a rig timer stops after one answer.
            For Each time In {1, 2}
                Dim texts As String() = Nothing
                r.OnDialog("AboutForm2", Sub(d)
                                             texts = {"Title", "DescriptionLabel", "lblDisclaimer", "lblVersion"}.Select(Function(name) CStr(Rig.Member(d, name).Text)).ToArray()
                                             Rig.Member(d, "OKButton").PerformClick()
                                         End Sub)
                r.Click("About")
                Assert.True(r.Answered("AboutForm2"))
                Assert.Equal("PAPERTAPE CALCULATOR 1.12.", texts(0))
                Assert.Contains("freeware", texts(1))
                Assert.Contains("no warranty", texts(2))
                Assert.StartsWith("by ", texts(3))
            Next
        End Using
    End Sub

    <Fact>
    Public Sub AdShowsTheReviewsAndCloseClosesIt()
        Using r As New Rig()
            Dim review As String = Nothing
            r.OnDialog("Helpbox", Sub(d)
                                      review = Rig.Member(d, "sacks").Text
                                      Rig.Member(d, "exit_Renamed").PerformClick()
                                  End Sub)
            r.Click("Advert")
            Assert.True(r.Answered("Helpbox"))
            Assert.Contains("GALEN", review)
        End Using
    End Sub
End Class
