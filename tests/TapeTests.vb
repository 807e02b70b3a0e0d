''' <summary>
''' Covers the paper tape: scrolling, recalling numbers by double-click, posting labels, a save and
''' load round trip, archiving on clear with recall from the archive, and messages for missing
''' files. Each test drives a Rig with keys and clicks, reads controls and fields through Item by
''' name, and calls protected event methods directly through Raise. State condenses the tape rows,
''' row count, overlong count and scroll minimum into one string, so the tape before saving can be
''' compared with the tape after reloading.
''' </summary>
Public Class TapeTests
    <Fact>
    Public Sub ScrollBarMovesTheTapeAndDoubleClickRecallsANumber()
        Using r As New Rig()
            ' The sum of 1 to 30 is 465, which becomes the last row after "=".
            For i = 1 To 30
                r.Keys(i & "+")
            Next
            r.Keys("=")
            Dim bar As ScrollBar = r.Item("Scrolltape")
            Assert.Equal(-9, bar.Minimum)
            Assert.Equal("= 465", r.Tape().Last())
            ' In WinForms, setting Value does not raise Scroll, so OnScroll is raised by hand with
            ' the same position.
            bar.Value = -5
            r.Raise(bar, "OnScroll", New ScrollEventArgs(ScrollEventType.ThumbPosition, -5))
            ' At -5 the view moves back to earlier rows, so "+ 28" becomes the last visible row.
            Assert.Equal("+ 28", r.Tape().Last())
            Dim tape As ListBox = r.Item("papertape")
            tape.SelectedIndex = tape.Items.Count - 1
            r.Raise(tape, "OnDoubleClick", EventArgs.Empty)
            ' The double-click recalls the number in "+ 28" without its operator.
            Assert.Equal("28", r.Display)
            r.Click("clear")
            r.Keys("5")
            ' 5 is stored in memory, the display is cleared and memory is recalled, so "+" posts 5
            ' and the double-click brings back 5.
            r.Click("setmemory", "clear", "readmemory")
            r.Keys("+")
            tape.SelectedIndex = tape.Items.Count - 1
            r.Raise(tape, "OnDoubleClick", EventArgs.Empty)
            Assert.Equal("5", r.Display)
        End Using
    End Sub

    <Fact>
    Public Sub PostLabelPutsTheDisplayOnTheTape()
        Using r As New Rig()
            r.Type("Rent, May")
            r.Click("labelcmd")
            r.Type("fuel")
            ' The Delete key posts the display as a label, just as labelcmd does, and leaves the
            ' display empty.
            r.Press(Keys.Delete)
            Assert.Equal({"Rent, May", "fuel"}, r.Tape())
            Assert.Equal("", r.Display)
        End Using
    End Sub

    ''' <summary>The rows written so far, with the row count, overlong count and scroll range.</summary>
    Private Shared Function State(ByVal r As Rig) As String
        ' Only the first rw entries of tapelist are rows that have been written.
        Dim rows = CType(r.Item("tapelist"), String()).Take(CInt(r.Item("rw")))
        Return String.Join("|", rows) & "#" & r.Item("rw") & "#" & r.Item("overlongs") & "#" & r.Item("Scrolltape").Minimum
    End Function

    <Fact>
    Public Sub SaveTapeThenLoadTapeBringsItBackRowForRow()
        Using r As New Rig()
            r.Type("Rent, May")
            r.Click("labelcmd")
            ' In regression mode, each pair of numbers is entered with "=": (1,2), (2,4) and
            ' (3,7).
            r.Click("regression")
            r.Keys("1=2=2=4=3=7=")
            r.Click("clear")
            r.Type("a label longer than twenty-seven characters")
            r.Click("labelcmd")
            For i = 1 To 20
                r.Keys(i & "+")
            Next
            r.Keys("=")
            Dim saved = State(r)
            r.Click("Savetape")
            Dim written = File.ReadAllText("tapelist.txt")
            File.Delete("tapelist.txt")
            ' The Insert key must write a tapelist.txt identical to the one written by Savetape.
            r.Press(Keys.Insert)
            Assert.Equal(written, File.ReadAllText("tapelist.txt"))
            r.Click("ClearList")
            Assert.Equal(0, r.Item("rw"))
            ' After ClearList sets rw to 0, loading must restore rows, counts and scroll range
            ' exactly.
            r.Click("loadtape")
            Assert.Equal(saved, State(r))
        End Using
    End Sub

    <Fact>
    Public Sub ClearTapeArchivesItAndCallArchiveRecallsALine()
        Using r As New Rig()
            r.Click("CallArchive")
            Assert.Equal("No archive.", r.Display)
            r.Click("clear")
            r.Keys("12+30=")
            r.Click("regression")
            r.Keys("1=2=2=4=")
            ' Clearing the tape archives it, so the archive now holds both the sum and the
            ' regression rows.
            r.Click("clear", "ClearList")
            Assert.Empty(r.Tape())
            Dim listed As String() = Nothing
            ' The handler is registered before the click that opens archiveview; it selects the "+
            ' 30" line and double-clicks it.
            r.OnDialog("archiveview", Sub(d)
                                          Dim list As ListBox = Rig.Member(d, "ListBox1")
                                          listed = list.Items.Cast(Of String)().Select(AddressOf Rig.Fold).ToArray()
                                          list.SelectedIndex = Array.IndexOf(listed, "+ 30")
                                          r.Raise(list, "OnDoubleClick", EventArgs.Empty)
                                      End Sub)
            r.Click("CallArchive")
            Assert.True(r.Answered("archiveview"))
            Assert.Contains("1. 1, 2", listed)
            Assert.Contains("2. 2, 4", listed)
            ' The points (1,2) and (2,4) lie on y = 2x, giving slope 2 and intercept 0.
            Assert.Contains("m= 2 b= 0", listed)
            Assert.Equal("30", r.Display)
            ' The recalled 30 is a working operand: 30 * 2 = 60.
            r.Keys("*2=")
            Assert.Equal("60", r.Display.Trim())
        End Using
    End Sub

    <Fact>
    Public Sub MissingFilesAreReported()
        Using r As New Rig()
            r.Click("loadtape")
            Assert.Equal("No tape saved.", r.Display)
            r.Click("Loadload")
            Assert.Equal("No data.", r.Display)
        End Using
    End Sub
End Class
