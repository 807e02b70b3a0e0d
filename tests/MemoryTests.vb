''' <summary>
''' Exercises the memory registers through buttons and function keys, reading the stored value from
''' the first row of the Mem list. Going by the numbers, F1 stores the entry, F2 adds it, F3
''' subtracts it and F4 recalls, while PageUp and PageDown step the selected register shown in
''' lblMemory.
''' </summary>
Public Class MemoryTests
    Private Shared Function Shown(ByVal r As Rig) As String
        Return CType(r.Item("Mem"), ListBox).Items(0).ToString().Trim()
    End Function

    <Fact>
    Public Sub RegistersStoreAddSubtractAndRecall()
        Using r As New Rig()
            r.Keys("7")
            r.Click("setmemory", "selectMem")
            Assert.Equal("Memory - 1", r.Item("lblMemory").Text)
            r.Keys("9")
            r.Press(Keys.F1)
            r.Press(Keys.PageDown)
            Assert.Equal("Memory - 0", r.Item("lblMemory").Text)
            Assert.Equal("7", Shown(r))
            r.Keys("3")
            r.Press(Keys.F2)
            r.Keys("1")
            r.Click("submemory")
            Assert.Equal("9", Shown(r))
            r.Click("clear")
            r.Press(Keys.F4)
            Assert.Equal("9", r.Display)
            r.Press(Keys.PageUp)
            r.Click("clear", "readmemory")
            Assert.Equal("9", r.Display)
            r.Click("clear")
            r.Keys("1")
            r.Press(Keys.F3)
            Assert.Equal("8", Shown(r))
        End Using
    End Sub

    <Fact>
    Public Sub AddingToMemoryClosesTheEntry()
        Using r As New Rig()
            r.Keys("8")
            r.Click("addmemory")
            ' Each addmemory ends the entry, so 5 starts a new number instead of making 85: 8 + 5
            ' = 13, then 13 - 4 - 2 = 7.
            r.Keys("5")
            r.Click("addmemory")
            Assert.Equal("13", Shown(r))
            r.Keys("4")
            r.Click("submemory")
            r.Keys("2")
            r.Click("submemory")
            Assert.Equal("7", Shown(r))
        End Using
    End Sub

    <Fact>
    Public Sub ARegisterHoldingALabelKeepsItsNumberInside()
        Using r As New Rig()
            r.Type("rent 120 due")
            r.Click("setmemory")
            ' The register keeps the text around its number: adding 30 turns 120 into 150, and
            ' recall gives only the number.
            r.Keys("30")
            r.Click("addmemory")
            Assert.Equal("rent 150 due", Shown(r))
            r.Keys("5")
            r.Click("submemory")
            Assert.Equal("rent 145 due", Shown(r))
            r.Click("clear", "readmemory")
            Assert.Equal("145", r.Display)
        End Using
    End Sub

    <Fact>
    Public Sub SaveMemoryThenLoadInANewStart()
        Dim saved As String
        Using r As New Rig()
            r.Keys("42")
            r.Click("setmemory", "SaveMemory", "Quadratic2")
            Assert.Equal("input a", r.Display)
            saved = File.ReadAllText("papertape calculator data.txt")
        End Using
        Using r As New Rig()
            ' A new Rig deletes the data file in its constructor, so the saved text is written
            ' back only after construction.
            File.WriteAllText("papertape calculator data.txt", saved)
            r.Click("Loadload")
            Assert.Equal("42", Shown(r))
            r.Click("clear", "readmemory")
            Assert.Equal("42", r.Display)
            ' Keeping only the first five lines makes Load report No data.; the full file loads
            ' again.
            File.WriteAllLines("papertape calculator data.txt", saved.Split({vbCrLf, vbLf}, StringSplitOptions.None).Take(5))
            r.Click("clear", "Loadload")
            Assert.Equal("No data.", r.Display)
            File.WriteAllText("papertape calculator data.txt", saved)
            r.Click("clear", "Loadload")
            Assert.Equal("42", Shown(r))
        End Using
    End Sub
End Class
