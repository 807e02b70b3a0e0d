''' <summary>
''' Drives the basic keypad and checks the display and the paper tape after each sequence. Keys
''' clicks the on-screen buttons and Type goes through the form's KeyPress handler, so both entry
''' paths are covered. Tape() folds runs of spaces and drops trailing empty rows, so expected rows
''' read like "+ 30"; the display is mostly compared after Trim.
''' </summary>
Public Class ArithmeticTests
    <Fact>
    Public Sub AddsOnTheButtonsAndWritesTheTape()
        Using r As New Rig()
            r.Keys("12+30=")
            Assert.Equal("42", r.Display.Trim())
            Assert.Equal({"12", "+ 30", "-----------", "= 42"}, r.Tape())
        End Using
    End Sub

    <Fact>
    Public Sub ChainsOnTheKeyboard()
        Using r As New Rig()
            ' Operations chain left to right: 2.5*4 is 10, then minus 3 is 7.
            r.Type("2.5*4-3=")
            Assert.Equal("7", r.Display.Trim())
            Assert.Equal({"2.5", "* 4", "- 3", "-----------", "= 7"}, r.Tape())
        End Using
    End Sub

    <Fact>
    Public Sub PercentOfTheRunningTotal()
        Using r As New Rig()
            ' Percent takes the entry as a share of the running total: 10% of 200 is 20, giving
            ' 220; after * the 15% of 200 gives 30.
            r.Keys("200+10")
            r.Click("percent")
            Assert.Equal("220", r.Display.Trim())
            Assert.Equal("+ 10% (= 20)", r.Tape()(1))
            r.Keys("200*15")
            r.Click("percent")
            Assert.Equal("30", r.Display.Trim())
        End Using
    End Sub

    <Fact>
    Public Sub BracketsAreWorkedOutFirst()
        Using r As New Rig()
            r.Keys("2*")
            r.Click("OP")
            r.Keys("3+4")
            r.Click("CP")
            r.Keys("=")
            Assert.Equal("14", r.Display.Trim())
            Assert.Equal({"2", "*[", "3", "+ 4", "]", "-----------", "= 14"}, r.Tape())
        End Using
    End Sub

    <Fact>
    Public Sub SignAndExponentEntry()
        Using r As New Rig()
            r.Keys("2*3=")
            r.Click("plusminus")
            Assert.Equal("-6", r.Display)
            r.Keys("+1=")
            Assert.Equal("-5", r.Display.Trim())
            ' 2, exponent, 3 enters 2E3, so adding 1 gives 2001.
            r.Keys("2")
            r.Click("exponent")
            r.Keys("3+1=")
            Assert.Equal("2001", r.Display.Trim())
            ' 99999999² = 9999999800000001 shows as a mantissa, with its exponent +15 in ebox.
            r.Keys("99999999*99999999=")
            Assert.Equal("9.9999998E+15", r.Display.Trim())
            Assert.True(r.Item("ebox").Visible)
            Assert.Equal("+15", r.Item("ebox").Text)
        End Using
    End Sub

    <Fact>
    Public Sub NegativeExponentOfAResultTogglesItsSign()
        Using r As New Rig()
            r.Keys("1/3000000=")
            ' 1/3000000 is about 3.33E-07; negexp flips the sign of the shown exponent, which then
            ' reads back as 33333333.33.
            r.Click("negexp")
            Assert.Equal("3.33333333333333E07", r.Display)
            r.Keys("*1=")
            Assert.Equal(33333333.3333333, CDbl(r.Display), 6)
            r.Keys("2")
            r.Click("exponent")
            r.Keys("3")
            r.Click("negexp")
            Assert.Equal("2E-3", r.Display)
        End Using
    End Sub

    <Fact>
    Public Sub BackspaceClearAndConstant()
        Using r As New Rig()
            r.Keys("123")
            r.Click("backspace")
            r.Keys("+1=")
            Assert.Equal("13", r.Display.Trim())
            r.Keys("9+3")
            r.Click("clear")
            Assert.Equal("", r.Display)
            r.Keys("5+1=")
            Assert.Equal("6", r.Display.Trim())
            ' Konstant keeps 2* as the operation: each later number and = multiplies by 2, so 5
            ' gives 10 and 7 gives 14, on rows tagged K.
            r.Keys("2*")
            r.Click("konstant")
            r.Keys("5=")
            Assert.Equal("10", r.Display.Trim())
            r.Keys("7=")
            Assert.Equal("14", r.Display.Trim())
            Assert.Equal("K* 7", r.Tape().Last(Function(row) row.StartsWith("K")))
        End Using
    End Sub

    <Fact>
    Public Sub DecimalPlacesRoundTheTape()
        Using r As New Rig()
            ' Four chkcurdown clicks reach Currency, where 10/3 goes on the tape as 3.33;
            ' chkcurrency returns to Real, where the same sum gives 3.333.
            r.Click("chkcurdown", "chkcurdown", "chkcurdown", "chkcurdown")
            Assert.Equal("Currency", r.Item("Label4").Text)
            r.Keys("10/3=")
            Assert.Equal("= 3.33", r.Tape().Last())
            r.Click("chkcurrency")
            Assert.Equal("Real", r.Item("Label4").Text.Trim())
            r.Keys("10/3=")
            Assert.Equal("= 3.333", r.Tape().Last())
        End Using
    End Sub

    <Fact>
    Public Sub RefusedEntriesAndDivisionByZero()
        Using r As New Rig()
            r.Type("abc")
            r.Keys("+")
            Assert.Equal("Re-enter.", r.Display)
            r.Click("clear")
            r.Keys("+")
            Assert.Equal("Re-enter.", r.Display)
            r.Click("clear")
            r.Keys("5/0=")
            Assert.Equal("Error", r.Display)
            ' After the division by zero, eror stays 1 and 3+1= writes no result row until clear
            ' resets it.
            r.Keys("3+1=")
            Assert.Equal(1S, r.Item("eror"))
            Assert.DoesNotContain("= 4", r.Tape())
            r.Click("clear")
            r.Keys("3+1=")
            Assert.Equal("4", r.Display.Trim())
        End Using
    End Sub
End Class
