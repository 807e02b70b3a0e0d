''' <summary>
''' Checks the one-key functions and three ring keys whose caption names the function they apply.
''' The pairs trigonometry/trigback, ConversionAdv/conversionreverse and cnstadv/cnstntreverse step
''' those captions forward and back, so the tests count clicks from a known caption and assert it
''' before use. Each function writes a tape row with its input and the result in parentheses.
''' </summary>
Public Class FunctionTests
    <Fact>
    Public Sub SquareRootInverseAndPower()
        Using r As New Rig()
            ' 3 squared is 9 and its root is 3; 1/4 shows as .25 but is written 0.25 on the tape.
            r.Keys("3")
            r.Click("X2function")
            Assert.Equal("9", r.Display)
            r.Click("squareroot")
            Assert.Equal("3", r.Display)
            r.Keys("4")
            r.Click("inverse")
            Assert.Equal(".25", r.Display.Trim())
            r.Keys("2")
            r.Click("ythpower")
            r.Keys("10=")
            Assert.Equal("1024", r.Display.Trim())
            Assert.Equal({"d 3 (= 9)", "q 9 (= 3)", "v 4 (= 0.25)", "2", "^ 10", "-----------", "= 1024"}, r.Tape())
        End Using
    End Sub

    <Fact>
    Public Sub FunctionsOutsideTheirDomainGiveError()
        Using r As New Rig()
            r.Keys("0")
            r.Click("inverse")
            Assert.Equal("Error", r.Display)
            r.Click("clear")
            r.Keys("4")
            ' Plusminus makes -4, whose square root gives Error, as the inverse of 0 does.
            r.Click("plusminus", "squareroot")
            Assert.Equal("Error", r.Display)
        End Using
    End Sub

    <Fact>
    Public Sub TrigonometryRing()
        Using r As New Rig()
            Assert.Equal("cos", r.Item("trigfunction").Text)
            r.Keys("60")
            r.Click("trigfunction")
            Assert.Equal(0.5, CDbl(r.Display), 9)
            r.Click("trigonometry")
            Assert.Equal("sin", r.Item("trigfunction").Text)
            r.Keys("30")
            r.Click("trigfunction")
            Assert.Equal(0.5, CDbl(r.Display), 9)
            Assert.Equal({"cos 60° (= 0.5)", "sin 30° (= 0.5)"}, r.Tape())
            ' Two backward steps from sin reach cot; six forward steps from there reach tan-1,
            ' which gives -63.434949 degrees for -2.
            r.Click("trigback", "trigback")
            Assert.Equal("cot", r.Item("trigfunction").Text)
            r.Click("clear", "trigonometry", "trigonometry", "trigonometry", "trigonometry", "trigonometry", "trigonometry")
            Assert.Equal("tan-1", r.Item("trigfunction").Text)
            r.Keys("2")
            r.Click("plusminus", "trigfunction")
            Assert.Equal(-63.434949, CDbl(r.Display), 6)
            ' Four more steps reach csh-1, which refuses -2 with value < 1; one more step gives
            ' -1.443635, the inverse hyperbolic sine of -2.
            r.Click("trigonometry", "trigonometry", "trigonometry", "trigonometry")
            Assert.Equal("csh-1", r.Item("trigfunction").Text)
            r.Keys("2")
            r.Click("plusminus", "trigfunction")
            Assert.Equal("value < 1", r.Display)
            r.Click("clear", "trigonometry")
            r.Keys("2")
            r.Click("plusminus", "trigfunction")
            Assert.Equal(-1.443635, CDbl(r.Display), 6)
        End Using
    End Sub

    <Fact>
    Public Sub ConversionRing()
        Using r As New Rig()
            Assert.Equal("log", r.Item("Conversion_Renamed").Text)
            r.Keys("1000")
            r.Click("Conversion_Renamed")
            Assert.Equal("3", r.Display)
            r.Click("ConversionAdv")
            Assert.Equal("ln", r.Item("Conversion_Renamed").Text)
            r.Keys("1")
            r.Click("Conversion_Renamed")
            Assert.Equal("0", r.Display)
            Assert.Equal({"log 1000 (= 3)", "ln 1 (= 0)"}, r.Tape())
            ' Two reverse steps from ln reach dms; after regression, six forward steps reach °F>C,
            ' which turns 212 into 100.
            r.Click("conversionreverse", "conversionreverse")
            Assert.Equal("dms", r.Item("Conversion_Renamed").Text)
            r.Click("regression", "ConversionAdv", "ConversionAdv", "ConversionAdv", "ConversionAdv", "ConversionAdv", "ConversionAdv")
            r.Keys("212")
            r.Click("Conversion_Renamed")
            Assert.Equal("100", r.Display)
            Assert.Equal("°F>C", r.Item("Conversion_Renamed").Text)
        End Using
    End Sub

    <Fact>
    Public Sub ConstantsRingAndRandom()
        Using r As New Rig()
            r.Click("constants_Renamed")
            Assert.Equal(Math.PI, CDbl(r.Display), 12)
            r.Click("cnstadv", "clear", "constants_Renamed")
            Assert.Equal(Math.E, CDbl(r.Display), 12)
            r.Click("cnstntreverse", "cnstntreverse", "clear")
            Assert.Equal("rand", r.Item("constants_Renamed").Text)
            r.Click("constants_Renamed")
            Dim random = CDbl(r.Display)
            Assert.InRange(random, 0.0, 1.0)
            ' The tape holds exactly one row, the random number as displayed.
            Assert.Equal("random # " & r.Display, r.Tape().Single())
        End Using
    End Sub

    <Fact>
    Public Sub CompoundInterest()
        Using r As New Rig()
            ' 1000 · 1.05¹⁰ = 1628.89, so the interest earned over 10 periods is 628.89.
            r.Keys("1000+5")
            r.Click("Interest")
            r.Keys("10=")
            Assert.Equal("1628.89", r.Display)
            Assert.Equal({"$ 1000 principal", "5% interest rate", "i 10 pds. (= $628.89)", "-----------", "= $ 1628.89 balance."}, r.Tape())
        End Using
    End Sub

    <Fact>
    Public Sub StatisticsOfEnteredValues()
        Using r As New Rig()
            r.Click("mean")
            Assert.Equal("µ", r.Item("mean").Text)
            r.Keys("3+5+7=")
            Assert.Equal("5", r.Display.Trim())
            Assert.Equal("+ 7 (µ = 5)", r.Tape()(2))
            r.Click("mean")
            Assert.Equal("s2", r.Item("mean").Text)
            ' For 2,4,4,4,5,5,7,9 the mean is 5 and the squared deviations sum to 32: 32/7 =
            ' 4.571429 for the sample, 32/8 = 4 for the population.
            r.Keys("2+4+4+4+5+5+7+9=")
            Assert.Contains("+ 9 (s2 = 4.571429)", r.Tape())
            Assert.Contains("s2(pop.) = 4", r.Tape())
            For Each expected In {"s", "rms", "med", "mde"}
                r.Click("mean")
                Assert.Equal(expected, r.Item("mean").Text)
                ' For 1, 3, 3, 9 (mean 4): s = √(36/3) = 3.464102, rms = √(100/4) = 5, and median
                ' and mode are both 3.
                r.Keys("1+3+3+9=")
            Next
            Assert.Contains("+ 9 (s = 3.464102)", r.Rows())
            Assert.Contains("+ 9 (rms = 5)", r.Rows())
            Assert.Contains("+ 9 (med = 3)", r.Rows())
            Assert.Contains("+ 9 (mde = 3)", r.Rows())
            r.Click("clear")
            r.Keys("1000+5")
            r.Click("Interest")
            r.Keys("10=")
            ' After an interest sum and clear, a new mean run shows µ = 4 after 3 and 5, so no
            ' earlier values leak in.
            r.Click("clear", "mean")
            r.Keys("3+5+")
            Assert.Equal("+ 5 (µ = 4)", r.Rows().Last())
            r.Keys("7=")
            Assert.Contains("+ 7 (µ = 5)", r.Rows())
        End Using
    End Sub

    <Fact>
    Public Sub LinearRegressionThenPredictsY()
        Using r As New Rig()
            r.Click("regression")
            ' Pairs go in as X = Y =; (1,2), (2,4) and (3,6) lie exactly on y = 2x, hence error 0
            ' and coefficients 1.
            r.Keys("1=2=2=4=3=6=")
            Assert.Equal({"Least Squares Linear Fit", "n X Y", "---------------------", "1. 1, 2", "2. 2, 4", "3. 3, 6",
                          "m= 2 b= 0", "std.er.= 0", "coef.det.= 1", "cor.coef.= 1"}, r.Tape())
            r.Click("labelcmd")
            Assert.Equal("Select X.", r.Display)
            r.Keys("10=")
            Assert.Equal("X= 10: Y= 20", r.Tape().Last())
            ' One backspace per character of the prompt empties it; = on the empty entry shows the
            ' prompt again.
            For Each letter In "Select X."
                r.Click("backspace")
            Next
            r.Keys("=")
            Assert.Equal("Select X.", r.Display)
        End Using
    End Sub

    <Fact>
    Public Sub MultipleRegressionThenPredictsY()
        Using r As New Rig()
            r.Click("multipleregression")
            ' The triples X1, X2, Y all fit Y = 1 + 2·X1 + 3·X2, so X1 = X2 = 2 predicts 11.
            r.Keys("1=0=3=0=1=4=1=1=6=2=1=8=1=2=9=")
            Assert.Equal({"m1=2 m2=3", "b=1 std.er.=0", "mult.coef.determ.=1"}, r.Tape().Skip(8))
            r.Click("labelcmd")
            Assert.Equal("Select X1.", r.Display)
            r.Keys("2=2=")
            Assert.Equal({"X1=2, X2=2", "Y= 11"}, r.Tape().Skip(12))
            r.Click("clear", "multipleregression")
            ' Here X2 is always twice X1; the test expects this display and the third row still
            ' recorded.
            r.Keys("1=2=5=2=4=7=3=6=9=")
            Assert.Equal("m=0.Input X1.", r.Display)
            Assert.Equal("3. 3, 6, 9", r.Tape().Last())
        End Using
    End Sub
End Class
