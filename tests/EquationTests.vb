''' <summary>
''' Works the Equations menu end to end: each item prompts for its inputs one by one, and Solve
''' answers every prompt with digits and ENTER. Results are read from Rows(), every row written to
''' tapelist up to rw.
''' </summary>
Public Class EquationTests
    ''' <summary>Picks an Equations menu item, then answers each prompt with ENTER.</summary>
    Private Shared Sub Solve(ByVal r As Rig, ByVal item As String, ByVal ParamArray answers() As String)
        r.Click(item)
        For Each answer In answers
            ' Keys would press the subtraction button for a minus, so the digits go in first and
            ' plusminus flips their sign.
            r.Keys(answer.TrimStart("-"c))
            If answer.StartsWith("-") Then r.Click("plusminus")
            r.Click("ENTER")
        Next
    End Sub

    <Fact>
    Public Sub MathematicsMenu()
        Using r As New Rig()
            ' x² - 5x + 6 has roots 3 and 2, and substituting each back gives 0; the cubic below
            ' is (x-1)(x-2)(x-3).
            Solve(r, "Quadratic2", "1", "-5", "6")
            Assert.Equal({"Quadratic Equations.", "a= 1 b= -5 c= 6", "X1= 3", "X2= 2", "", "checkX1= 0", "checkX2= 0", ""}, r.Rows())
            r.Click("clear")
            Solve(r, "Cubic2", "1", "-6", "11", "-6")
            Assert.Equal({"X1= 3", "X2= 1", "X3= 2"}, r.Rows().Skip(10).Take(3))
            r.Click("clear")
            Solve(r, "Line2", "2", "1", "3")
            Assert.Equal("X= 3: Y= 7", r.Rows().Last())
            r.Click("clear")
            Solve(r, "Plane2", "2", "3", "1", "1", "2")
            Assert.Contains("Y value = 9", r.Rows())
        End Using
    End Sub

    <Fact>
    Public Sub BesselFunctionOfEachOrder()
        Using r As New Rig()
            ' Inputs pair an order with an x: J0 to J3 at x = 1, then J4 at x = 5.
            Solve(r, "Bessel2", "0", "1", "1", "1", "2", "1", "3", "1", "4", "5")
            Dim results = r.Rows().Where(Function(row) row.StartsWith("J=")).ToArray()
            Assert.Equal({"J= 0.765198", "J= 0.440051", "J= 0.114903", "J= 0.019563", "J= 0.391232"}, results)
        End Using
    End Sub

    <Fact>
    Public Sub GroupedStatisticsAndNormalCurve()
        Using r As New Rig()
            ' Value 2 three times and 4 once: sum 10, mean 2.5; the population deviation of 2, 2,
            ' 2, 4 is √0.75 = 0.866025.
            Solve(r, "Meangroup2", "2", "3", "4", "1")
            r.Keys("+")
            Assert.Equal({"4, 1: µ =2.5", "------------", "= 10 X=4 data=2"}, r.Rows().Skip(4).Take(3))
            r.Click("clear")
            Solve(r, "StdDevGroup2", "2", "3", "4", "1")
            r.Keys("+")
            Assert.Contains("s(pop)= 0.866025", r.Rows())
            r.Click("clear")
            ' Mean 0 and σ 1: the area between -1 and 1 is about 0.6827, and between -5 and 5
            ' nearly all of it.
            Solve(r, "NormalCurve", "0", "1", "-1", "1", "-5", "5")
            Dim areas = r.Rows().Where(Function(row) row.StartsWith("Area=")).Select(Function(row) CDbl(row.Substring(5))).ToArray()
            Assert.InRange(areas(0), 0.682688, 0.68269)
            Assert.InRange(areas(1), 0.999999, 1.0)
        End Using
    End Sub

    <Fact>
    Public Sub LoansMenu()
        Using r As New Rig()
            ' 100000 at 6% over 30 years costs 599.55 a month; fed back, the rounded payment gives
            ' 99999.91 and 30.000074 years.
            Solve(r, "MortgagePayment2", "100000", "6", "30")
            Assert.Contains("Monthly Bill: $ 599.55", r.Rows())
            r.Click("clear")
            Solve(r, "MaxLoan", "599.55", "6", "30")
            Assert.Contains("Max. Loan: $ 99999.91", r.Rows())
            r.Click("clear")
            Solve(r, "MaxInterest", "599.55", "30", "100000")
            Assert.Contains("Interest Rate: 6 %", r.Rows())
            r.Click("clear")
            Solve(r, "MaxPeriods", "599.55", "6", "100000")
            Assert.Contains("Years: 30.000074", r.Rows())
            r.Click("clear")
            ' 1000 at 12% for one year pays 88.85 monthly; the first month's interest is 1% of
            ' 1000, or $10, leaving 78.85 of principal.
            Solve(r, "Amortize2", "1000", "12", "1", "1")
            Assert.Contains("monthly bill = $88.85", r.Rows())
            Assert.Contains("1. $78.85 $10", r.Rows())
        End Using
    End Sub

    <Fact>
    Public Sub SingleValuesMenu()
        Using r As New Rig()
            Solve(r, "FutureValue", "1000", "10", "2")
            Assert.Contains("Future Value: $ 1210", r.Rows())
            r.Click("clear")
            Solve(r, "PresentValue2", "1210", "10", "2")
            Assert.Contains("Pres. Value: $ 1000", r.Rows())
            r.Click("clear")
            Solve(r, "InterestSingleValue2", "1000", "1210", "2")
            Assert.Contains("Interest Rate: 10 %", r.Rows())
            r.Click("clear")
            ' Doubling at 10% takes ln 2 / ln 1.1 ≈ 7.272541 periods.
            Solve(r, "PeriodSingleValue2", "1000", "2000", "10")
            Assert.Contains("periods: 7.272541", r.Rows())
        End Using
    End Sub

    <Fact>
    Public Sub PeriodsForSingleValueKeepsWorkingWhenRepeated()
        Using r As New Rig()
            r.Click("PeriodSingleValue2")
            ' Each pass expects the prompts to start over after a solve; the result is the third
            ' row from the end.
            For i = 1 To 150
                Assert.Equal("init. principal", r.Display)
                r.Keys("1000")
                r.Click("ENTER")
                r.Keys("2000")
                r.Click("ENTER")
                r.Keys("10")
                r.Click("ENTER")
                Assert.Equal("periods: 7.272541", r.Rows()(r.Rows().Count - 3))
            Next
        End Using
    End Sub

    <Fact>
    Public Sub AnnuitiesMenu()
        Using r As New Rig()
            ' 100 a period at 10% for 3 periods: future value 100·(1.1³-1)/0.1 = 331 and present
            ' value 248.69; the rounded 248.69 inverts to 9.9989% and 3.000067 periods.
            Dim solves = {
                ({"AnnuityFuture2", "100", "10", "3"}, "Fut. Value: $ 331"),
                ({"ReqPayment2", "331", "10", "3"}, "Req. deposit: $ 100"),
                ({"Intfutvalann2", "100", "3", "331"}, "Interest Rate: 10 %"),
                ({"FVperiods2", "100", "10", "331"}, "Time Periods: 3"),
                ({"Apresvalue2", "100", "10", "3"}, "Present Value: $ 248.69"),
                ({"MaxWithdrawal2", "248.69", "10", "3"}, "Max Withdrawal: $ 100"),
                ({"interestannuities2", "100", "3", "248.69"}, "Interest Rate: 9.9989 %"),
                ({"PVperiods2", "100", "10", "248.69"}, "Time Periods: 3.000067")}
            For Each solved In solves
                r.Click("clear")
                Solve(r, solved.Item1(0), solved.Item1.Skip(1).ToArray())
                Assert.Equal(solved.Item2, r.Rows()(r.Rows().Count - 3))
            Next
        End Using
    End Sub
End Class
