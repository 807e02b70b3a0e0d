''' <summary>
''' Covers the calculator's startup and shutdown: the license dialog on first start, refused input
''' when that dialog is closed unaccepted, and ending through decline, exit button or file exit. The
''' first two tests run a Rig in-process and pass it a callback that works the dialog. The others
''' run a child process per scenario name in a fresh folder, then check its exit code, its output
''' and the files it left.
''' </summary>
Public Class StartTests
    <Fact>
    Public Sub FirstStartShowsTheEulaAndAcceptingOpensTheCalculator()
        Rig.UseFolder()
        ' With no Acceptance.txt the start counts as a first start, so the EULA dialog must
        ' appear.
        File.Delete("Acceptance.txt")
        Dim agreement As String = Nothing
        Using r As New Rig(Sub(d)
                               ' The agreement text is read before the button is clicked, while
                               ' the dialog is still open.
                               agreement = Rig.Member(d, "RichTextBox1").Text
                               Rig.Member(d, "EULAaccept").Checked = True
                               Rig.Member(d, "EULAbutton1").PerformClick()
                           End Sub)
            Assert.True(r.Answered("EULA"))
            Assert.Contains("no warranty", agreement)
            Assert.Equal("I accept the conditions.", File.ReadAllText("Acceptance.txt").Trim())
            r.Keys("7")
            Assert.Equal("7", r.Display)
        End Using
        ' A second Rig starts in the same folder and finds the Acceptance.txt written above, so no
        ' dialog is expected.
        Using later As New Rig()
            Assert.False(later.Answered("EULA"))
            later.Keys("7")
            Assert.Equal("7", later.Display)
        End Using
    End Sub

    <Fact>
    Public Sub ClosingTheEulaWithoutAcceptingRefusesInput()
        Rig.UseFolder()
        File.Delete("Acceptance.txt")
        ' The empty callback closes the dialog without ticking or clicking anything.
        Using r As New Rig(Sub(d)
                           End Sub)
            Assert.True(r.Answered("EULA"))
            r.Keys("12+30=")
            Assert.Equal(1S, r.Item("eror"))
            ' Accepted input would show 42 here, since 12 + 30 = 42.
            Assert.NotEqual("42", r.Display.Trim())
            Assert.Empty(r.Tape())
            Assert.False(File.Exists("Acceptance.txt"))
        End Using
    End Sub

    <Fact>
    Public Sub DecliningTheEulaEndsTheProgram()
        Dim output As String = Nothing
        Dim dir = Rig.NewFolder()
        ' Exit code 0 with no "still running" in the output shows that the child process ended.
        Assert.Equal(0, Rig.RunChild("decline", dir, output))
        Assert.DoesNotContain("still running", output)
        Assert.False(File.Exists(Path.Combine(dir, "Acceptance.txt")))
    End Sub

    <Fact>
    Public Sub ExitButtonArchivesTheTapeAndEnds()
        Dim output As String = Nothing
        Dim dir = Rig.NewFolder()
        Assert.Equal(0, Rig.RunChild("exit", dir, output))
        Assert.DoesNotContain("still running", output)
        ' Each archived line is passed through Fold before comparing, and the tape ends with an
        ' empty line.
        Assert.Equal({"12", "+ 30", "-----------", "= 42", ""},
                     File.ReadAllLines(Path.Combine(dir, "papertape-archive.txt")).Select(AddressOf Rig.Fold))
    End Sub

    <Fact>
    Public Sub FileExitSavesMemoryAndEnds()
        Dim output As String = Nothing
        Dim dir = Rig.NewFolder()
        Assert.Equal(0, Rig.RunChild("exit2", dir, output))
        Assert.DoesNotContain("still running", output)
        ' The memory value 8 from the "exit2" scenario must be the first line of the data file.
        Assert.Equal("8", File.ReadAllLines(Path.Combine(dir, "papertape calculator data.txt"))(0))
    End Sub
End Class
