' Menu handlers for the calculator's equation, finance and grouped-statistics items, plus median
' and mode routines for entered data. Each menu click passes fixed strings to equationsender or
' equationsender2. These do anything only when eror is 0 and no operation is pending: they clear
' the calculator, set the equation name, prompt text and variable label, and add a title row to
' tapelist at index rw. callenterstat does the same for grouped statistics, but keeps meancount
' across the clear. It then replays the stored value and population pairs onto the tape while
' building running totals. medianmaker and modemaker sort meddata in place and leave their result
' text in memred.
Option Strict Off
Option Explicit On
Partial Public Class Calculator
	Inherits System.Windows.Forms.Form
	
'used for enterstat only
	
	
	
	
	
    Public Sub medianmaker()
        ' Setting flip to 1 forces the first pass. Any swap in a pass sets flip again, so the loop
        ' ends only after a full pass with no swap, leaving meddata(1..meancount) in ascending
        ' order.
        flip = 1
        'medianmaker
        Do While flip
            flip = 0
            For i = 1 To meancount - 1
                If meddata(i) > meddata(i + 1) Then
                    trans = meddata(i + 1)
                    meddata(i + 1) = meddata(i)
                    meddata(i) = trans
                    flip = 1
                End If
            Next
        Loop
        ' An odd count picks the middle entry: 5 values gives index Int(2.5)+1 = 3. An even count
        ' averages the two centre entries: 4 values averages indexes 2 and 3.
        If meancount / 2 <> Int(meancount / 2) Then
            median = meddata(Int(meancount / 2) + 1)
        Else
            median = (meddata(Int(meancount / 2)) + meddata(Int(meancount / 2) + 1)) / 2
        End If
        ' The median text goes through processnumber, and stump is read straight after to build
        ' the memred note, so this call must come before the concatenation.
        processnumber((Str(median)))
        memred = "   (med = " + stump + ")"
    End Sub

    Public Sub modemaker()
        ' The last entry is run through processnumber and overwritten with stump before the sort.
        processnumber((Str(meddata(meancount))))
        meddata(meancount) = stump
        flip = 1
        'modemaker
        Do While flip
            flip = 0
            For i = 1 To meancount - 1
                If meddata(i) > meddata(i + 1) Then
                    trans = meddata(i + 1)
                    meddata(i + 1) = meddata(i)
                    meddata(i) = trans
                    flip = 1
                End If
            Next
        Loop
        ' Because meddata is now sorted, equal values sit together. Counting matches from i onward
        ' gives the first entry of each run its full count, and later entries in the run get
        ' smaller counts: 2,3,3,5,5 gives counts 1,2,1,2,1.
        For i = 1 To meancount
            values(1, i) = meddata(i)
            values(2, i) = 1
            For k = i + 1 To meancount
                If meddata(i) = meddata(k) Then
                    values(2, i) = values(2, i) + 1
                End If
            Next
        Next
        ' The strict > keeps the first maximum, so on a tie the smallest value wins; in 2,3,3,5,5
        ' the mode is 3. If meancount is 0, neither loop runs and mode keeps its earlier value.
        highcount = 0
        For i = 1 To meancount
            If values(2, i) > highcount Then
                mode = values(1, i)
                highcount = values(2, i)
            End If
        Next
        processnumber((Str(mode)))
        memred = "   (mde = " + stump + ")"
    End Sub

    ''' <summary>
    ''' dummy1 is the equation name, dummy2 the prompt shown in Display, dummy3 the variable label
    ''' stored in quad, and dummy4 the tape title.
    ''' </summary>
    Sub equationsender(ByVal dummy1 As Object, ByVal dummy2 As Object, ByVal dummy3 As Object, ByVal dummy4 As Object)

        If eror = 0 Then
            ' Nothing happens while an operation is pending or eror is nonzero, so a menu pick
            ' cannot replace a half-entered calculation.
            If operation <> "" Then Exit Sub
            Call clear_Click(noSender, noEventArgs)
            ENTER.Visible = True
            equation = (dummy1)
            Display.Text = (dummy2)
            quad = (dummy3)
            ' The title is placed at the current tape row before writeout, and rw is advanced only
            ' afterwards, so the next tape entry lands on a new row.
            tapelist(rw) = (dummy4)
            writeout()
            rw = rw + 1
            scrolopen()
        End If

    End Sub

    Private Sub Quadratic2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Quadratic2.Click
        equationsender("quadratic", "input a", "a", "Quadratic Equations.")
    End Sub

    Private Sub Bessel2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Bessel2.Click
        equationsender("bessel", "input n (0)", "n", "Bessel Function.")
    End Sub

    Private Sub Cubic2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cubic2.Click
        equationsender("cubic", "input a", "a", "Cubic Equations.")
    End Sub

    Private Sub MortgagePayment2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MortgagePayment2.Click
        equationsender("mortgage", "inpt principal", "P", "Loan (mortgage) Payment.")
    End Sub

    Private Sub MaxLoan_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MaxLoan.Click
        equationsender("maxloan", "max payment", "P", "Maximum Loan Calc.")
    End Sub

    Private Sub Amortize2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Amortize2.Click
        equationsender("amortize", "inpt principal", "P", "Amortization Schedule")
    End Sub

    Private Sub FutureValue_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FutureValue.Click
        equationsender("futurevalue", "Principal", "P", "Future Value of Investment")
    End Sub

    Private Sub PresentValue2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PresentValue2.Click
        equationsender("presentvalue", "target $$$", "P", "Present Value of Investment")
    End Sub

    Private Sub MaxInterest_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MaxInterest.Click
        equationsender2("interestannuity", "payment", "P", "loaninterest", "Loan Interest")
    End Sub

    ''' <summary>
    ''' Works like equationsender, but dummy4 goes into ainttog to pick a variant of a shared
    ''' equation and dummy5 is the tape title. MaxInterest and MaxPeriods both send interestannuity
    ''' and differ only as loaninterest and loanperiod.
    ''' </summary>
    Sub equationsender2(ByVal dummy1 As Object, ByVal dummy2 As Object, ByVal dummy3 As Object, ByVal dummy4 As Object, ByVal dummy5 As Object)

        If eror = 0 Then
            If operation <> "" Then Exit Sub
            Call clear_Click(noSender, noEventArgs)
            ENTER.Visible = True
            equation = (dummy1)
            Display.Text = (dummy2)
            quad = (dummy3)
            ainttog = (dummy4)
            tapelist(rw) = (dummy5)
            writeout()
            rw = rw + 1
            scrolopen()
        End If

    End Sub
    ''' <summary>
    ''' The numintegration equation is told by its ainttog value, normalcurve, which integral to
    ''' take.
    ''' </summary>
    Private Sub NormalCurve_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NormalCurve.Click
        equationsender2("numintegration", "input mean", "P", "normalcurve", "Area under Normal Curve")
    End Sub

    Private Sub MaxPeriods_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MaxPeriods.Click
        equationsender2("interestannuity", "payment", "P", "loanperiod", "Years to repay loan.")
    End Sub

    Private Sub InterestSingleValue2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles InterestSingleValue2.Click
        equationsender2("interestsinglevalue", "init. principal", "P", "single", "Interest for single value")
    End Sub

    Private Sub PeriodSingleValue2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PeriodSingleValue2.Click
        equationsender("periodsinglevalue", "init. principal", "P", "Periods for single value")
    End Sub

    Private Sub interestannuities2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles interestannuities2.Click
        equationsender2("interestannuity", "withdrawal", "P", "present", "Annuity int. - present")
    End Sub

    Private Sub PVperiods2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PVperiods2.Click
        equationsender2("interestannuity", "withdrawal", "P", "pperiods", "Annuity pds. - present")
    End Sub

    Private Sub FVperiods2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FVperiods2.Click
        equationsender2("interestannuity", "deposit", "P", "fperiods", "Annuity pds. - future")
    End Sub

    Private Sub Intfutvalann2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Intfutvalann2.Click
        equationsender2("interestannuity", "deposit", "P", "future", "Annuity int. - future")
    End Sub

    Private Sub AnnuityFuture2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AnnuityFuture2.Click
        equationsender("annuityfuture", "deposit", "P", "Annuity - Future Value")
    End Sub

    Private Sub ReqPayment2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ReqPayment2.Click
        equationsender("annuitypayment", "Target Value", "P", "Annuity - Req. Deposit")
    End Sub

    Private Sub Apresvalue2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Apresvalue2.Click
        equationsender("apresvalue", "withdrawal", "P", "Annuity - Present Value")
    End Sub

    Private Sub MaxWithdrawal2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MaxWithdrawal2.Click
        equationsender("amaxwithdrawal", "Principal", "P", "Annuity - Max. Withdrawal")
    End Sub
    ''' <summary>
    ''' dummy selects the statistic through ainttog, while equation is always stddevgroup; dummy2 is
    ''' the tape title. meendata and meddata must already hold meancount value and population pairs.
    ''' </summary>
    Sub callenterstat(ByVal dummy As Object, ByVal dummy2 As Object)
        If eror = 0 Then
            If operation <> "" Then Exit Sub
            ' carrypast carries meancount across clear_Click, so the pairs entered before this
            ' pick are still listed and totalled below.
            carrypast = meancount
            Call clear_Click(noSender, noEventArgs)
            meancount = carrypast
            carrypast = 0
            ENTER.Visible = True
            equation = "stddevgroup"
            ainttog = (dummy)
            Display.Text = "value"
            quad = "p"
            ' The running totals start from zero, so the loop rebuilds them from the stored pairs
            ' alone.
            meencount = 0
            firstnumber = 0
            firstnumbersquared = 0
            KK = 0
            tapelist(rw) = dummy2
            rw = rw + 1
            tapelist(rw) = "value ,  population :"
            rw = rw + 1
            tapelist(rw) = "-----------------------"
            writeout()
            rw = rw + 1
            scrolopen()
            ' Each pair adds p to the total population meencount, v*p to firstnumber and v squared
            ' times p to firstnumbersquared.
            For iii = 1 To meancount
                v = meendata(iii)
                p = meddata(iii)
                meencount = meencount + p
                tapelist(rw) = (CStr(v)) + "   " + (CStr(p))
                'v is the value, p is the population
                firstnumber = firstnumber + v * p
                firstnumbersquared = firstnumbersquared + (v ^ 2) * p

                ' These figures are recomputed on every row, so after the last row they cover all
                ' pairs. Pairs (2,3) and (4,1) give meencount 4, firstnumber 10 and
                ' firstnumbersquared 28, hence meen 2.5, meensqrd sqrt(7) ≈ 2.646, meensqrd2 6.25
                ' and nmusqrd 25.
                meen = firstnumber / meencount
                meensqrd = (firstnumbersquared / meencount) ^ 0.5
                meensqrd2 = meen ^ 2
                nmusqrd = meencount * meensqrd2
                'nmusqrd is the sum of "x_avg" squared
                writeout()
                rw = rw + 1
                scrolopen()
            Next
            showdata = 0
            lockout = 1
        End If
    End Sub

    ''' <summary>
    ''' The grouped-statistics items differ only in the ainttog string and tape title they pass to
    ''' callenterstat.
    ''' </summary>
    Private Sub RMSgroup2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RMSgroup2.Click
        Call callenterstat("rmsgroup", "RMS (grouped values)")
    End Sub

    Private Sub mediangroup2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mediangroup2.Click
        Call callenterstat("mediangroup", "Median (grouped values)")
    End Sub

    Private Sub modegroup2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles modegroup2.Click
        Call callenterstat("modegroup", "Mode (grouped values)")
    End Sub

    Private Sub Meangroup2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Meangroup2.Click
        Call callenterstat("meangroup", "Mean (grouped values)")
    End Sub

    Private Sub StdDevGroup2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles StdDevGroup2.Click
        Call callenterstat("stddev", "Std Dev. (grouped values)")
    End Sub

    Private Sub VarianceGroup2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles VarianceGroup2.Click
        Call callenterstat("variance", "Variance (grouped values)")
    End Sub

    ''' <summary>
    ''' Line and plane open with a slope prompt and label quad as m, not the P or a used by the
    ''' other equations.
    ''' </summary>
    Private Sub Line2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Line2.Click
        equationsender("line", "Input slope", "m", "Line calculation")
    End Sub

    Private Sub Plane2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Plane2.Click
        equationsender("plane", "Input slope 1", "m", "Plane calculation")
    End Sub

End Class
